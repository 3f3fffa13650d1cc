<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoManuell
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
        Me.lblHinweis = New Infragistics.Win.Misc.UltraLabel()
        Me.txtAktivierungsdaten = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.butZwischenablage = New Infragistics.Win.Misc.UltraButton()
        Me.butBeenden = New Infragistics.Win.Misc.UltraButton()
        CType(Me.txtAktivierungsdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHinweis
        '
        Appearance1.FontData.Name = "Verdana"
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Top"
        Me.lblHinweis.Appearance = Appearance1
        Me.lblHinweis.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblHinweis.Location = New System.Drawing.Point(15, 105)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(570, 70)
        Me.lblHinweis.TabIndex = 0
        Me.lblHinweis.Text = "Die Lizenz wird manuell aktiviert. Bitte senden Sie die folgenden Registrierungsdaten an RENBEDOR (office@pruefverband.example)." & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & "Mit dem Freischaltschlüssel, den Sie danach erhalten, schließen Sie die Aktivierung im Lizenz-Assistenten ab."
        '
        'txtAktivierungsdaten
        '
        Me.txtAktivierungsdaten.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAktivierungsdaten.Location = New System.Drawing.Point(15, 180)
        Me.txtAktivierungsdaten.Multiline = True
        Me.txtAktivierungsdaten.Name = "txtAktivierungsdaten"
        Me.txtAktivierungsdaten.ReadOnly = True
        Me.txtAktivierungsdaten.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtAktivierungsdaten.Size = New System.Drawing.Size(570, 200)
        Me.txtAktivierungsdaten.TabIndex = 1
        '
        'butZwischenablage
        '
        Appearance2.Image = Global.QuadeRex.My.Resources.Resources.picCopy24
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.TextVAlignAsString = "Middle"
        Me.butZwischenablage.Appearance = Appearance2
        Me.butZwischenablage.BackColorInternal = System.Drawing.Color.Transparent
        Me.butZwischenablage.ImageSize = New System.Drawing.Size(24, 24)
        Me.butZwischenablage.Location = New System.Drawing.Point(15, 400)
        Me.butZwischenablage.Name = "butZwischenablage"
        Me.butZwischenablage.ShowFocusRect = False
        Me.butZwischenablage.Size = New System.Drawing.Size(200, 40)
        Me.butZwischenablage.TabIndex = 2
        Me.butZwischenablage.Text = "In Zwischenablage kopieren"
        '
        'butBeenden
        '
        Appearance3.Image = Global.QuadeRex.My.Resources.Resources.picDelete32
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance3.TextHAlignAsString = "Left"
        Appearance3.TextVAlignAsString = "Middle"
        Me.butBeenden.Appearance = Appearance3
        Me.butBeenden.BackColorInternal = System.Drawing.Color.Transparent
        Me.butBeenden.ImageSize = New System.Drawing.Size(32, 32)
        Me.butBeenden.Location = New System.Drawing.Point(485, 400)
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.ShowFocusRect = False
        Me.butBeenden.Size = New System.Drawing.Size(100, 40)
        Me.butBeenden.TabIndex = 3
        Me.butBeenden.Text = "Beenden"
        '
        'frmInfoManuell
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.QuadeRex.My.Resources.Resources.Background_600_460
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.Add(Me.butBeenden)
        Me.Controls.Add(Me.butZwischenablage)
        Me.Controls.Add(Me.txtAktivierungsdaten)
        Me.Controls.Add(Me.lblHinweis)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmInfoManuell"
        Me.Text = "RENBEDOR Prüfbuch - Manuelle Aktivierung"
        CType(Me.txtAktivierungsdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblHinweis As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtAktivierungsdaten As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents butZwischenablage As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butBeenden As Infragistics.Win.Misc.UltraButton

End Class
