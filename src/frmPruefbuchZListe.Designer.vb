Partial Class frmPruefbuchZListe
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgPruefbuchZ As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents tvOrganisation As System.Windows.Forms.TreeView
    Friend WithEvents MainUltraToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents timStart As System.Windows.Forms.Timer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows-Formular möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim OptionSet1 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("Align")
        Dim ContextualTabGroup1 As Infragistics.Win.UltraWinToolbars.ContextualTabGroup = New Infragistics.Win.UltraWinToolbars.ContextualTabGroup("contextualTabGroup1")
        Dim RibbonTab2 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("PruefbuchZusatz")
        Dim RibbonGroup2 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("ZusatzwertePruefbuchZliste")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZDrucken")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZErstellen")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZBearbeiten")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZLoeschen")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuBeenden")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZKopieren")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZKopieren")
        Dim UltraToolbar3 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MenuBar")
        Dim UltraToolbar4 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Standard")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZAnzeigen")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZDrucken")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuBeenden")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZBearbeiten")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZLoeschen")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchZListeMnuPruefbuchZErstellen")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.timStart = New System.Windows.Forms.Timer(Me.components)
        Me.dgPruefbuchZ = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me._frmHaupt_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.MainUltraToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmHaupt_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmHaupt_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        CType(Me.dgPruefbuchZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgPruefbuchZ
        '
        Me.dgPruefbuchZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgPruefbuchZ.Location = New System.Drawing.Point(8, 159)
        Me.dgPruefbuchZ.Name = "dgPruefbuchZ"
        Me.dgPruefbuchZ.Size = New System.Drawing.Size(958, 535)
        Me.dgPruefbuchZ.TabIndex = 87
        '
        '_frmHaupt_Toolbars_Dock_Area_Top
        '
        Me._frmHaupt_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmHaupt_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmHaupt_Toolbars_Dock_Area_Top.Name = "_frmHaupt_Toolbars_Dock_Area_Top"
        Me._frmHaupt_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(974, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Top.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        'MainUltraToolbarsManager
        '
        Me.MainUltraToolbarsManager.DesignerFlags = 1
        Me.MainUltraToolbarsManager.DockWithinContainer = Me
        Me.MainUltraToolbarsManager.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.MainUltraToolbarsManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MainUltraToolbarsManager.LockToolbars = True
        Me.MainUltraToolbarsManager.MiniToolbar.ToolRowCount = 1
        Me.MainUltraToolbarsManager.Office2007UICompatibility = False
        Me.MainUltraToolbarsManager.OptionSets.Add(OptionSet1)
        Me.MainUltraToolbarsManager.Ribbon.FileMenuStyle = Infragistics.Win.UltraWinToolbars.FileMenuStyle.None
        ContextualTabGroup1.Caption = "contextualTabGroup1"
        ContextualTabGroup1.Key = "contextualTabGroup1"
        Me.MainUltraToolbarsManager.Ribbon.NonInheritedContextualTabGroups.AddRange(New Infragistics.Win.UltraWinToolbars.ContextualTabGroup() {ContextualTabGroup1})
        RibbonTab2.Caption = "Prüfbücher Zusatz "
        RibbonGroup2.Caption = "Prüfbücher Zusatz "
        RibbonGroup2.MergeOrder = 10
        ButtonTool9.InstanceProps.IsFirstInGroup = True
        ButtonTool9.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool9.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool8.InstanceProps.IsFirstInGroup = True
        ButtonTool8.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool8.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool5.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool5.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool6.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool6.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool14.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool14.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool10.InstanceProps.IsFirstInGroup = True
        ButtonTool10.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool10.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool9, ButtonTool8, ButtonTool5, ButtonTool14, ButtonTool6, ButtonTool10})
        RibbonTab2.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup2})
        RibbonTab2.MergeOrder = 20
        Me.MainUltraToolbarsManager.Ribbon.NonInheritedRibbonTabs.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonTab() {RibbonTab2})
        Me.MainUltraToolbarsManager.Ribbon.QuickAccessToolbar.Visible = False
        Me.MainUltraToolbarsManager.Ribbon.Visible = True
        Me.MainUltraToolbarsManager.ShowFullMenusDelay = 500
        Me.MainUltraToolbarsManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar3.DockedColumn = 0
        UltraToolbar3.DockedRow = 0
        UltraToolbar3.FloatingLocation = New System.Drawing.Point(194, 145)
        UltraToolbar3.FloatingSize = New System.Drawing.Size(102, 63)
        UltraToolbar3.Text = "Menu Bar"
        UltraToolbar3.Visible = False
        UltraToolbar4.DockedColumn = 0
        UltraToolbar4.DockedRow = 0
        UltraToolbar4.Text = "Standard"
        UltraToolbar4.Visible = False
        Me.MainUltraToolbarsManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar3, UltraToolbar4})
        Appearance4.Image = Global.QuadeRex.My.Resources.Resources.picArchiveZusSearch32
        ButtonTool11.SharedPropsInternal.AppearancesLarge.Appearance = Appearance4
        Appearance13.Image = Global.QuadeRex.My.Resources.Resources.picArchiveZusSearch16
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance13
        ButtonTool11.SharedPropsInternal.Caption = "Anzeigen"
        Appearance1.Image = Global.QuadeRex.My.Resources.Resources.picResourcesPrint32
        ButtonTool12.SharedPropsInternal.AppearancesLarge.Appearance = Appearance1
        Appearance2.Image = Global.QuadeRex.My.Resources.Resources.picResourcesPrint
        ButtonTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool12.SharedPropsInternal.Caption = "Drucken"
        ButtonTool12.SharedPropsInternal.Enabled = False
        ButtonTool12.SharedPropsInternal.Visible = False
        Appearance19.Image = Global.QuadeRex.My.Resources.Resources.picDelete32
        ButtonTool13.SharedPropsInternal.AppearancesLarge.Appearance = Appearance19
        Appearance20.Image = Global.QuadeRex.My.Resources.Resources.picDelete16
        ButtonTool13.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        ButtonTool13.SharedPropsInternal.Caption = "Schließen"
        Appearance5.Image = Global.QuadeRex.My.Resources.Resources.picArchiveZusEdit32
        ButtonTool4.SharedPropsInternal.AppearancesLarge.Appearance = Appearance5
        Appearance6.Image = Global.QuadeRex.My.Resources.Resources.picArchiveZusEdit16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool4.SharedPropsInternal.Caption = "Bearbeiten"
        Appearance21.Image = Global.QuadeRex.My.Resources.Resources.picArchiveZusDelete32
        ButtonTool1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance21
        Appearance22.Image = Global.QuadeRex.My.Resources.Resources.picArchiveZusDelete16
        ButtonTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance22
        ButtonTool1.SharedPropsInternal.Caption = "Löschen"
        Appearance3.Image = Global.QuadeRex.My.Resources.Resources.picArchiveZusNew32
        ButtonTool2.SharedPropsInternal.AppearancesLarge.Appearance = Appearance3
        Appearance18.Image = Global.QuadeRex.My.Resources.Resources.picArchiveZusNew16
        ButtonTool2.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        ButtonTool2.SharedPropsInternal.Caption = "Erstellen"
        ButtonTool15.SharedPropsInternal.Caption = "Kopieren"
        Me.MainUltraToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool11, ButtonTool12, ButtonTool13, ButtonTool4, ButtonTool1, ButtonTool2, ButtonTool15})
        '
        '_frmHaupt_Toolbars_Dock_Area_Bottom
        '
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 694)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Name = "_frmHaupt_Toolbars_Dock_Area_Bottom"
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(974, 8)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_frmHaupt_Toolbars_Dock_Area_Left
        '
        Me._frmHaupt_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmHaupt_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Left.Name = "_frmHaupt_Toolbars_Dock_Area_Left"
        Me._frmHaupt_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(8, 535)
        Me._frmHaupt_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_frmHaupt_Toolbars_Dock_Area_Right
        '
        Me._frmHaupt_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmHaupt_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(966, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Right.Name = "_frmHaupt_Toolbars_Dock_Area_Right"
        Me._frmHaupt_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(8, 535)
        Me._frmHaupt_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        'frmPruefbuchZListe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(974, 702)
        Me.Controls.Add(Me.dgPruefbuchZ)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Top)
        Me.Name = "frmPruefbuchZListe"
        Me.Text = "Prüfbuch Zusatz Liste"
        CType(Me.dgPruefbuchZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
