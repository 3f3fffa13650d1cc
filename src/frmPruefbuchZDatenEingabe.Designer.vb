<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPruefbuchZDatenEingabe
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim OptionSet1 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("Align")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butInfo")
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
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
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
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me._frmMain_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.MainUltraToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._MainForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._MainForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._MainForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.frmPruefbuchZDatenEingabe_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
        Me.cmbVeranlassung = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cmbKostentragung = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cmbDurchführung = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.cmbPruefart = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.txtFPos = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPos = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtULG = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtLG = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblPos = New Infragistics.Win.Misc.UltraLabel()
        Me.lblULG = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLG = New Infragistics.Win.Misc.UltraLabel()
        Me.butSchreiben = New Infragistics.Win.Misc.UltraButton()
        Me.butBeenden = New Infragistics.Win.Misc.UltraButton()
        Me.lblGeaendert2 = New System.Windows.Forms.Label()
        Me.lblGeaendert1 = New System.Windows.Forms.Label()
        Me.lblAenderungVon = New System.Windows.Forms.Label()
        Me.lblAenderung = New System.Windows.Forms.Label()
        Me.txtBemerkung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblBemerkung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtDokumentation = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblDokumentation = New Infragistics.Win.Misc.UltraLabel()
        Me.txtHilfsmittel = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblHilfsmittel = New Infragistics.Win.Misc.UltraLabel()
        Me.txtGrundlagen = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblGrundlagen = New Infragistics.Win.Misc.UltraLabel()
        Me.lblKostentragung = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDurchführung = New Infragistics.Win.Misc.UltraLabel()
        Me.lblVeranlassung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtHaeufigkeit = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblHaeufigkeit = New Infragistics.Win.Misc.UltraLabel()
        Me.txtBeschreibung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblBeschreibung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtKurzbeschreibung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblKurzbeschreibung = New Infragistics.Win.Misc.UltraLabel()
        Me.lblPruefart = New Infragistics.Win.Misc.UltraLabel()
        Me.txtPruefgut = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblPruefgut = New Infragistics.Win.Misc.UltraLabel()
        Me.txtLGULFPos = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblLGULFPos = New Infragistics.Win.Misc.UltraLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.SuspendLayout()
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.SuspendLayout()
        CType(Me.cmbVeranlassung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbKostentragung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDurchführung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPruefart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFPos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtULG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBemerkung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDokumentation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHilfsmittel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrundlagen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHaeufigkeit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBeschreibung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKurzbeschreibung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPruefgut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLGULFPos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_frmMain_Toolbars_Dock_Area_Top
        '
        Me._frmMain_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMain_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmMain_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmMain_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMain_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmMain_Toolbars_Dock_Area_Top.Name = "_frmMain_Toolbars_Dock_Area_Top"
        Me._frmMain_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(719, 32)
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
        Me.MainUltraToolbarsManager.OptionSets.Add(OptionSet1)
        Me.MainUltraToolbarsManager.Ribbon.FileMenuStyle = Infragistics.Win.UltraWinToolbars.FileMenuStyle.None
        Me.MainUltraToolbarsManager.Ribbon.QuickAccessToolbar.Visible = False
        Me.MainUltraToolbarsManager.Ribbon.Visible = True
        Me.MainUltraToolbarsManager.ShowFullMenusDelay = 500
        Me.MainUltraToolbarsManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        ButtonTool1.SharedPropsInternal.Caption = "butInfo"
        ButtonTool1.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.MainUltraToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1})
        Me.MainUltraToolbarsManager.UseLargeImagesOnToolbar = True
        '
        '_MainForm_Toolbars_Dock_Area_Bottom
        '
        Me._MainForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._MainForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._MainForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._MainForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 777)
        Me._MainForm_Toolbars_Dock_Area_Bottom.Name = "_MainForm_Toolbars_Dock_Area_Bottom"
        Me._MainForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(719, 8)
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
        Me._MainForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(8, 745)
        Me._MainForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_MainForm_Toolbars_Dock_Area_Right
        '
        Me._MainForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._MainForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._MainForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._MainForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._MainForm_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._MainForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(711, 32)
        Me._MainForm_Toolbars_Dock_Area_Right.Name = "_MainForm_Toolbars_Dock_Area_Right"
        Me._MainForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(8, 745)
        Me._MainForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        'frmPruefbuchZDatenEingabe_Fill_Panel
        '
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.cmbVeranlassung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.cmbKostentragung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.cmbDurchführung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.cmbPruefart)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtFPos)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtPos)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtULG)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtLG)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblPos)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblULG)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblLG)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.butSchreiben)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.butBeenden)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGeaendert2)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGeaendert1)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblAenderungVon)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblAenderung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtBemerkung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblBemerkung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtDokumentation)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblDokumentation)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtHilfsmittel)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblHilfsmittel)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtGrundlagen)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGrundlagen)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblKostentragung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblDurchführung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblVeranlassung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtHaeufigkeit)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblHaeufigkeit)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtBeschreibung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblBeschreibung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtKurzbeschreibung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblKurzbeschreibung)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblPruefart)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtPruefgut)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblPruefgut)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtLGULFPos)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblLGULFPos)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.Location = New System.Drawing.Point(8, 32)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.Name = "frmPruefbuchZDatenEingabe_Fill_Panel"
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.Size = New System.Drawing.Size(703, 745)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.TabIndex = 0
        '
        'cmbVeranlassung
        '
        ValueListItem1.DataValue = "AG"
        ValueListItem1.DisplayText = "AG"
        ValueListItem2.DataValue = "ÖBA"
        ValueListItem2.DisplayText = "ÖBA"
        ValueListItem3.DataValue = "AN"
        ValueListItem3.DisplayText = "AN"
        ValueListItem4.DataValue = "AP"
        ValueListItem4.DisplayText = "AP"
        Me.cmbVeranlassung.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.cmbVeranlassung.Location = New System.Drawing.Point(147, 398)
        Me.cmbVeranlassung.MaxLength = 40
        Me.cmbVeranlassung.Name = "cmbVeranlassung"
        Me.cmbVeranlassung.Size = New System.Drawing.Size(293, 21)
        Me.cmbVeranlassung.TabIndex = 10
        '
        'cmbKostentragung
        '
        ValueListItem5.DataValue = "AG"
        ValueListItem5.DisplayText = "AG"
        ValueListItem6.DataValue = "ÖBA"
        ValueListItem6.DisplayText = "ÖBA"
        ValueListItem7.DataValue = "AN"
        ValueListItem7.DisplayText = "AN"
        ValueListItem8.DataValue = "AP"
        ValueListItem8.DisplayText = "AP"
        Me.cmbKostentragung.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8})
        Me.cmbKostentragung.Location = New System.Drawing.Point(147, 452)
        Me.cmbKostentragung.MaxLength = 40
        Me.cmbKostentragung.Name = "cmbKostentragung"
        Me.cmbKostentragung.Size = New System.Drawing.Size(293, 21)
        Me.cmbKostentragung.TabIndex = 12
        '
        'cmbDurchführung
        '
        ValueListItem9.DataValue = "AG"
        ValueListItem9.DisplayText = "AG"
        ValueListItem10.DataValue = "ÖBA"
        ValueListItem10.DisplayText = "ÖBA"
        ValueListItem11.DataValue = "AN"
        ValueListItem11.DisplayText = "AN"
        ValueListItem12.DataValue = "AP"
        ValueListItem12.DisplayText = "AP"
        Me.cmbDurchführung.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12})
        Me.cmbDurchführung.Location = New System.Drawing.Point(147, 425)
        Me.cmbDurchführung.MaxLength = 40
        Me.cmbDurchführung.Name = "cmbDurchführung"
        Me.cmbDurchführung.Size = New System.Drawing.Size(293, 21)
        Me.cmbDurchführung.TabIndex = 11
        '
        'cmbPruefart
        '
        ValueListItem13.DataValue = "EP"
        ValueListItem13.DisplayText = "EP"
        ValueListItem14.DataValue = "KP"
        ValueListItem14.DisplayText = "KKP"
        ValueListItem15.DataValue = "ID"
        ValueListItem15.DisplayText = "ID"
        ValueListItem16.DataValue = "SP"
        ValueListItem16.DisplayText = "SP"
        Me.cmbPruefart.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem13, ValueListItem14, ValueListItem15, ValueListItem16})
        Me.cmbPruefart.Location = New System.Drawing.Point(147, 96)
        Me.cmbPruefart.MaxLength = 200
        Me.cmbPruefart.Name = "cmbPruefart"
        Me.cmbPruefart.Size = New System.Drawing.Size(293, 21)
        Me.cmbPruefart.TabIndex = 6
        '
        'txtFPos
        '
        Me.txtFPos.AutoSize = False
        Me.txtFPos.Location = New System.Drawing.Point(374, 15)
        Me.txtFPos.MaxLength = 1
        Me.txtFPos.Name = "txtFPos"
        Me.txtFPos.Size = New System.Drawing.Size(21, 21)
        Me.txtFPos.TabIndex = 4
        '
        'txtPos
        '
        Me.txtPos.AutoSize = False
        Me.txtPos.Location = New System.Drawing.Point(341, 15)
        Me.txtPos.MaxLength = 2
        Me.txtPos.Name = "txtPos"
        Me.txtPos.Size = New System.Drawing.Size(31, 21)
        Me.txtPos.TabIndex = 3
        '
        'txtULG
        '
        Me.txtULG.AutoSize = False
        Me.txtULG.Location = New System.Drawing.Point(240, 15)
        Me.txtULG.MaxLength = 2
        Me.txtULG.Name = "txtULG"
        Me.txtULG.Size = New System.Drawing.Size(31, 21)
        Me.txtULG.TabIndex = 2
        '
        'txtLG
        '
        Me.txtLG.AutoSize = False
        Me.txtLG.Location = New System.Drawing.Point(147, 15)
        Me.txtLG.MaxLength = 2
        Me.txtLG.Name = "txtLG"
        Me.txtLG.Size = New System.Drawing.Size(31, 21)
        Me.txtLG.TabIndex = 1
        '
        'lblPos
        '
        Appearance1.TextHAlignAsString = "Right"
        Me.lblPos.Appearance = Appearance1
        Me.lblPos.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblPos.Location = New System.Drawing.Point(295, 19)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(40, 14)
        Me.lblPos.TabIndex = 441
        Me.lblPos.Text = "Pos:"
        '
        'lblULG
        '
        Appearance2.TextHAlignAsString = "Right"
        Me.lblULG.Appearance = Appearance2
        Me.lblULG.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblULG.Location = New System.Drawing.Point(194, 19)
        Me.lblULG.Name = "lblULG"
        Me.lblULG.Size = New System.Drawing.Size(40, 14)
        Me.lblULG.TabIndex = 440
        Me.lblULG.Text = "ULG:"
        '
        'lblLG
        '
        Appearance3.TextHAlignAsString = "Right"
        Me.lblLG.Appearance = Appearance3
        Me.lblLG.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblLG.Location = New System.Drawing.Point(16, 19)
        Me.lblLG.Name = "lblLG"
        Me.lblLG.Size = New System.Drawing.Size(117, 14)
        Me.lblLG.TabIndex = 439
        Me.lblLG.Text = "LG:"
        '
        'butSchreiben
        '
        Me.butSchreiben.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance4.Image = My.Resources.picSave32
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance4.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance4.TextHAlignAsString = "Left"
        Appearance4.TextVAlignAsString = "Middle"
        Me.butSchreiben.Appearance = Appearance4
        Me.butSchreiben.BackColorInternal = System.Drawing.Color.Transparent
        Me.butSchreiben.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003ToolbarButton
        Me.butSchreiben.ImageSize = New System.Drawing.Size(32, 32)
        Me.butSchreiben.Location = New System.Drawing.Point(475, 691)
        Me.butSchreiben.Name = "butSchreiben"
        Me.butSchreiben.ShowFocusRect = False
        Me.butSchreiben.Size = New System.Drawing.Size(107, 42)
        Me.butSchreiben.TabIndex = 30
        Me.butSchreiben.Text = "Speichern"
        '
        'butBeenden
        '
        Me.butBeenden.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance5.FontData.Name = "Verdana"
        Appearance5.Image = My.Resources.picDelete32
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance5.TextHAlignAsString = "Center"
        Appearance5.TextVAlignAsString = "Middle"
        Me.butBeenden.Appearance = Appearance5
        Me.butBeenden.BackColorInternal = System.Drawing.Color.Transparent
        Me.butBeenden.ImageSize = New System.Drawing.Size(32, 32)
        Me.butBeenden.Location = New System.Drawing.Point(588, 691)
        Me.butBeenden.Name = "butBeenden"
        Me.butBeenden.ShowFocusRect = False
        Me.butBeenden.Size = New System.Drawing.Size(107, 42)
        Me.butBeenden.TabIndex = 31
        Me.butBeenden.Text = "Beenden"
        '
        'lblGeaendert2
        '
        Me.lblGeaendert2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblGeaendert2.BackColor = System.Drawing.Color.Transparent
        Me.lblGeaendert2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeaendert2.Location = New System.Drawing.Point(6, 717)
        Me.lblGeaendert2.Name = "lblGeaendert2"
        Me.lblGeaendert2.Size = New System.Drawing.Size(80, 16)
        Me.lblGeaendert2.TabIndex = 433
        Me.lblGeaendert2.Text = "Geändert von:"
        Me.lblGeaendert2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGeaendert1
        '
        Me.lblGeaendert1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblGeaendert1.BackColor = System.Drawing.Color.Transparent
        Me.lblGeaendert1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeaendert1.Location = New System.Drawing.Point(6, 693)
        Me.lblGeaendert1.Name = "lblGeaendert1"
        Me.lblGeaendert1.Size = New System.Drawing.Size(80, 16)
        Me.lblGeaendert1.TabIndex = 432
        Me.lblGeaendert1.Text = "Geändert am:"
        Me.lblGeaendert1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAenderungVon
        '
        Me.lblAenderungVon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAenderungVon.BackColor = System.Drawing.Color.Transparent
        Me.lblAenderungVon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAenderungVon.Location = New System.Drawing.Point(94, 717)
        Me.lblAenderungVon.Name = "lblAenderungVon"
        Me.lblAenderungVon.Size = New System.Drawing.Size(375, 16)
        Me.lblAenderungVon.TabIndex = 435
        Me.lblAenderungVon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAenderung
        '
        Me.lblAenderung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAenderung.BackColor = System.Drawing.Color.Transparent
        Me.lblAenderung.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAenderung.Location = New System.Drawing.Point(94, 693)
        Me.lblAenderung.Name = "lblAenderung"
        Me.lblAenderung.Size = New System.Drawing.Size(375, 16)
        Me.lblAenderung.TabIndex = 434
        Me.lblAenderung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBemerkung
        '
        Me.txtBemerkung.AutoSize = False
        Me.txtBemerkung.Location = New System.Drawing.Point(147, 560)
        Me.txtBemerkung.MaxLength = 0
        Me.txtBemerkung.Multiline = True
        Me.txtBemerkung.Name = "txtBemerkung"
        Me.txtBemerkung.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtBemerkung.Size = New System.Drawing.Size(519, 118)
        Me.txtBemerkung.TabIndex = 16
        '
        'lblBemerkung
        '
        Appearance6.TextHAlignAsString = "Right"
        Me.lblBemerkung.Appearance = Appearance6
        Me.lblBemerkung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblBemerkung.Location = New System.Drawing.Point(16, 564)
        Me.lblBemerkung.Name = "lblBemerkung"
        Me.lblBemerkung.Size = New System.Drawing.Size(117, 14)
        Me.lblBemerkung.TabIndex = 431
        Me.lblBemerkung.Text = "Bemerkung:"
        '
        'txtDokumentation
        '
        Me.txtDokumentation.AutoSize = False
        Me.txtDokumentation.Location = New System.Drawing.Point(147, 533)
        Me.txtDokumentation.MaxLength = 100
        Me.txtDokumentation.Name = "txtDokumentation"
        Me.txtDokumentation.Size = New System.Drawing.Size(519, 21)
        Me.txtDokumentation.TabIndex = 15
        '
        'lblDokumentation
        '
        Appearance7.TextHAlignAsString = "Right"
        Me.lblDokumentation.Appearance = Appearance7
        Me.lblDokumentation.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDokumentation.Location = New System.Drawing.Point(16, 537)
        Me.lblDokumentation.Name = "lblDokumentation"
        Me.lblDokumentation.Size = New System.Drawing.Size(117, 14)
        Me.lblDokumentation.TabIndex = 429
        Me.lblDokumentation.Text = "Dokumentation:"
        '
        'txtHilfsmittel
        '
        Me.txtHilfsmittel.AutoSize = False
        Me.txtHilfsmittel.Location = New System.Drawing.Point(147, 506)
        Me.txtHilfsmittel.MaxLength = 100
        Me.txtHilfsmittel.Name = "txtHilfsmittel"
        Me.txtHilfsmittel.Size = New System.Drawing.Size(519, 21)
        Me.txtHilfsmittel.TabIndex = 14
        '
        'lblHilfsmittel
        '
        Appearance8.TextHAlignAsString = "Right"
        Me.lblHilfsmittel.Appearance = Appearance8
        Me.lblHilfsmittel.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblHilfsmittel.Location = New System.Drawing.Point(16, 510)
        Me.lblHilfsmittel.Name = "lblHilfsmittel"
        Me.lblHilfsmittel.Size = New System.Drawing.Size(117, 14)
        Me.lblHilfsmittel.TabIndex = 427
        Me.lblHilfsmittel.Text = "Hilfsmittel:"
        '
        'txtGrundlagen
        '
        Me.txtGrundlagen.AutoSize = False
        Me.txtGrundlagen.Location = New System.Drawing.Point(147, 479)
        Me.txtGrundlagen.MaxLength = 100
        Me.txtGrundlagen.Name = "txtGrundlagen"
        Me.txtGrundlagen.Size = New System.Drawing.Size(519, 21)
        Me.txtGrundlagen.TabIndex = 13
        '
        'lblGrundlagen
        '
        Appearance9.TextHAlignAsString = "Right"
        Me.lblGrundlagen.Appearance = Appearance9
        Me.lblGrundlagen.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblGrundlagen.Location = New System.Drawing.Point(16, 483)
        Me.lblGrundlagen.Name = "lblGrundlagen"
        Me.lblGrundlagen.Size = New System.Drawing.Size(117, 14)
        Me.lblGrundlagen.TabIndex = 425
        Me.lblGrundlagen.Text = "Grundlagen:"
        '
        'lblKostentragung
        '
        Appearance10.TextHAlignAsString = "Right"
        Me.lblKostentragung.Appearance = Appearance10
        Me.lblKostentragung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblKostentragung.Location = New System.Drawing.Point(16, 456)
        Me.lblKostentragung.Name = "lblKostentragung"
        Me.lblKostentragung.Size = New System.Drawing.Size(117, 14)
        Me.lblKostentragung.TabIndex = 423
        Me.lblKostentragung.Text = "Kostentragung:"
        '
        'lblDurchführung
        '
        Appearance11.TextHAlignAsString = "Right"
        Me.lblDurchführung.Appearance = Appearance11
        Me.lblDurchführung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDurchführung.Location = New System.Drawing.Point(16, 429)
        Me.lblDurchführung.Name = "lblDurchführung"
        Me.lblDurchführung.Size = New System.Drawing.Size(117, 14)
        Me.lblDurchführung.TabIndex = 421
        Me.lblDurchführung.Text = "Durchführung:"
        '
        'lblVeranlassung
        '
        Appearance12.TextHAlignAsString = "Right"
        Me.lblVeranlassung.Appearance = Appearance12
        Me.lblVeranlassung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblVeranlassung.Location = New System.Drawing.Point(16, 402)
        Me.lblVeranlassung.Name = "lblVeranlassung"
        Me.lblVeranlassung.Size = New System.Drawing.Size(117, 14)
        Me.lblVeranlassung.TabIndex = 419
        Me.lblVeranlassung.Text = "Veranlassung:"
        '
        'txtHaeufigkeit
        '
        Me.txtHaeufigkeit.AutoSize = False
        Me.txtHaeufigkeit.Location = New System.Drawing.Point(147, 371)
        Me.txtHaeufigkeit.MaxLength = 100
        Me.txtHaeufigkeit.Name = "txtHaeufigkeit"
        Me.txtHaeufigkeit.Size = New System.Drawing.Size(519, 21)
        Me.txtHaeufigkeit.TabIndex = 9
        '
        'lblHaeufigkeit
        '
        Appearance13.TextHAlignAsString = "Right"
        Me.lblHaeufigkeit.Appearance = Appearance13
        Me.lblHaeufigkeit.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblHaeufigkeit.Location = New System.Drawing.Point(16, 375)
        Me.lblHaeufigkeit.Name = "lblHaeufigkeit"
        Me.lblHaeufigkeit.Size = New System.Drawing.Size(117, 14)
        Me.lblHaeufigkeit.TabIndex = 417
        Me.lblHaeufigkeit.Text = "Häufigkeit:"
        '
        'txtBeschreibung
        '
        Me.txtBeschreibung.AutoSize = False
        Me.txtBeschreibung.Location = New System.Drawing.Point(147, 247)
        Me.txtBeschreibung.MaxLength = 0
        Me.txtBeschreibung.Multiline = True
        Me.txtBeschreibung.Name = "txtBeschreibung"
        Me.txtBeschreibung.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtBeschreibung.Size = New System.Drawing.Size(519, 118)
        Me.txtBeschreibung.TabIndex = 8
        '
        'lblBeschreibung
        '
        Appearance14.TextHAlignAsString = "Right"
        Me.lblBeschreibung.Appearance = Appearance14
        Me.lblBeschreibung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblBeschreibung.Location = New System.Drawing.Point(16, 251)
        Me.lblBeschreibung.Name = "lblBeschreibung"
        Me.lblBeschreibung.Size = New System.Drawing.Size(117, 14)
        Me.lblBeschreibung.TabIndex = 415
        Me.lblBeschreibung.Text = "Beschreibung:"
        '
        'txtKurzbeschreibung
        '
        Me.txtKurzbeschreibung.AutoSize = False
        Me.txtKurzbeschreibung.Location = New System.Drawing.Point(147, 123)
        Me.txtKurzbeschreibung.MaxLength = 0
        Me.txtKurzbeschreibung.Multiline = True
        Me.txtKurzbeschreibung.Name = "txtKurzbeschreibung"
        Me.txtKurzbeschreibung.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtKurzbeschreibung.Size = New System.Drawing.Size(519, 118)
        Me.txtKurzbeschreibung.TabIndex = 7
        '
        'lblKurzbeschreibung
        '
        Appearance15.TextHAlignAsString = "Right"
        Me.lblKurzbeschreibung.Appearance = Appearance15
        Me.lblKurzbeschreibung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblKurzbeschreibung.Location = New System.Drawing.Point(16, 127)
        Me.lblKurzbeschreibung.Name = "lblKurzbeschreibung"
        Me.lblKurzbeschreibung.Size = New System.Drawing.Size(117, 14)
        Me.lblKurzbeschreibung.TabIndex = 413
        Me.lblKurzbeschreibung.Text = "Kurzbeschreibung:"
        '
        'lblPruefart
        '
        Appearance16.TextHAlignAsString = "Right"
        Me.lblPruefart.Appearance = Appearance16
        Me.lblPruefart.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblPruefart.Location = New System.Drawing.Point(16, 100)
        Me.lblPruefart.Name = "lblPruefart"
        Me.lblPruefart.Size = New System.Drawing.Size(117, 14)
        Me.lblPruefart.TabIndex = 411
        Me.lblPruefart.Text = "Prüfart:"
        '
        'txtPruefgut
        '
        Me.txtPruefgut.AutoSize = False
        Me.txtPruefgut.Location = New System.Drawing.Point(147, 69)
        Me.txtPruefgut.MaxLength = 200
        Me.txtPruefgut.Name = "txtPruefgut"
        Me.txtPruefgut.Size = New System.Drawing.Size(519, 21)
        Me.txtPruefgut.TabIndex = 5
        '
        'lblPruefgut
        '
        Appearance17.TextHAlignAsString = "Right"
        Me.lblPruefgut.Appearance = Appearance17
        Me.lblPruefgut.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblPruefgut.Location = New System.Drawing.Point(16, 73)
        Me.lblPruefgut.Name = "lblPruefgut"
        Me.lblPruefgut.Size = New System.Drawing.Size(117, 14)
        Me.lblPruefgut.TabIndex = 409
        Me.lblPruefgut.Text = "Prüfgut:"
        '
        'txtLGULFPos
        '
        Me.txtLGULFPos.AutoSize = False
        Me.txtLGULFPos.Location = New System.Drawing.Point(147, 42)
        Me.txtLGULFPos.MaxLength = 50
        Me.txtLGULFPos.Name = "txtLGULFPos"
        Me.txtLGULFPos.ReadOnly = True
        Me.txtLGULFPos.Size = New System.Drawing.Size(519, 21)
        Me.txtLGULFPos.TabIndex = 4
        Me.txtLGULFPos.TabStop = False
        '
        'lblLGULFPos
        '
        Appearance18.TextHAlignAsString = "Right"
        Me.lblLGULFPos.Appearance = Appearance18
        Me.lblLGULFPos.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblLGULFPos.Location = New System.Drawing.Point(16, 46)
        Me.lblLGULFPos.Name = "lblLGULFPos"
        Me.lblLGULFPos.Size = New System.Drawing.Size(117, 14)
        Me.lblLGULFPos.TabIndex = 407
        Me.lblLGULFPos.Text = "LG/ULG/Pos:"
        '
        'frmPruefbuchZDatenEingabe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(719, 785)
        Me.Controls.Add(Me.frmPruefbuchZDatenEingabe_Fill_Panel)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._MainForm_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmMain_Toolbars_Dock_Area_Top)
        Me.Name = "frmPruefbuchZDatenEingabe"
        Me.Text = "Prüfbuch Zusatz Daten Eingabe"
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.ResumeLayout(False)
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ClientArea.PerformLayout()
        Me.frmPruefbuchZDatenEingabe_Fill_Panel.ResumeLayout(False)
        CType(Me.cmbVeranlassung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbKostentragung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDurchführung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPruefart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFPos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtULG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBemerkung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDokumentation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHilfsmittel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrundlagen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHaeufigkeit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBeschreibung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKurzbeschreibung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPruefgut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLGULFPos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MainUltraToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents frmPruefbuchZDatenEingabe_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMain_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents txtLGULFPos As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLGULFPos As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtBemerkung As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblBemerkung As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtDokumentation As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblDokumentation As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtHilfsmittel As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblHilfsmittel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtGrundlagen As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblGrundlagen As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblKostentragung As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDurchführung As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblVeranlassung As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtHaeufigkeit As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblHaeufigkeit As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtBeschreibung As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblBeschreibung As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtKurzbeschreibung As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblKurzbeschreibung As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblPruefart As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPruefgut As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblPruefgut As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblGeaendert2 As System.Windows.Forms.Label
    Friend WithEvents lblGeaendert1 As System.Windows.Forms.Label
    Friend WithEvents lblAenderungVon As System.Windows.Forms.Label
    Friend WithEvents lblAenderung As System.Windows.Forms.Label
    Friend WithEvents butBeenden As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butSchreiben As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtPos As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtULG As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtLG As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblPos As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblULG As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLG As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtFPos As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Private WithEvents cmbPruefart As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Private WithEvents cmbDurchführung As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Private WithEvents cmbKostentragung As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Private WithEvents cmbVeranlassung As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
