<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuadeRexTesten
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.picStatus = New System.Windows.Forms.PictureBox()
        Me.lblNachrichten = New System.Windows.Forms.Label()
        Me.butTesten = New Infragistics.Win.Misc.UltraButton()
        Me.butProxy = New Infragistics.Win.Misc.UltraButton()
        Me.butBeenden = New Infragistics.Win.Misc.UltraButton()
        Me.timStart = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picStatus
        '
        Me.picStatus.BackColor = System.Drawing.Color.Transparent
        Me.picStatus.Location = New System.Drawing.Point(15, 110)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.Size = New System.Drawing.Size(32, 32)
        Me.picStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStatus.TabIndex = 0
        Me.picStatus.TabStop = False
        '
        'lblNachrichten
        '
        Me.lblNachrichten.BackColor = System.Drawing.Color.Transparent
        Me.lblNachrichten.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lblNachrichten.ForeColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(99, Byte), Integer))
        Me.lblNachrichten.Location = New System.Drawing.Point(55, 106)
        Me.lblNachrichten.Name = "lblNachrichten"
        Me.lblNachrichten.Size = New System.Drawing.Size(533, 112)
        Me.lblNachrichten.TabIndex = 1
        Me.lblNachrichten.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'butTesten
        '
        Appearance1.Image = Global.QuadeRex.My.Resources.Resources.picRefreshUpdate32
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Middle"
        Me.butTesten.Appearance = Appearance1
        Me.butTesten.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTesten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butTesten.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTesten.Location = New System.Drawing.Point(15, 226)
        Me.butTesten.Name = "butTesten"
        Me.butTesten.ShowFocusRect = False
        Me.butTesten.Size = New System.Drawing.Size(107, 42)
        Me.butTesten.TabIndex = 2
        Me.butTesten.Text = "Testen"
        '
        'butProxy
        '
        Appearance2.Image = Global.QuadeRex.My.Resources.Resources.picFirewallInternet32
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.TextVAlignAsString = "Middle"
        Me.butProxy.Appearance = Appearance2
        Me.butProxy.BackColorInternal = System.Drawing.Color.Transparent
        Me.butProxy.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butProxy.ImageSize = New System.Drawing.Size(32, 32)
        Me.butProxy.Location = New System.Drawing.Point(128, 226)
        Me.butProxy.Name = "butProxy"
        Me.butProxy.ShowFocusRect = False
        Me.butProxy.Size = New System.Drawing.Size(84, 42)
        Me.butProxy.TabIndex = 3
        Me.butProxy.Text = "Proxy"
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
        Me.butBeenden.Location = New System.Drawing.Point(477, 226)
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.ShowFocusRect = False
        Me.butBeenden.Size = New System.Drawing.Size(111, 42)
        Me.butBeenden.TabIndex = 4
        Me.butBeenden.Text = "Beenden"
        '
        'timStart
        '
        Me.timStart.Interval = 500
        '
        'frmQuadeRexTesten
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.QuadeRex.My.Resources.Resources.Background_600_275
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 275)
        Me.Controls.Add(Me.butBeenden)
        Me.Controls.Add(Me.butProxy)
        Me.Controls.Add(Me.butTesten)
        Me.Controls.Add(Me.lblNachrichten)
        Me.Controls.Add(Me.picStatus)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmQuadeRexTesten"
        Me.Text = "RENBEDOR Prüfbuch - Verbindung testen"
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents picStatus As System.Windows.Forms.PictureBox
    Friend WithEvents lblNachrichten As System.Windows.Forms.Label
    Friend WithEvents butTesten As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butProxy As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butBeenden As Infragistics.Win.Misc.UltraButton
    Friend WithEvents timStart As System.Windows.Forms.Timer

End Class
