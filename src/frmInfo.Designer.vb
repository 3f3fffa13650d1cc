<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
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
        Me.butBeenden = New Infragistics.Win.Misc.UltraButton()
        Me.lblVersionText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblVersion = New Infragistics.Win.Misc.UltraLabel()
        Me.lblKundeText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblKunde = New Infragistics.Win.Misc.UltraLabel()
        Me.lblOrtText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblOrt = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLizenzkeyText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLizenzkey = New Infragistics.Win.Misc.UltraLabel()
        Me.lblRegistrierkeyText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblRegistrierkey = New Infragistics.Win.Misc.UltraLabel()
        Me.lblFreischaltkeyText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblFreischaltkey = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMachineIDText = New Infragistics.Win.Misc.UltraLabel()
        Me.lblMachineID = New Infragistics.Win.Misc.UltraLabel()
        Me.SuspendLayout()
        '
        'lblVersionText
        '
        Appearance1.FontData.Name = "Verdana"
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.TextHAlignAsString = "Left"
        Me.lblVersionText.Appearance = Appearance1
        Me.lblVersionText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblVersionText.Location = New System.Drawing.Point(15, 115)
        Me.lblVersionText.Name = "lblVersionText"
        Me.lblVersionText.Size = New System.Drawing.Size(170, 20)
        Me.lblVersionText.TabIndex = 0
        Me.lblVersionText.Text = "Programmversion:"
        '
        'lblVersion
        '
        Appearance2.FontData.Name = "Verdana"
        Appearance2.TextHAlignAsString = "Left"
        Me.lblVersion.Appearance = Appearance2
        Me.lblVersion.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblVersion.Location = New System.Drawing.Point(190, 115)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(395, 20)
        Me.lblVersion.TabIndex = 1
        '
        'lblKundeText
        '
        Appearance3.FontData.Name = "Verdana"
        Appearance3.FontData.BoldAsString = "True"
        Appearance3.TextHAlignAsString = "Left"
        Me.lblKundeText.Appearance = Appearance3
        Me.lblKundeText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblKundeText.Location = New System.Drawing.Point(15, 147)
        Me.lblKundeText.Name = "lblKundeText"
        Me.lblKundeText.Size = New System.Drawing.Size(170, 20)
        Me.lblKundeText.TabIndex = 2
        Me.lblKundeText.Text = "Lizenznehmer:"
        '
        'lblKunde
        '
        Appearance4.FontData.Name = "Verdana"
        Appearance4.TextHAlignAsString = "Left"
        Me.lblKunde.Appearance = Appearance4
        Me.lblKunde.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblKunde.Location = New System.Drawing.Point(190, 147)
        Me.lblKunde.Name = "lblKunde"
        Me.lblKunde.Size = New System.Drawing.Size(395, 20)
        Me.lblKunde.TabIndex = 3
        '
        'lblOrtText
        '
        Appearance5.FontData.Name = "Verdana"
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.TextHAlignAsString = "Left"
        Me.lblOrtText.Appearance = Appearance5
        Me.lblOrtText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblOrtText.Location = New System.Drawing.Point(15, 179)
        Me.lblOrtText.Name = "lblOrtText"
        Me.lblOrtText.Size = New System.Drawing.Size(170, 20)
        Me.lblOrtText.TabIndex = 4
        Me.lblOrtText.Text = "Ort:"
        '
        'lblOrt
        '
        Appearance6.FontData.Name = "Verdana"
        Appearance6.TextHAlignAsString = "Left"
        Me.lblOrt.Appearance = Appearance6
        Me.lblOrt.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblOrt.Location = New System.Drawing.Point(190, 179)
        Me.lblOrt.Name = "lblOrt"
        Me.lblOrt.Size = New System.Drawing.Size(395, 20)
        Me.lblOrt.TabIndex = 5
        '
        'lblLizenzkeyText
        '
        Appearance7.FontData.Name = "Verdana"
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.TextHAlignAsString = "Left"
        Me.lblLizenzkeyText.Appearance = Appearance7
        Me.lblLizenzkeyText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblLizenzkeyText.Location = New System.Drawing.Point(15, 211)
        Me.lblLizenzkeyText.Name = "lblLizenzkeyText"
        Me.lblLizenzkeyText.Size = New System.Drawing.Size(170, 20)
        Me.lblLizenzkeyText.TabIndex = 6
        Me.lblLizenzkeyText.Text = "Lizenzschlüssel:"
        '
        'lblLizenzkey
        '
        Appearance8.FontData.Name = "Verdana"
        Appearance8.TextHAlignAsString = "Left"
        Me.lblLizenzkey.Appearance = Appearance8
        Me.lblLizenzkey.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblLizenzkey.Location = New System.Drawing.Point(190, 211)
        Me.lblLizenzkey.Name = "lblLizenzkey"
        Me.lblLizenzkey.Size = New System.Drawing.Size(395, 20)
        Me.lblLizenzkey.TabIndex = 7
        '
        'lblRegistrierkeyText
        '
        Appearance9.FontData.Name = "Verdana"
        Appearance9.FontData.BoldAsString = "True"
        Appearance9.TextHAlignAsString = "Left"
        Me.lblRegistrierkeyText.Appearance = Appearance9
        Me.lblRegistrierkeyText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblRegistrierkeyText.Location = New System.Drawing.Point(15, 243)
        Me.lblRegistrierkeyText.Name = "lblRegistrierkeyText"
        Me.lblRegistrierkeyText.Size = New System.Drawing.Size(170, 20)
        Me.lblRegistrierkeyText.TabIndex = 8
        Me.lblRegistrierkeyText.Text = "Aktivierungsschlüssel:"
        '
        'lblRegistrierkey
        '
        Appearance10.FontData.Name = "Verdana"
        Appearance10.TextHAlignAsString = "Left"
        Me.lblRegistrierkey.Appearance = Appearance10
        Me.lblRegistrierkey.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblRegistrierkey.Location = New System.Drawing.Point(190, 243)
        Me.lblRegistrierkey.Name = "lblRegistrierkey"
        Me.lblRegistrierkey.Size = New System.Drawing.Size(395, 20)
        Me.lblRegistrierkey.TabIndex = 9
        '
        'lblFreischaltkeyText
        '
        Appearance11.FontData.Name = "Verdana"
        Appearance11.FontData.BoldAsString = "True"
        Appearance11.TextHAlignAsString = "Left"
        Me.lblFreischaltkeyText.Appearance = Appearance11
        Me.lblFreischaltkeyText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblFreischaltkeyText.Location = New System.Drawing.Point(15, 275)
        Me.lblFreischaltkeyText.Name = "lblFreischaltkeyText"
        Me.lblFreischaltkeyText.Size = New System.Drawing.Size(170, 20)
        Me.lblFreischaltkeyText.TabIndex = 10
        Me.lblFreischaltkeyText.Text = "Freischaltschlüssel:"
        '
        'lblFreischaltkey
        '
        Appearance12.FontData.Name = "Verdana"
        Appearance12.TextHAlignAsString = "Left"
        Me.lblFreischaltkey.Appearance = Appearance12
        Me.lblFreischaltkey.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblFreischaltkey.Location = New System.Drawing.Point(190, 275)
        Me.lblFreischaltkey.Name = "lblFreischaltkey"
        Me.lblFreischaltkey.Size = New System.Drawing.Size(395, 20)
        Me.lblFreischaltkey.TabIndex = 11
        '
        'lblMachineIDText
        '
        Appearance13.FontData.Name = "Verdana"
        Appearance13.FontData.BoldAsString = "True"
        Appearance13.TextHAlignAsString = "Left"
        Me.lblMachineIDText.Appearance = Appearance13
        Me.lblMachineIDText.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblMachineIDText.Location = New System.Drawing.Point(15, 307)
        Me.lblMachineIDText.Name = "lblMachineIDText"
        Me.lblMachineIDText.Size = New System.Drawing.Size(170, 20)
        Me.lblMachineIDText.TabIndex = 12
        Me.lblMachineIDText.Text = "Rechner ID:"
        '
        'lblMachineID
        '
        Appearance14.FontData.Name = "Verdana"
        Appearance14.TextHAlignAsString = "Left"
        Me.lblMachineID.Appearance = Appearance14
        Me.lblMachineID.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblMachineID.Location = New System.Drawing.Point(190, 307)
        Me.lblMachineID.Name = "lblMachineID"
        Me.lblMachineID.Size = New System.Drawing.Size(395, 20)
        Me.lblMachineID.TabIndex = 13
        '
        'butBeenden
        '
        Appearance15.Image = Global.QuadeRex.My.Resources.Resources.picDelete32
        Appearance15.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance15.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance15.TextHAlignAsString = "Left"
        Appearance15.TextVAlignAsString = "Middle"
        Me.butBeenden.Appearance = Appearance15
        Me.butBeenden.BackColorInternal = System.Drawing.Color.Transparent
        Me.butBeenden.ImageSize = New System.Drawing.Size(32, 32)
        Me.butBeenden.Location = New System.Drawing.Point(250, 400)
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.ShowFocusRect = False
        Me.butBeenden.Size = New System.Drawing.Size(100, 40)
        Me.butBeenden.TabIndex = 14
        Me.butBeenden.Text = "Beenden"
        '
        'frmInfo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.QuadeRex.My.Resources.Resources.Background_600_460
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.Add(Me.butBeenden)
        Me.Controls.Add(Me.lblVersionText)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblKundeText)
        Me.Controls.Add(Me.lblKunde)
        Me.Controls.Add(Me.lblOrtText)
        Me.Controls.Add(Me.lblOrt)
        Me.Controls.Add(Me.lblLizenzkeyText)
        Me.Controls.Add(Me.lblLizenzkey)
        Me.Controls.Add(Me.lblRegistrierkeyText)
        Me.Controls.Add(Me.lblRegistrierkey)
        Me.Controls.Add(Me.lblFreischaltkeyText)
        Me.Controls.Add(Me.lblFreischaltkey)
        Me.Controls.Add(Me.lblMachineIDText)
        Me.Controls.Add(Me.lblMachineID)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmInfo"
        Me.Text = "RENBEDOR Prüfbuch - Info"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents butBeenden As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblVersionText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblVersion As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblKundeText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblKunde As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblOrtText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblOrt As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLizenzkeyText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLizenzkey As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblRegistrierkeyText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblRegistrierkey As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblFreischaltkeyText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblFreischaltkey As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMachineIDText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblMachineID As Infragistics.Win.Misc.UltraLabel

End Class
