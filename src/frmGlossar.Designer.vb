<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlossar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlossar))
        Me.rtfLizenz = New System.Windows.Forms.RichTextBox()
        Me.frmGlossar_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
        Me.butBeenden = New Infragistics.Win.Misc.UltraButton()
        Me.frmGlossar_Fill_Panel.ClientArea.SuspendLayout()
        Me.frmGlossar_Fill_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtfLizenz
        '
        Me.rtfLizenz.BackColor = System.Drawing.Color.White
        Me.rtfLizenz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtfLizenz.Location = New System.Drawing.Point(10, 10)
        Me.rtfLizenz.Name = "rtfLizenz"
        Me.rtfLizenz.ReadOnly = True
        Me.rtfLizenz.Size = New System.Drawing.Size(780, 532)
        Me.rtfLizenz.TabIndex = 70
        Me.rtfLizenz.TabStop = False
        Me.rtfLizenz.Text = ""
        '
        'frmGlossar_Fill_Panel
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.White
        Me.frmGlossar_Fill_Panel.Appearance = Appearance1
        '
        'frmGlossar_Fill_Panel.ClientArea
        '
        Me.frmGlossar_Fill_Panel.ClientArea.Controls.Add(Me.butBeenden)
        Me.frmGlossar_Fill_Panel.ClientArea.Controls.Add(Me.rtfLizenz)
        Me.frmGlossar_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmGlossar_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmGlossar_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.frmGlossar_Fill_Panel.Name = "frmGlossar_Fill_Panel"
        Me.frmGlossar_Fill_Panel.Size = New System.Drawing.Size(800, 600)
        Me.frmGlossar_Fill_Panel.TabIndex = 79
        Me.frmGlossar_Fill_Panel.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'butBeenden
        '
        Appearance2.Image = Global.QuadeRex.My.Resources.Resources.picDelete32
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance2.TextHAlignAsString = "Left"
        Appearance2.TextVAlignAsString = "Middle"
        Me.butBeenden.Appearance = Appearance2
        Me.butBeenden.ImageSize = New System.Drawing.Size(32, 32)
        Me.butBeenden.Location = New System.Drawing.Point(350, 551)
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.ShowFocusRect = False
        Me.butBeenden.Size = New System.Drawing.Size(100, 40)
        Me.butBeenden.TabIndex = 76
        Me.butBeenden.TabStop = False
        Me.butBeenden.Text = "Beenden"
        '
        'frmGlossar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.frmGlossar_Fill_Panel)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGlossar"
        Me.Text = "RENBEDOR Prüfbuch"
        Me.frmGlossar_Fill_Panel.ClientArea.ResumeLayout(False)
        Me.frmGlossar_Fill_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents frmGlossar_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents butBeenden As Infragistics.Win.Misc.UltraButton
    Friend WithEvents rtfLizenz As System.Windows.Forms.RichTextBox

End Class
