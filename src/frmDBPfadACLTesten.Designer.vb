<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDBPfadACLTesten
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lblOrdnerText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblOrdner = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDateiText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDatei = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLesenText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblSchreibenText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblVollzugriffText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblOrdnerZeile = New Infragistics.Win.Misc.UltraLabel()
        Me.lblOrdnerLesen = New Infragistics.Win.Misc.UltraLabel()
        Me.lblOrdnerSchreiben = New Infragistics.Win.Misc.UltraLabel()
        Me.lblOrdnerVollzugriff = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDateiZeile = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDateiLesen = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDateiSchreiben = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDateiVollzugriff = New Infragistics.Win.Misc.UltraLabel()
        Me.lblErgebnis = New Infragistics.Win.Misc.UltraLabel()
        Me.butBeenden = New Infragistics.Win.Misc.UltraButton()
        Me.SuspendLayout()
        '
        'lblOrdnerText
        '
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Verdana"
        Appearance1.TextHAlignAsString = "Left"
        Me.lblOrdnerText.Appearance = Appearance1
        Me.lblOrdnerText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblOrdnerText.Location = New System.Drawing.Point(15, 110)
        Me.lblOrdnerText.Name = "lblOrdnerText"
        Me.lblOrdnerText.Size = New System.Drawing.Size(570, 16)
        Me.lblOrdnerText.TabIndex = 0
        Me.lblOrdnerText.Text = "Datenordner:"
        '
        'lblOrdner
        '
        Appearance2.FontData.Name = "Verdana"
        Appearance2.TextHAlignAsString = "Left"
        Me.lblOrdner.Appearance = Appearance2
        Me.lblOrdner.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblOrdner.Location = New System.Drawing.Point(15, 130)
        Me.lblOrdner.Name = "lblOrdner"
        Me.lblOrdner.Size = New System.Drawing.Size(570, 16)
        Me.lblOrdner.TabIndex = 1
        '
        'lblDateiText
        '
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.FontData.Name = "Verdana"
        Appearance3.TextHAlignAsString = "Left"
        Me.lblDateiText.Appearance = Appearance3
        Me.lblDateiText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDateiText.Location = New System.Drawing.Point(15, 160)
        Me.lblDateiText.Name = "lblDateiText"
        Me.lblDateiText.Size = New System.Drawing.Size(570, 16)
        Me.lblDateiText.TabIndex = 2
        Me.lblDateiText.Text = "Datenfile:"
        '
        'lblDatei
        '
        Appearance4.FontData.Name = "Verdana"
        Appearance4.TextHAlignAsString = "Left"
        Me.lblDatei.Appearance = Appearance4
        Me.lblDatei.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDatei.Location = New System.Drawing.Point(15, 180)
        Me.lblDatei.Name = "lblDatei"
        Me.lblDatei.Size = New System.Drawing.Size(570, 16)
        Me.lblDatei.TabIndex = 3
        '
        'lblLesenText
        '
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Verdana"
        Appearance5.TextHAlignAsString = "Center"
        Me.lblLesenText.Appearance = Appearance5
        Me.lblLesenText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblLesenText.Location = New System.Drawing.Point(200, 215)
        Me.lblLesenText.Name = "lblLesenText"
        Me.lblLesenText.Size = New System.Drawing.Size(100, 16)
        Me.lblLesenText.TabIndex = 4
        Me.lblLesenText.Text = "Lesen"
        '
        'lblSchreibenText
        '
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Verdana"
        Appearance6.TextHAlignAsString = "Center"
        Me.lblSchreibenText.Appearance = Appearance6
        Me.lblSchreibenText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblSchreibenText.Location = New System.Drawing.Point(300, 215)
        Me.lblSchreibenText.Name = "lblSchreibenText"
        Me.lblSchreibenText.Size = New System.Drawing.Size(100, 16)
        Me.lblSchreibenText.TabIndex = 5
        Me.lblSchreibenText.Text = "Schreiben"
        '
        'lblVollzugriffText
        '
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.Name = "Verdana"
        Appearance7.TextHAlignAsString = "Center"
        Me.lblVollzugriffText.Appearance = Appearance7
        Me.lblVollzugriffText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblVollzugriffText.Location = New System.Drawing.Point(400, 215)
        Me.lblVollzugriffText.Name = "lblVollzugriffText"
        Me.lblVollzugriffText.Size = New System.Drawing.Size(100, 16)
        Me.lblVollzugriffText.TabIndex = 6
        Me.lblVollzugriffText.Text = "Vollzugriff"
        '
        'lblOrdnerZeile
        '
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.Name = "Verdana"
        Appearance8.TextHAlignAsString = "Left"
        Me.lblOrdnerZeile.Appearance = Appearance8
        Me.lblOrdnerZeile.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblOrdnerZeile.Location = New System.Drawing.Point(15, 240)
        Me.lblOrdnerZeile.Name = "lblOrdnerZeile"
        Me.lblOrdnerZeile.Size = New System.Drawing.Size(180, 16)
        Me.lblOrdnerZeile.TabIndex = 7
        Me.lblOrdnerZeile.Text = "Datenordner"
        '
        'lblOrdnerLesen
        '
        Appearance9.FontData.Name = "Verdana"
        Appearance9.TextHAlignAsString = "Center"
        Me.lblOrdnerLesen.Appearance = Appearance9
        Me.lblOrdnerLesen.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblOrdnerLesen.Location = New System.Drawing.Point(200, 240)
        Me.lblOrdnerLesen.Name = "lblOrdnerLesen"
        Me.lblOrdnerLesen.Size = New System.Drawing.Size(100, 16)
        Me.lblOrdnerLesen.TabIndex = 8
        '
        'lblOrdnerSchreiben
        '
        Appearance10.FontData.Name = "Verdana"
        Appearance10.TextHAlignAsString = "Center"
        Me.lblOrdnerSchreiben.Appearance = Appearance10
        Me.lblOrdnerSchreiben.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblOrdnerSchreiben.Location = New System.Drawing.Point(300, 240)
        Me.lblOrdnerSchreiben.Name = "lblOrdnerSchreiben"
        Me.lblOrdnerSchreiben.Size = New System.Drawing.Size(100, 16)
        Me.lblOrdnerSchreiben.TabIndex = 9
        '
        'lblOrdnerVollzugriff
        '
        Appearance11.FontData.Name = "Verdana"
        Appearance11.TextHAlignAsString = "Center"
        Me.lblOrdnerVollzugriff.Appearance = Appearance11
        Me.lblOrdnerVollzugriff.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblOrdnerVollzugriff.Location = New System.Drawing.Point(400, 240)
        Me.lblOrdnerVollzugriff.Name = "lblOrdnerVollzugriff"
        Me.lblOrdnerVollzugriff.Size = New System.Drawing.Size(100, 16)
        Me.lblOrdnerVollzugriff.TabIndex = 10
        '
        'lblDateiZeile
        '
        Appearance12.FontData.BoldAsString = "True"
        Appearance12.FontData.Name = "Verdana"
        Appearance12.TextHAlignAsString = "Left"
        Me.lblDateiZeile.Appearance = Appearance12
        Me.lblDateiZeile.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDateiZeile.Location = New System.Drawing.Point(15, 265)
        Me.lblDateiZeile.Name = "lblDateiZeile"
        Me.lblDateiZeile.Size = New System.Drawing.Size(180, 16)
        Me.lblDateiZeile.TabIndex = 11
        Me.lblDateiZeile.Text = "Datenfile"
        '
        'lblDateiLesen
        '
        Appearance13.FontData.Name = "Verdana"
        Appearance13.TextHAlignAsString = "Center"
        Me.lblDateiLesen.Appearance = Appearance13
        Me.lblDateiLesen.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDateiLesen.Location = New System.Drawing.Point(200, 265)
        Me.lblDateiLesen.Name = "lblDateiLesen"
        Me.lblDateiLesen.Size = New System.Drawing.Size(100, 16)
        Me.lblDateiLesen.TabIndex = 12
        '
        'lblDateiSchreiben
        '
        Appearance14.FontData.Name = "Verdana"
        Appearance14.TextHAlignAsString = "Center"
        Me.lblDateiSchreiben.Appearance = Appearance14
        Me.lblDateiSchreiben.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDateiSchreiben.Location = New System.Drawing.Point(300, 265)
        Me.lblDateiSchreiben.Name = "lblDateiSchreiben"
        Me.lblDateiSchreiben.Size = New System.Drawing.Size(100, 16)
        Me.lblDateiSchreiben.TabIndex = 13
        '
        'lblDateiVollzugriff
        '
        Appearance15.FontData.Name = "Verdana"
        Appearance15.TextHAlignAsString = "Center"
        Me.lblDateiVollzugriff.Appearance = Appearance15
        Me.lblDateiVollzugriff.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDateiVollzugriff.Location = New System.Drawing.Point(400, 265)
        Me.lblDateiVollzugriff.Name = "lblDateiVollzugriff"
        Me.lblDateiVollzugriff.Size = New System.Drawing.Size(100, 16)
        Me.lblDateiVollzugriff.TabIndex = 14
        '
        'lblErgebnis
        '
        Appearance16.FontData.BoldAsString = "True"
        Appearance16.FontData.Name = "Verdana"
        Appearance16.TextHAlignAsString = "Left"
        Me.lblErgebnis.Appearance = Appearance16
        Me.lblErgebnis.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblErgebnis.Location = New System.Drawing.Point(15, 300)
        Me.lblErgebnis.Name = "lblErgebnis"
        Me.lblErgebnis.Size = New System.Drawing.Size(570, 60)
        Me.lblErgebnis.TabIndex = 15
        '
        'butBeenden
        '
        Appearance17.Image = Global.QuadeRex.My.Resources.Resources.picDelete32
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance17.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance17.TextHAlignAsString = "Left"
        Appearance17.TextVAlignAsString = "Middle"
        Me.butBeenden.Appearance = Appearance17
        Me.butBeenden.BackColorInternal = System.Drawing.Color.Transparent
        Me.butBeenden.ImageSize = New System.Drawing.Size(32, 32)
        Me.butBeenden.Location = New System.Drawing.Point(250, 400)
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.ShowFocusRect = False
        Me.butBeenden.Size = New System.Drawing.Size(100, 40)
        Me.butBeenden.TabIndex = 16
        Me.butBeenden.Text = "Beenden"
        '
        'frmDBPfadACLTesten
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.QuadeRex.My.Resources.Resources.Background_600_460
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.Add(Me.butBeenden)
        Me.Controls.Add(Me.lblOrdnerText)
        Me.Controls.Add(Me.lblOrdner)
        Me.Controls.Add(Me.lblDateiText)
        Me.Controls.Add(Me.lblDatei)
        Me.Controls.Add(Me.lblLesenText)
        Me.Controls.Add(Me.lblSchreibenText)
        Me.Controls.Add(Me.lblVollzugriffText)
        Me.Controls.Add(Me.lblOrdnerZeile)
        Me.Controls.Add(Me.lblOrdnerLesen)
        Me.Controls.Add(Me.lblOrdnerSchreiben)
        Me.Controls.Add(Me.lblOrdnerVollzugriff)
        Me.Controls.Add(Me.lblDateiZeile)
        Me.Controls.Add(Me.lblDateiLesen)
        Me.Controls.Add(Me.lblDateiSchreiben)
        Me.Controls.Add(Me.lblDateiVollzugriff)
        Me.Controls.Add(Me.lblErgebnis)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDBPfadACLTesten"
        Me.Text = "RENBEDOR Prüfbuch - Berechtigungen Datenordner"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents butBeenden As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblOrdnerText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblOrdner As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDateiText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDatei As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLesenText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSchreibenText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblVollzugriffText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblOrdnerZeile As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblOrdnerLesen As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblOrdnerSchreiben As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblOrdnerVollzugriff As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDateiZeile As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDateiLesen As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDateiSchreiben As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDateiVollzugriff As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblErgebnis As Infragistics.Win.Misc.UltraLabel

End Class
