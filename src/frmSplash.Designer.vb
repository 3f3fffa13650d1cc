<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
        Me.lblApplikation = New Infragistics.Win.Misc.UltraLabel()
        Me.lblVersion = New Infragistics.Win.Misc.UltraLabel()
        Me.lblNachrichten = New Infragistics.Win.Misc.UltraLabel()
        Me.SuspendLayout()
        '
        'lblApplikation
        '
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Verdana"
        Appearance1.FontData.SizeInPoints = 16.0!
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(3, Byte), Integer), CType(CType(19, Byte), Integer))
        Appearance1.TextHAlignAsString = "Left"
        Me.lblApplikation.Appearance = Appearance1
        Me.lblApplikation.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblApplikation.Location = New System.Drawing.Point(15, 110)
        Me.lblApplikation.Name = "lblApplikation"
        Me.lblApplikation.Size = New System.Drawing.Size(570, 30)
        Me.lblApplikation.TabIndex = 0
        Me.lblApplikation.Text = "RENBEDOR Prüfbuch"
        '
        'lblVersion
        '
        Appearance2.FontData.Name = "Verdana"
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(99, Byte), Integer))
        Appearance2.TextHAlignAsString = "Left"
        Me.lblVersion.Appearance = Appearance2
        Me.lblVersion.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblVersion.Location = New System.Drawing.Point(15, 145)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(570, 20)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "Version"
        '
        'lblNachrichten
        '
        Appearance3.FontData.Name = "Verdana"
        Appearance3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(99, Byte), Integer))
        Appearance3.TextHAlignAsString = "Left"
        Me.lblNachrichten.Appearance = Appearance3
        Me.lblNachrichten.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblNachrichten.Location = New System.Drawing.Point(15, 235)
        Me.lblNachrichten.Name = "lblNachrichten"
        Me.lblNachrichten.Size = New System.Drawing.Size(570, 20)
        Me.lblNachrichten.TabIndex = 2
        Me.lblNachrichten.Text = "Das Programm wird gestartet ..."
        '
        'frmSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.QuadeRex.My.Resources.Resources.Background_600_275
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 275)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNachrichten)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblApplikation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RENBEDOR Prüfbuch"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblApplikation As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblVersion As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblNachrichten As Infragistics.Win.Misc.UltraLabel

End Class
