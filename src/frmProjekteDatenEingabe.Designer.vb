<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjekteDatenEingabe
    Inherits System.Windows.Forms.Form
#Region "Vom Windows Form-Designer generierter Code"
	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	Friend WithEvents butBeenden As System.Windows.Forms.Button
	Friend WithEvents MainUltraToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
	Friend WithEvents frmProjekteDatenEingabe_Fill_Panel As Infragistics.Win.Misc.UltraPanel
	Friend WithEvents _MainForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _MainForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _MainForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _frmMain_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents txtBemerkung As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblBemerkung As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtDokumentation As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblDokumentation As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtHilfsmittel As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblHilfsmittel As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtGrundlagen As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblGrundlagen As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtKostentragung As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblKostentragung As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtDurchführung As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblDurchführung As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtVeranlassung As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblVeranlassung As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtHaeufigkeit As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblHaeufigkeit As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtBeschreibung As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblBeschreibung As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtKurzbeschreibung As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblKurzbeschreibung As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtPruefart As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblPruefart As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtPruefgut As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblPruefgut As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtPos As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents txtULG As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents txtLG As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblPos As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents lblULG As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents lblLG As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtFPos As Infragistics.Win.UltraWinEditors.UltraTextEditor
	'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
	'Das Bearbeiten ist mit dem Code-Editor nicht möglich.
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim optionSet1 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("Align")
        Dim butTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butInfo")
        Me.butBeenden = New System.Windows.Forms.Button()
        Me._frmMain_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.MainUltraToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._MainForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._MainForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._MainForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.frmProjekteDatenEingabe_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
        Me.txtPos = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtULG = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtLG = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblPos = New Infragistics.Win.Misc.UltraLabel()
        Me.lblULG = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLG = New Infragistics.Win.Misc.UltraLabel()
        Me.txtBemerkung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblBemerkung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtDokumentation = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblDokumentation = New Infragistics.Win.Misc.UltraLabel()
        Me.txtHilfsmittel = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblHilfsmittel = New Infragistics.Win.Misc.UltraLabel()
        Me.txtGrundlagen = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblGrundlagen = New Infragistics.Win.Misc.UltraLabel()
        Me.txtKostentragung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblKostentragung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtDurchführung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblDurchführung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtVeranlassung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblVeranlassung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtHaeufigkeit = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblHaeufigkeit = New Infragistics.Win.Misc.UltraLabel()
        Me.txtBeschreibung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblBeschreibung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtKurzbeschreibung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblKurzbeschreibung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtPruefart = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblPruefart = New Infragistics.Win.Misc.UltraLabel()
        Me.txtPruefgut = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblPruefgut = New Infragistics.Win.Misc.UltraLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtFPos = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.SuspendLayout()
        Me.frmProjekteDatenEingabe_Fill_Panel.SuspendLayout()
        CType(Me.txtPos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtULG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBemerkung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDokumentation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHilfsmittel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrundlagen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKostentragung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDurchführung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVeranlassung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHaeufigkeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBeschreibung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKurzbeschreibung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPruefart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPruefgut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFPos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butBeenden
        '
        Me.butBeenden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butBeenden.Image = My.Resources.Resources.picDelete32
        Me.butBeenden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butBeenden.Location = New System.Drawing.Point(571, 655)
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.Size = New System.Drawing.Size(95, 40)
        Me.butBeenden.TabIndex = 31
        Me.butBeenden.Text = "Beenden"
        Me.butBeenden.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_frmMain_Toolbars_Dock_Area_Top
        '
        Me._frmMain_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmMain_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmMain_Toolbars_Dock_Area_Top.Name = "_frmMain_Toolbars_Dock_Area_Top"
        Me._frmMain_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(703, 32)
        Me._frmMain_Toolbars_Dock_Area_Top.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        'MainUltraToolbarsManager
        '
        Me.MainUltraToolbarsManager.DesignerFlags = 1
        Me.MainUltraToolbarsManager.DockWithinContainer = Me
        Me.MainUltraToolbarsManager.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.MainUltraToolbarsManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MainUltraToolbarsManager.LockToolbars = True
        Me.MainUltraToolbarsManager.MenuAnimationStyle = Infragistics.Win.UltraWinToolbars.MenuAnimationStyle.Slide
        Me.MainUltraToolbarsManager.Office2007UICompatibility = False
        Me.MainUltraToolbarsManager.OptionSets.Add(optionSet1)
        Me.MainUltraToolbarsManager.Ribbon.FileMenuStyle = Infragistics.Win.UltraWinToolbars.FileMenuStyle.None
        Me.MainUltraToolbarsManager.Ribbon.QuickAccessToolbar.Visible = False
        Me.MainUltraToolbarsManager.Ribbon.Visible = True
        Me.MainUltraToolbarsManager.ShowFullMenusDelay = 500
        Me.MainUltraToolbarsManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        butTool1.SharedPropsInternal.Caption = "butInfo"
        butTool1.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.MainUltraToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {butTool1})
        Me.MainUltraToolbarsManager.UseLargeImagesOnToolbar = True
        '
        '_MainForm_Toolbars_Dock_Area_Bottom
        '
        Me._MainForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._MainForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._MainForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._MainForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 733)
        Me._MainForm_Toolbars_Dock_Area_Bottom.Name = "_MainForm_Toolbars_Dock_Area_Bottom"
        Me._MainForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(703, 8)
        Me._MainForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_MainForm_Toolbars_Dock_Area_Left
        '
        Me._MainForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._MainForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._MainForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._MainForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 32)
        Me._MainForm_Toolbars_Dock_Area_Left.Name = "_MainForm_Toolbars_Dock_Area_Left"
        Me._MainForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(8, 701)
        Me._MainForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_MainForm_Toolbars_Dock_Area_Right
        '
        Me._MainForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._MainForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._MainForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._MainForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(695, 32)
        Me._MainForm_Toolbars_Dock_Area_Right.Name = "_MainForm_Toolbars_Dock_Area_Right"
        Me._MainForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(8, 701)
        Me._MainForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        'frmProjekteDatenEingabe_Fill_Panel
        '
        '
        'frmProjekteDatenEingabe_Fill_Panel.ClientArea
        '
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtFPos)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtPos)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtULG)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtLG)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblPos)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblULG)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblLG)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtBemerkung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblBemerkung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtDokumentation)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblDokumentation)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtHilfsmittel)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblHilfsmittel)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtGrundlagen)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGrundlagen)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtKostentragung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblKostentragung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtDurchführung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblDurchführung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtVeranlassung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblVeranlassung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtHaeufigkeit)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblHaeufigkeit)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtBeschreibung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblBeschreibung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtKurzbeschreibung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblKurzbeschreibung)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtPruefart)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblPruefart)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtPruefgut)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblPruefgut)
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.butBeenden)
        Me.frmProjekteDatenEingabe_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmProjekteDatenEingabe_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmProjekteDatenEingabe_Fill_Panel.Location = New System.Drawing.Point(8, 32)
        Me.frmProjekteDatenEingabe_Fill_Panel.Name = "frmProjekteDatenEingabe_Fill_Panel"
        Me.frmProjekteDatenEingabe_Fill_Panel.Size = New System.Drawing.Size(687, 701)
        Me.frmProjekteDatenEingabe_Fill_Panel.TabIndex = 0
        '
        'txtPos
        '
        Me.txtPos.AutoSize = False
        Me.txtPos.Location = New System.Drawing.Point(341, 15)
        Me.txtPos.MaxLength = 100
        Me.txtPos.Name = "txtPos"
        Me.txtPos.ReadOnly = True
        Me.txtPos.Size = New System.Drawing.Size(41, 21)
        Me.txtPos.TabIndex = 3
        '
        'txtULG
        '
        Me.txtULG.AutoSize = False
        Me.txtULG.Location = New System.Drawing.Point(240, 15)
        Me.txtULG.MaxLength = 100
        Me.txtULG.Name = "txtULG"
        Me.txtULG.ReadOnly = True
        Me.txtULG.Size = New System.Drawing.Size(41, 21)
        Me.txtULG.TabIndex = 2
        '
        'txtLG
        '
        Me.txtLG.AutoSize = False
        Me.txtLG.Location = New System.Drawing.Point(147, 15)
        Me.txtLG.MaxLength = 100
        Me.txtLG.Name = "txtLG"
        Me.txtLG.ReadOnly = True
        Me.txtLG.Size = New System.Drawing.Size(41, 21)
        Me.txtLG.TabIndex = 1
        '
        'lblPos
        '
        Appearance15.TextHAlignAsString = "Right"
        Me.lblPos.Appearance = Appearance15
        Me.lblPos.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblPos.Location = New System.Drawing.Point(295, 19)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(40, 14)
        Me.lblPos.TabIndex = 437
        Me.lblPos.Text = "Pos:"
        '
        'lblULG
        '
        Appearance18.TextHAlignAsString = "Right"
        Me.lblULG.Appearance = Appearance18
        Me.lblULG.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblULG.Location = New System.Drawing.Point(194, 19)
        Me.lblULG.Name = "lblULG"
        Me.lblULG.Size = New System.Drawing.Size(40, 14)
        Me.lblULG.TabIndex = 436
        Me.lblULG.Text = "ULG:"
        '
        'lblLG
        '
        Appearance19.TextHAlignAsString = "Right"
        Me.lblLG.Appearance = Appearance19
        Me.lblLG.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblLG.Location = New System.Drawing.Point(16, 19)
        Me.lblLG.Name = "lblLG"
        Me.lblLG.Size = New System.Drawing.Size(117, 14)
        Me.lblLG.TabIndex = 435
        Me.lblLG.Text = "LG:"
        '
        'txtBemerkung
        '
        Me.txtBemerkung.AutoSize = False
        Me.txtBemerkung.Location = New System.Drawing.Point(147, 533)
        Me.txtBemerkung.MaxLength = 0
        Me.txtBemerkung.Multiline = True
        Me.txtBemerkung.Name = "txtBemerkung"
        Me.txtBemerkung.ReadOnly = True
        Me.txtBemerkung.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtBemerkung.Size = New System.Drawing.Size(519, 118)
        Me.txtBemerkung.TabIndex = 16
        '
        'lblBemerkung
        '
        Appearance21.TextHAlignAsString = "Right"
        Me.lblBemerkung.Appearance = Appearance21
        Me.lblBemerkung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblBemerkung.Location = New System.Drawing.Point(16, 537)
        Me.lblBemerkung.Name = "lblBemerkung"
        Me.lblBemerkung.Size = New System.Drawing.Size(117, 14)
        Me.lblBemerkung.TabIndex = 431
        Me.lblBemerkung.Text = "Bemerkung:"
        '
        'txtDokumentation
        '
        Me.txtDokumentation.AutoSize = False
        Me.txtDokumentation.Location = New System.Drawing.Point(147, 506)
        Me.txtDokumentation.MaxLength = 100
        Me.txtDokumentation.Name = "txtDokumentation"
        Me.txtDokumentation.ReadOnly = True
        Me.txtDokumentation.Size = New System.Drawing.Size(519, 21)
        Me.txtDokumentation.TabIndex = 15
        '
        'lblDokumentation
        '
        Appearance22.TextHAlignAsString = "Right"
        Me.lblDokumentation.Appearance = Appearance22
        Me.lblDokumentation.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDokumentation.Location = New System.Drawing.Point(16, 510)
        Me.lblDokumentation.Name = "lblDokumentation"
        Me.lblDokumentation.Size = New System.Drawing.Size(117, 14)
        Me.lblDokumentation.TabIndex = 429
        Me.lblDokumentation.Text = "Dokumentation:"
        '
        'txtHilfsmittel
        '
        Me.txtHilfsmittel.AutoSize = False
        Me.txtHilfsmittel.Location = New System.Drawing.Point(147, 479)
        Me.txtHilfsmittel.MaxLength = 100
        Me.txtHilfsmittel.Name = "txtHilfsmittel"
        Me.txtHilfsmittel.ReadOnly = True
        Me.txtHilfsmittel.Size = New System.Drawing.Size(519, 21)
        Me.txtHilfsmittel.TabIndex = 14
        '
        'lblHilfsmittel
        '
        Appearance23.TextHAlignAsString = "Right"
        Me.lblHilfsmittel.Appearance = Appearance23
        Me.lblHilfsmittel.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblHilfsmittel.Location = New System.Drawing.Point(16, 483)
        Me.lblHilfsmittel.Name = "lblHilfsmittel"
        Me.lblHilfsmittel.Size = New System.Drawing.Size(117, 14)
        Me.lblHilfsmittel.TabIndex = 427
        Me.lblHilfsmittel.Text = "Hilfsmittel:"
        '
        'txtGrundlagen
        '
        Me.txtGrundlagen.AutoSize = False
        Me.txtGrundlagen.Location = New System.Drawing.Point(147, 452)
        Me.txtGrundlagen.MaxLength = 100
        Me.txtGrundlagen.Name = "txtGrundlagen"
        Me.txtGrundlagen.ReadOnly = True
        Me.txtGrundlagen.Size = New System.Drawing.Size(519, 21)
        Me.txtGrundlagen.TabIndex = 13
        '
        'lblGrundlagen
        '
        Appearance24.TextHAlignAsString = "Right"
        Me.lblGrundlagen.Appearance = Appearance24
        Me.lblGrundlagen.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblGrundlagen.Location = New System.Drawing.Point(16, 456)
        Me.lblGrundlagen.Name = "lblGrundlagen"
        Me.lblGrundlagen.Size = New System.Drawing.Size(117, 14)
        Me.lblGrundlagen.TabIndex = 425
        Me.lblGrundlagen.Text = "Grundlagen:"
        '
        'txtKostentragung
        '
        Me.txtKostentragung.AutoSize = False
        Me.txtKostentragung.Location = New System.Drawing.Point(147, 425)
        Me.txtKostentragung.MaxLength = 20
        Me.txtKostentragung.Name = "txtKostentragung"
        Me.txtKostentragung.ReadOnly = True
        Me.txtKostentragung.Size = New System.Drawing.Size(293, 21)
        Me.txtKostentragung.TabIndex = 12
        '
        'lblKostentragung
        '
        Appearance25.TextHAlignAsString = "Right"
        Me.lblKostentragung.Appearance = Appearance25
        Me.lblKostentragung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblKostentragung.Location = New System.Drawing.Point(16, 429)
        Me.lblKostentragung.Name = "lblKostentragung"
        Me.lblKostentragung.Size = New System.Drawing.Size(117, 14)
        Me.lblKostentragung.TabIndex = 423
        Me.lblKostentragung.Text = "Kostentragung:"
        '
        'txtDurchführung
        '
        Me.txtDurchführung.AutoSize = False
        Me.txtDurchführung.Location = New System.Drawing.Point(147, 398)
        Me.txtDurchführung.MaxLength = 20
        Me.txtDurchführung.Name = "txtDurchführung"
        Me.txtDurchführung.ReadOnly = True
        Me.txtDurchführung.Size = New System.Drawing.Size(293, 21)
        Me.txtDurchführung.TabIndex = 11
        '
        'lblDurchführung
        '
        Appearance26.TextHAlignAsString = "Right"
        Me.lblDurchführung.Appearance = Appearance26
        Me.lblDurchführung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDurchführung.Location = New System.Drawing.Point(16, 402)
        Me.lblDurchführung.Name = "lblDurchführung"
        Me.lblDurchführung.Size = New System.Drawing.Size(117, 14)
        Me.lblDurchführung.TabIndex = 421
        Me.lblDurchführung.Text = "Durchführung:"
        '
        'txtVeranlassung
        '
        Me.txtVeranlassung.AutoSize = False
        Me.txtVeranlassung.Location = New System.Drawing.Point(147, 371)
        Me.txtVeranlassung.MaxLength = 20
        Me.txtVeranlassung.Name = "txtVeranlassung"
        Me.txtVeranlassung.ReadOnly = True
        Me.txtVeranlassung.Size = New System.Drawing.Size(293, 21)
        Me.txtVeranlassung.TabIndex = 10
        '
        'lblVeranlassung
        '
        Appearance16.TextHAlignAsString = "Right"
        Me.lblVeranlassung.Appearance = Appearance16
        Me.lblVeranlassung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblVeranlassung.Location = New System.Drawing.Point(16, 375)
        Me.lblVeranlassung.Name = "lblVeranlassung"
        Me.lblVeranlassung.Size = New System.Drawing.Size(117, 14)
        Me.lblVeranlassung.TabIndex = 419
        Me.lblVeranlassung.Text = "Veranlassung:"
        '
        'txtHaeufigkeit
        '
        Me.txtHaeufigkeit.AutoSize = False
        Me.txtHaeufigkeit.Location = New System.Drawing.Point(147, 344)
        Me.txtHaeufigkeit.MaxLength = 100
        Me.txtHaeufigkeit.Name = "txtHaeufigkeit"
        Me.txtHaeufigkeit.ReadOnly = True
        Me.txtHaeufigkeit.Size = New System.Drawing.Size(519, 21)
        Me.txtHaeufigkeit.TabIndex = 9
        '
        'lblHaeufigkeit
        '
        Appearance17.TextHAlignAsString = "Right"
        Me.lblHaeufigkeit.Appearance = Appearance17
        Me.lblHaeufigkeit.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblHaeufigkeit.Location = New System.Drawing.Point(16, 348)
        Me.lblHaeufigkeit.Name = "lblHaeufigkeit"
        Me.lblHaeufigkeit.Size = New System.Drawing.Size(117, 14)
        Me.lblHaeufigkeit.TabIndex = 417
        Me.lblHaeufigkeit.Text = "Häufigkeit:"
        '
        'txtBeschreibung
        '
        Me.txtBeschreibung.AutoSize = False
        Me.txtBeschreibung.Location = New System.Drawing.Point(147, 220)
        Me.txtBeschreibung.MaxLength = 0
        Me.txtBeschreibung.Multiline = True
        Me.txtBeschreibung.Name = "txtBeschreibung"
        Me.txtBeschreibung.ReadOnly = True
        Me.txtBeschreibung.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtBeschreibung.Size = New System.Drawing.Size(519, 118)
        Me.txtBeschreibung.TabIndex = 8
        '
        'lblBeschreibung
        '
        Appearance20.TextHAlignAsString = "Right"
        Me.lblBeschreibung.Appearance = Appearance20
        Me.lblBeschreibung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblBeschreibung.Location = New System.Drawing.Point(16, 224)
        Me.lblBeschreibung.Name = "lblBeschreibung"
        Me.lblBeschreibung.Size = New System.Drawing.Size(117, 14)
        Me.lblBeschreibung.TabIndex = 415
        Me.lblBeschreibung.Text = "Beschreibung:"
        '
        'txtKurzbeschreibung
        '
        Me.txtKurzbeschreibung.AutoSize = False
        Me.txtKurzbeschreibung.Location = New System.Drawing.Point(147, 96)
        Me.txtKurzbeschreibung.MaxLength = 0
        Me.txtKurzbeschreibung.Multiline = True
        Me.txtKurzbeschreibung.Name = "txtKurzbeschreibung"
        Me.txtKurzbeschreibung.ReadOnly = True
        Me.txtKurzbeschreibung.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtKurzbeschreibung.Size = New System.Drawing.Size(519, 118)
        Me.txtKurzbeschreibung.TabIndex = 7
        '
        'lblKurzbeschreibung
        '
        Appearance27.TextHAlignAsString = "Right"
        Me.lblKurzbeschreibung.Appearance = Appearance27
        Me.lblKurzbeschreibung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblKurzbeschreibung.Location = New System.Drawing.Point(16, 100)
        Me.lblKurzbeschreibung.Name = "lblKurzbeschreibung"
        Me.lblKurzbeschreibung.Size = New System.Drawing.Size(117, 14)
        Me.lblKurzbeschreibung.TabIndex = 413
        Me.lblKurzbeschreibung.Text = "Kurzbeschreibung:"
        '
        'txtPruefart
        '
        Me.txtPruefart.AutoSize = False
        Me.txtPruefart.Location = New System.Drawing.Point(147, 69)
        Me.txtPruefart.MaxLength = 100
        Me.txtPruefart.Name = "txtPruefart"
        Me.txtPruefart.ReadOnly = True
        Me.txtPruefart.Size = New System.Drawing.Size(519, 21)
        Me.txtPruefart.TabIndex = 6
        '
        'lblPruefart
        '
        Appearance28.TextHAlignAsString = "Right"
        Me.lblPruefart.Appearance = Appearance28
        Me.lblPruefart.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblPruefart.Location = New System.Drawing.Point(16, 73)
        Me.lblPruefart.Name = "lblPruefart"
        Me.lblPruefart.Size = New System.Drawing.Size(117, 14)
        Me.lblPruefart.TabIndex = 411
        Me.lblPruefart.Text = "Prüfart:"
        '
        'txtPruefgut
        '
        Me.txtPruefgut.AutoSize = False
        Me.txtPruefgut.Location = New System.Drawing.Point(147, 42)
        Me.txtPruefgut.MaxLength = 100
        Me.txtPruefgut.Name = "txtPruefgut"
        Me.txtPruefgut.ReadOnly = True
        Me.txtPruefgut.Size = New System.Drawing.Size(519, 21)
        Me.txtPruefgut.TabIndex = 5
        '
        'lblPruefgut
        '
        Appearance29.TextHAlignAsString = "Right"
        Me.lblPruefgut.Appearance = Appearance29
        Me.lblPruefgut.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblPruefgut.Location = New System.Drawing.Point(16, 46)
        Me.lblPruefgut.Name = "lblPruefgut"
        Me.lblPruefgut.Size = New System.Drawing.Size(117, 14)
        Me.lblPruefgut.TabIndex = 409
        Me.lblPruefgut.Text = "Prüfgut:"
        '
        'txtFPos
        '
        Me.txtFPos.AutoSize = False
        Me.txtFPos.Location = New System.Drawing.Point(388, 15)
        Me.txtFPos.MaxLength = 100
        Me.txtFPos.Name = "txtFPos"
        Me.txtFPos.ReadOnly = True
        Me.txtFPos.Size = New System.Drawing.Size(29, 21)
        Me.txtFPos.TabIndex = 4
        '
        'frmProjekteDatenEingabe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(703, 741)
        Me.Controls.Add(Me.frmProjekteDatenEingabe_Fill_Panel)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Top)
        Me.Name = "frmProjekteDatenEingabe"
        Me.Text = "Projekt Prüfbuch Detaildaten"
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmProjekteDatenEingabe_Fill_Panel.ClientArea.ResumeLayout(False)
        Me.frmProjekteDatenEingabe_Fill_Panel.ResumeLayout(False)
        CType(Me.txtPos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtULG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBemerkung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDokumentation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHilfsmittel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrundlagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKostentragung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDurchführung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVeranlassung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHaeufigkeit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBeschreibung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKurzbeschreibung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPruefart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPruefgut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFPos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
