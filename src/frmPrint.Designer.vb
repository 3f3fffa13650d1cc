<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrint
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
        Me.tlsPrint = New System.Windows.Forms.ToolStrip()
        Me.butDrucken = New System.Windows.Forms.ToolStripButton()
        Me.butSpeichern = New System.Windows.Forms.ToolStripButton()
        Me.tssTrenner1 = New System.Windows.Forms.ToolStripSeparator()
        Me.butSeiteZurueck = New System.Windows.Forms.ToolStripButton()
        Me.lblSeite = New System.Windows.Forms.ToolStripLabel()
        Me.butSeiteVor = New System.Windows.Forms.ToolStripButton()
        Me.tssTrenner2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cboZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.tssTrenner3 = New System.Windows.Forms.ToolStripSeparator()
        Me.butBeenden = New System.Windows.Forms.ToolStripButton()
        Me.pnlVorschau = New System.Windows.Forms.Panel()
        Me.picSeite = New System.Windows.Forms.PictureBox()
        Me.tlsPrint.SuspendLayout()
        Me.pnlVorschau.SuspendLayout()
        CType(Me.picSeite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlsPrint
        '
        Me.tlsPrint.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tlsPrint.ImageScalingSize = New System.Drawing.Size(16, 16)
        Me.tlsPrint.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butDrucken, Me.butSpeichern, Me.tssTrenner1, Me.butSeiteZurueck, Me.lblSeite, Me.butSeiteVor, Me.tssTrenner2, Me.cboZoom, Me.tssTrenner3, Me.butBeenden})
        Me.tlsPrint.Location = New System.Drawing.Point(0, 0)
        Me.tlsPrint.Name = "tlsPrint"
        Me.tlsPrint.Size = New System.Drawing.Size(1000, 25)
        Me.tlsPrint.TabIndex = 0
        '
        'butDrucken
        '
        Me.butDrucken.Enabled = False
        Me.butDrucken.Name = "butDrucken"
        Me.butDrucken.Text = "Drucken"
        Me.butDrucken.ToolTipText = "Bericht drucken"
        '
        'butSpeichern
        '
        Me.butSpeichern.Enabled = False
        Me.butSpeichern.Image = Global.QuadeRex.My.Resources.Resources.picSave16
        Me.butSpeichern.Name = "butSpeichern"
        Me.butSpeichern.Text = "Speichern"
        Me.butSpeichern.ToolTipText = "Bericht als PDF-Datei speichern"
        '
        'tssTrenner1
        '
        Me.tssTrenner1.Name = "tssTrenner1"
        '
        'butSeiteZurueck
        '
        Me.butSeiteZurueck.Enabled = False
        Me.butSeiteZurueck.Name = "butSeiteZurueck"
        Me.butSeiteZurueck.Text = "<"
        Me.butSeiteZurueck.ToolTipText = "Vorherige Seite"
        '
        'lblSeite
        '
        Me.lblSeite.Name = "lblSeite"
        Me.lblSeite.Text = "Seite 0 von 0"
        '
        'butSeiteVor
        '
        Me.butSeiteVor.Enabled = False
        Me.butSeiteVor.Name = "butSeiteVor"
        Me.butSeiteVor.Text = ">"
        Me.butSeiteVor.ToolTipText = "Nächste Seite"
        '
        'tssTrenner2
        '
        Me.tssTrenner2.Name = "tssTrenner2"
        '
        'cboZoom
        '
        Me.cboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoom.Items.AddRange(New Object() {"Ganze Seite", "50 %", "75 %", "100 %", "150 %", "200 %"})
        Me.cboZoom.Name = "cboZoom"
        Me.cboZoom.Size = New System.Drawing.Size(110, 25)
        Me.cboZoom.ToolTipText = "Zoom"
        '
        'tssTrenner3
        '
        Me.tssTrenner3.Name = "tssTrenner3"
        '
        'butBeenden
        '
        Me.butBeenden.Image = Global.QuadeRex.My.Resources.Resources.picDelete16
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.Text = "Beenden"
        '
        'pnlVorschau
        '
        Me.pnlVorschau.AutoScroll = True
        Me.pnlVorschau.BackColor = System.Drawing.Color.DimGray
        Me.pnlVorschau.Controls.Add(Me.picSeite)
        Me.pnlVorschau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlVorschau.Location = New System.Drawing.Point(0, 25)
        Me.pnlVorschau.Name = "pnlVorschau"
        Me.pnlVorschau.Size = New System.Drawing.Size(1000, 675)
        Me.pnlVorschau.TabIndex = 1
        '
        'picSeite
        '
        Me.picSeite.BackColor = System.Drawing.Color.White
        Me.picSeite.Location = New System.Drawing.Point(10, 10)
        Me.picSeite.Name = "picSeite"
        Me.picSeite.Size = New System.Drawing.Size(100, 100)
        Me.picSeite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSeite.TabIndex = 0
        Me.picSeite.TabStop = False
        '
        'frmPrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.pnlVorschau)
        Me.Controls.Add(Me.tlsPrint)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(600, 400)
        Me.Name = "frmPrint"
        Me.Text = "Druckvorschau"
        Me.tlsPrint.ResumeLayout(False)
        Me.tlsPrint.PerformLayout()
        Me.pnlVorschau.ResumeLayout(False)
        CType(Me.picSeite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents tlsPrint As System.Windows.Forms.ToolStrip
    Private WithEvents butDrucken As System.Windows.Forms.ToolStripButton
    Private WithEvents butSpeichern As System.Windows.Forms.ToolStripButton
    Private WithEvents tssTrenner1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents butSeiteZurueck As System.Windows.Forms.ToolStripButton
    Private WithEvents lblSeite As System.Windows.Forms.ToolStripLabel
    Private WithEvents butSeiteVor As System.Windows.Forms.ToolStripButton
    Private WithEvents tssTrenner2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cboZoom As System.Windows.Forms.ToolStripComboBox
    Private WithEvents tssTrenner3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents butBeenden As System.Windows.Forms.ToolStripButton
    Private WithEvents pnlVorschau As System.Windows.Forms.Panel
    Private WithEvents picSeite As System.Windows.Forms.PictureBox
End Class
