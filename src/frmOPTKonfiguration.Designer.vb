<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOPTKonfiguration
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
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lblUeberschrift = New Infragistics.Win.Misc.UltraLabel()
        Me.lblProxyServer = New Infragistics.Win.Misc.UltraLabel()
        Me.txtProxyServer = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblProxyUser = New Infragistics.Win.Misc.UltraLabel()
        Me.txtProxyUser = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblProxyPassword = New Infragistics.Win.Misc.UltraLabel()
        Me.txtProxyPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblProxyDomain = New Infragistics.Win.Misc.UltraLabel()
        Me.txtProxyDomain = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblProxyAuthType = New Infragistics.Win.Misc.UltraLabel()
        Me.cmbProxyAuthType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.butSpeichern = New Infragistics.Win.Misc.UltraButton()
        Me.butAbbrechen = New Infragistics.Win.Misc.UltraButton()
        CType(Me.txtProxyServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProxyUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProxyPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProxyDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbProxyAuthType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblUeberschrift
        '
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Verdana"
        Appearance1.FontData.SizeInPoints = 12.0!
        Appearance1.TextHAlignAsString = "Left"
        Me.lblUeberschrift.Appearance = Appearance1
        Me.lblUeberschrift.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblUeberschrift.Location = New System.Drawing.Point(15, 110)
        Me.lblUeberschrift.Name = "lblUeberschrift"
        Me.lblUeberschrift.Size = New System.Drawing.Size(570, 24)
        Me.lblUeberschrift.TabIndex = 20
        Me.lblUeberschrift.Text = "Proxy Einstellungen"
        '
        'lblProxyServer
        '
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Verdana"
        Appearance2.TextHAlignAsString = "Left"
        Me.lblProxyServer.Appearance = Appearance2
        Me.lblProxyServer.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblProxyServer.Location = New System.Drawing.Point(15, 153)
        Me.lblProxyServer.Name = "lblProxyServer"
        Me.lblProxyServer.Size = New System.Drawing.Size(160, 16)
        Me.lblProxyServer.TabIndex = 21
        Me.lblProxyServer.Text = "Proxy-Server:"
        '
        'txtProxyServer
        '
        Me.txtProxyServer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProxyServer.Location = New System.Drawing.Point(180, 150)
        Me.txtProxyServer.MaxLength = 200
        Me.txtProxyServer.Name = "txtProxyServer"
        Appearance3.FontData.ItalicAsString = "True"
        Appearance3.ForeColor = System.Drawing.Color.Silver
        Me.txtProxyServer.NullText = "z.B. proxy.firma.local:8080"
        Me.txtProxyServer.NullTextAppearance = Appearance3
        Me.txtProxyServer.Size = New System.Drawing.Size(405, 22)
        Me.txtProxyServer.TabIndex = 0
        '
        'lblProxyUser
        '
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Verdana"
        Appearance4.TextHAlignAsString = "Left"
        Me.lblProxyUser.Appearance = Appearance4
        Me.lblProxyUser.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblProxyUser.Location = New System.Drawing.Point(15, 189)
        Me.lblProxyUser.Name = "lblProxyUser"
        Me.lblProxyUser.Size = New System.Drawing.Size(160, 16)
        Me.lblProxyUser.TabIndex = 22
        Me.lblProxyUser.Text = "Benutzer:"
        '
        'txtProxyUser
        '
        Me.txtProxyUser.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProxyUser.Location = New System.Drawing.Point(180, 186)
        Me.txtProxyUser.MaxLength = 200
        Me.txtProxyUser.Name = "txtProxyUser"
        Me.txtProxyUser.Size = New System.Drawing.Size(405, 22)
        Me.txtProxyUser.TabIndex = 1
        '
        'lblProxyPassword
        '
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Verdana"
        Appearance5.TextHAlignAsString = "Left"
        Me.lblProxyPassword.Appearance = Appearance5
        Me.lblProxyPassword.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblProxyPassword.Location = New System.Drawing.Point(15, 225)
        Me.lblProxyPassword.Name = "lblProxyPassword"
        Me.lblProxyPassword.Size = New System.Drawing.Size(160, 16)
        Me.lblProxyPassword.TabIndex = 23
        Me.lblProxyPassword.Text = "Kennwort:"
        '
        'txtProxyPassword
        '
        Me.txtProxyPassword.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProxyPassword.Location = New System.Drawing.Point(180, 222)
        Me.txtProxyPassword.MaxLength = 200
        Me.txtProxyPassword.Name = "txtProxyPassword"
        Me.txtProxyPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtProxyPassword.Size = New System.Drawing.Size(405, 22)
        Me.txtProxyPassword.TabIndex = 2
        '
        'lblProxyDomain
        '
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Verdana"
        Appearance6.TextHAlignAsString = "Left"
        Me.lblProxyDomain.Appearance = Appearance6
        Me.lblProxyDomain.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblProxyDomain.Location = New System.Drawing.Point(15, 261)
        Me.lblProxyDomain.Name = "lblProxyDomain"
        Me.lblProxyDomain.Size = New System.Drawing.Size(160, 16)
        Me.lblProxyDomain.TabIndex = 24
        Me.lblProxyDomain.Text = "Domäne:"
        '
        'txtProxyDomain
        '
        Me.txtProxyDomain.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProxyDomain.Location = New System.Drawing.Point(180, 258)
        Me.txtProxyDomain.MaxLength = 200
        Me.txtProxyDomain.Name = "txtProxyDomain"
        Me.txtProxyDomain.Size = New System.Drawing.Size(405, 22)
        Me.txtProxyDomain.TabIndex = 3
        '
        'lblProxyAuthType
        '
        Appearance7.FontData.BoldAsString = "True"
        Appearance7.FontData.Name = "Verdana"
        Appearance7.TextHAlignAsString = "Left"
        Me.lblProxyAuthType.Appearance = Appearance7
        Me.lblProxyAuthType.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblProxyAuthType.Location = New System.Drawing.Point(15, 297)
        Me.lblProxyAuthType.Name = "lblProxyAuthType"
        Me.lblProxyAuthType.Size = New System.Drawing.Size(160, 16)
        Me.lblProxyAuthType.TabIndex = 25
        Me.lblProxyAuthType.Text = "Authentifizierung:"
        '
        'cmbProxyAuthType
        '
        ValueListItem1.DataValue = CType(0, Short)
        ValueListItem1.DisplayText = "Anonymous"
        ValueListItem2.DataValue = CType(1, Short)
        ValueListItem2.DisplayText = "Basic"
        ValueListItem3.DataValue = CType(2, Short)
        ValueListItem3.DisplayText = "Negotiate"
        ValueListItem4.DataValue = CType(3, Short)
        ValueListItem4.DisplayText = "Ntlm"
        ValueListItem5.DataValue = CType(4, Short)
        ValueListItem5.DisplayText = "Digest"
        ValueListItem6.DataValue = CType(5, Short)
        ValueListItem6.DisplayText = "Sicily"
        ValueListItem7.DataValue = CType(6, Short)
        ValueListItem7.DisplayText = "Dpa"
        ValueListItem8.DataValue = CType(7, Short)
        ValueListItem8.DisplayText = "Msn"
        ValueListItem9.DataValue = CType(8, Short)
        ValueListItem9.DisplayText = "External"
        ValueListItem10.DataValue = CType(9, Short)
        ValueListItem10.DisplayText = "Kerberos"
        Me.cmbProxyAuthType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProxyAuthType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10})
        Me.cmbProxyAuthType.LimitToList = True
        Me.cmbProxyAuthType.Location = New System.Drawing.Point(180, 294)
        Me.cmbProxyAuthType.Name = "cmbProxyAuthType"
        Me.cmbProxyAuthType.Size = New System.Drawing.Size(200, 22)
        Me.cmbProxyAuthType.TabIndex = 4
        '
        'butSpeichern
        '
        Appearance8.Image = Global.QuadeRex.My.Resources.Resources.picSave32
        Appearance8.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance8.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance8.TextHAlignAsString = "Left"
        Appearance8.TextVAlignAsString = "Middle"
        Me.butSpeichern.Appearance = Appearance8
        Me.butSpeichern.BackColorInternal = System.Drawing.Color.Transparent
        Me.butSpeichern.ImageSize = New System.Drawing.Size(32, 32)
        Me.butSpeichern.Location = New System.Drawing.Point(15, 400)
        Me.butSpeichern.Name = "butSpeichern"
        Me.butSpeichern.ShowFocusRect = False
        Me.butSpeichern.Size = New System.Drawing.Size(120, 40)
        Me.butSpeichern.TabIndex = 5
        Me.butSpeichern.Text = "Speichern"
        '
        'butAbbrechen
        '
        Appearance9.Image = Global.QuadeRex.My.Resources.Resources.picDelete32
        Appearance9.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance9.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance9.TextHAlignAsString = "Left"
        Appearance9.TextVAlignAsString = "Middle"
        Me.butAbbrechen.Appearance = Appearance9
        Me.butAbbrechen.BackColorInternal = System.Drawing.Color.Transparent
        Me.butAbbrechen.ImageSize = New System.Drawing.Size(32, 32)
        Me.butAbbrechen.Location = New System.Drawing.Point(465, 400)
        Me.butAbbrechen.Name = "butAbbrechen"
        Me.butAbbrechen.ShowFocusRect = False
        Me.butAbbrechen.Size = New System.Drawing.Size(120, 40)
        Me.butAbbrechen.TabIndex = 6
        Me.butAbbrechen.Text = "Abbrechen"
        '
        'frmOPTKonfiguration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.QuadeRex.My.Resources.Resources.Background_600_460
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.Add(Me.butAbbrechen)
        Me.Controls.Add(Me.butSpeichern)
        Me.Controls.Add(Me.lblUeberschrift)
        Me.Controls.Add(Me.lblProxyServer)
        Me.Controls.Add(Me.txtProxyServer)
        Me.Controls.Add(Me.lblProxyUser)
        Me.Controls.Add(Me.txtProxyUser)
        Me.Controls.Add(Me.lblProxyPassword)
        Me.Controls.Add(Me.txtProxyPassword)
        Me.Controls.Add(Me.lblProxyDomain)
        Me.Controls.Add(Me.txtProxyDomain)
        Me.Controls.Add(Me.lblProxyAuthType)
        Me.Controls.Add(Me.cmbProxyAuthType)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOPTKonfiguration"
        Me.Text = "RENBEDOR Prüfbuch - Proxy Einstellungen"
        CType(Me.txtProxyServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProxyUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProxyPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProxyDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbProxyAuthType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblUeberschrift As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblProxyServer As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtProxyServer As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblProxyUser As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtProxyUser As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblProxyPassword As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtProxyPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblProxyDomain As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtProxyDomain As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblProxyAuthType As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbProxyAuthType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents butSpeichern As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butAbbrechen As Infragistics.Win.Misc.UltraButton

End Class
