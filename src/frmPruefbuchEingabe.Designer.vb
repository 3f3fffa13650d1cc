<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPruefbuchEingabe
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
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim OptionSet1 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("Align")
        Dim RibbonTab1 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("PruefbuchAnzeigen")
        Dim RibbonGroup1 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Pruefbuch")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchEingabeMnuDrucken")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchEingabeMnuBeenden")
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MenuBar")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Standard")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchEingabeMnuDrucken")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmPruefbuchEingabeMnuBeenden")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.tabDetaildaten = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.butFilter = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.lblDatensaetze = New Infragistics.Win.Misc.UltraLabel()
        Me.butAnzeigenPruefbuchDaten = New Infragistics.Win.Misc.UltraButton()
        Me.dgPruefbuchDaten = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.lblGueltigAbText = New System.Windows.Forms.Label()
        Me.lblGueltigBisText = New System.Windows.Forms.Label()
        Me.lblGueltigAb = New System.Windows.Forms.Label()
        Me.lblGueltigBis = New System.Windows.Forms.Label()
        Me.tabGesamt = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.txtBezeichnung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblBezeichnung = New Infragistics.Win.Misc.UltraLabel()
        Me.frmPruefbuchEingabe_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._frmHaupt_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.MainUltraToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmHaupt_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmHaupt_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.timStart = New System.Windows.Forms.Timer(Me.components)
        Me.tabDetaildaten.SuspendLayout()
        CType(Me.butFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPruefbuchDaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabGesamt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGesamt.SuspendLayout()
        CType(Me.txtBezeichnung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmPruefbuchEingabe_Fill_Panel.ClientArea.SuspendLayout()
        Me.frmPruefbuchEingabe_Fill_Panel.SuspendLayout()
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.tabDetaildaten.Controls.Add(Me.butFilter)
        Me.tabDetaildaten.Controls.Add(Me.lblDatensaetze)
        Me.tabDetaildaten.Controls.Add(Me.butAnzeigenPruefbuchDaten)
        Me.tabDetaildaten.Controls.Add(Me.dgPruefbuchDaten)
        Me.tabDetaildaten.Location = New System.Drawing.Point(1, 22)
        Me.tabDetaildaten.Name = "tabDetaildaten"
        Me.tabDetaildaten.Size = New System.Drawing.Size(959, 491)
        Me.butFilter.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Appearance1.Image = My.Resources.picFilter_Dis24
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.butFilter.Appearance = Appearance1
        Me.butFilter.BackColor = System.Drawing.Color.Transparent
        Me.butFilter.BackColorInternal = System.Drawing.Color.Transparent
        Appearance2.Image = My.Resources.picFilter24
        Me.butFilter.CheckedAppearance = Appearance2
        Me.butFilter.Location = New System.Drawing.Point(924, 5)
        Me.butFilter.Name = "butFilter"
        Me.butFilter.Size = New System.Drawing.Size(30, 30)
        Me.butFilter.Style = Infragistics.Win.EditCheckStyle.Button
        Me.butFilter.TabIndex = 407
        Me.ToolTip1.SetToolTip(Me.butFilter, "Filter")
        Appearance3.TextHAlignAsString = "Left"
        Me.lblDatensaetze.Appearance = Appearance3
        Me.lblDatensaetze.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDatensaetze.Location = New System.Drawing.Point(48, 14)
        Me.lblDatensaetze.Name = "lblDatensaetze"
        Me.lblDatensaetze.Size = New System.Drawing.Size(344, 14)
        Me.lblDatensaetze.TabIndex = 402
        Me.lblDatensaetze.Text = "Datensätze:"
        Appearance4.Image = My.Resources.picFolderOpen24
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance4.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.butAnzeigenPruefbuchDaten.Appearance = Appearance4
        Me.butAnzeigenPruefbuchDaten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.butAnzeigenPruefbuchDaten.ImageSize = New System.Drawing.Size(24, 24)
        Me.butAnzeigenPruefbuchDaten.Location = New System.Drawing.Point(6, 39)
        Me.butAnzeigenPruefbuchDaten.Name = "butAnzeigenPruefbuchDaten"
        Me.butAnzeigenPruefbuchDaten.Size = New System.Drawing.Size(34, 34)
        Me.butAnzeigenPruefbuchDaten.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.butAnzeigenPruefbuchDaten, "Anzeigen")
        Me.dgPruefbuchDaten.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Appearance5.BackColor = System.Drawing.Color.FromArgb(250, 250, 255)
        Me.dgPruefbuchDaten.DisplayLayout.Appearance = Appearance5
        Me.dgPruefbuchDaten.DisplayLayout.InterBandSpacing = 10
        Appearance6.BackColor = System.Drawing.Color.Transparent
        Me.dgPruefbuchDaten.DisplayLayout.Override.CardAreaAppearance = Appearance6
        Me.dgPruefbuchDaten.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        Appearance7.BackColor = System.Drawing.Color.FromArgb(247, 247, 249)
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(168, 167, 191)
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.ForeColor = System.Drawing.Color.Black
        Appearance7.TextHAlignAsString = "Left"
        Appearance7.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.dgPruefbuchDaten.DisplayLayout.Override.HeaderAppearance = Appearance7
        Me.dgPruefbuchDaten.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance8.BorderColor = System.Drawing.Color.FromArgb(168, 167, 191)
        Me.dgPruefbuchDaten.DisplayLayout.Override.RowAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.Color.FromArgb(247, 247, 249)
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(168, 167, 191)
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.dgPruefbuchDaten.DisplayLayout.Override.RowSelectorAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.FromArgb(168, 167, 191)
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(247, 247, 249)
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance10.ForeColor = System.Drawing.Color.Black
        Me.dgPruefbuchDaten.DisplayLayout.Override.SelectedRowAppearance = Appearance10
        Me.dgPruefbuchDaten.DisplayLayout.RowConnectorColor = System.Drawing.Color.FromArgb(168, 167, 191)
        Me.dgPruefbuchDaten.DisplayLayout.RowConnectorStyle = Infragistics.Win.UltraWinGrid.RowConnectorStyle.Solid
        Me.dgPruefbuchDaten.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgPruefbuchDaten.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgPruefbuchDaten.DisplayLayout.UseFixedHeaders = True
        Me.dgPruefbuchDaten.Location = New System.Drawing.Point(46, 39)
        Me.dgPruefbuchDaten.Name = "dgPruefbuchDaten"
        Me.dgPruefbuchDaten.Size = New System.Drawing.Size(908, 449)
        Me.dgPruefbuchDaten.TabIndex = 4
        Me.lblGueltigAbText.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.lblGueltigAbText.BackColor = System.Drawing.Color.Transparent
        Me.lblGueltigAbText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGueltigAbText.Location = New System.Drawing.Point(4, 576)
        Me.lblGueltigAbText.Name = "lblGueltigAbText"
        Me.lblGueltigAbText.Size = New System.Drawing.Size(80, 16)
        Me.lblGueltigAbText.TabIndex = 60
        Me.lblGueltigAbText.Text = "Gültig ab:"
        Me.lblGueltigAbText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGueltigBisText.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.lblGueltigBisText.BackColor = System.Drawing.Color.Transparent
        Me.lblGueltigBisText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGueltigBisText.Location = New System.Drawing.Point(4, 600)
        Me.lblGueltigBisText.Name = "lblGueltigBisText"
        Me.lblGueltigBisText.Size = New System.Drawing.Size(80, 16)
        Me.lblGueltigBisText.TabIndex = 61
        Me.lblGueltigBisText.Text = "Gültig bis:"
        Me.lblGueltigBisText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGueltigAb.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.lblGueltigAb.BackColor = System.Drawing.Color.Transparent
        Me.lblGueltigAb.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGueltigAb.Location = New System.Drawing.Point(92, 576)
        Me.lblGueltigAb.Name = "lblGueltigAb"
        Me.lblGueltigAb.Size = New System.Drawing.Size(554, 16)
        Me.lblGueltigAb.TabIndex = 62
        Me.lblGueltigAb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGueltigBis.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.lblGueltigBis.BackColor = System.Drawing.Color.Transparent
        Me.lblGueltigBis.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGueltigBis.Location = New System.Drawing.Point(92, 600)
        Me.lblGueltigBis.Name = "lblGueltigBis"
        Me.lblGueltigBis.Size = New System.Drawing.Size(554, 16)
        Me.lblGueltigBis.TabIndex = 63
        Me.lblGueltigBis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tabGesamt.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.tabGesamt.Controls.Add(Me.tabDetaildaten)
        Me.tabGesamt.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabGesamt.Location = New System.Drawing.Point(7, 59)
        Me.tabGesamt.Name = "tabGesamt"
        Me.tabGesamt.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabGesamt.Size = New System.Drawing.Size(961, 514)
        Me.tabGesamt.TabIndex = 3
        UltraTab1.Key = "Detaildaten"
        UltraTab1.TabPage = Me.tabDetaildaten
        UltraTab1.Tag = "Detaildaten"
        UltraTab1.Text = "Detaildaten"
        UltraTab1.ToolTipText = "Detaildaten"
        Me.tabGesamt.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1})
        Me.tabGesamt.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(959, 491)
        Me.txtBezeichnung.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtBezeichnung.AutoSize = False
        Me.txtBezeichnung.Location = New System.Drawing.Point(95, 5)
        Me.txtBezeichnung.MaxLength = 160
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.ReadOnly = True
        Me.txtBezeichnung.Size = New System.Drawing.Size(872, 21)
        Me.txtBezeichnung.TabIndex = 1
        Appearance11.TextHAlignAsString = "Left"
        Me.lblBezeichnung.Appearance = Appearance11
        Me.lblBezeichnung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblBezeichnung.Location = New System.Drawing.Point(7, 9)
        Me.lblBezeichnung.Name = "lblBezeichnung"
        Me.lblBezeichnung.Size = New System.Drawing.Size(82, 14)
        Me.lblBezeichnung.TabIndex = 401
        Me.lblBezeichnung.Text = "Bezeichnung:"
        Me.frmPruefbuchEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtBezeichnung)
        Me.frmPruefbuchEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblBezeichnung)
        Me.frmPruefbuchEingabe_Fill_Panel.ClientArea.Controls.Add(Me.tabGesamt)
        Me.frmPruefbuchEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGueltigBisText)
        Me.frmPruefbuchEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGueltigAbText)
        Me.frmPruefbuchEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGueltigBis)
        Me.frmPruefbuchEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGueltigAb)
        Me.frmPruefbuchEingabe_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmPruefbuchEingabe_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmPruefbuchEingabe_Fill_Panel.Location = New System.Drawing.Point(8, 159)
        Me.frmPruefbuchEingabe_Fill_Panel.Name = "frmPruefbuchEingabe_Fill_Panel"
        Me.frmPruefbuchEingabe_Fill_Panel.Size = New System.Drawing.Size(977, 629)
        Me.frmPruefbuchEingabe_Fill_Panel.TabIndex = 0
        Me._frmHaupt_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me._frmHaupt_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmHaupt_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmHaupt_Toolbars_Dock_Area_Top.Name = "_frmHaupt_Toolbars_Dock_Area_Top"
        Me._frmHaupt_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(993, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Top.ToolbarsManager = Me.MainUltraToolbarsManager
        Me.MainUltraToolbarsManager.DesignerFlags = 1
        Me.MainUltraToolbarsManager.DockWithinContainer = Me
        Me.MainUltraToolbarsManager.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.MainUltraToolbarsManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MainUltraToolbarsManager.LockToolbars = True
        Me.MainUltraToolbarsManager.MiniToolbar.ToolRowCount = 1
        Me.MainUltraToolbarsManager.Office2007UICompatibility = False
        Me.MainUltraToolbarsManager.OptionSets.Add(OptionSet1)
        Me.MainUltraToolbarsManager.Ribbon.FileMenuStyle = Infragistics.Win.UltraWinToolbars.FileMenuStyle.None
        RibbonTab1.Caption = "Prüfbuch Anzeigen"
        RibbonGroup1.Caption = "Prüfbuch"
        RibbonGroup1.MergeOrder = 5
        ButtonTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool1.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool1.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool2.InstanceProps.IsFirstInGroup = True
        ButtonTool2.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool2.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2})
        RibbonTab1.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup1})
        RibbonTab1.MergeOrder = 20
        Me.MainUltraToolbarsManager.Ribbon.NonInheritedRibbonTabs.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonTab() {RibbonTab1})
        Me.MainUltraToolbarsManager.Ribbon.QuickAccessToolbar.Visible = False
        Me.MainUltraToolbarsManager.Ribbon.Visible = True
        Me.MainUltraToolbarsManager.ShowFullMenusDelay = 500
        Me.MainUltraToolbarsManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.FloatingLocation = New System.Drawing.Point(194, 145)
        UltraToolbar1.FloatingSize = New System.Drawing.Size(102, 63)
        UltraToolbar1.Text = "Menu Bar"
        UltraToolbar1.Visible = False
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 0
        UltraToolbar2.Text = "Standard"
        UltraToolbar2.Visible = False
        Me.MainUltraToolbarsManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, UltraToolbar2})
        Appearance14.Image = My.Resources.picResourcesPrint32
        ButtonTool3.SharedPropsInternal.AppearancesLarge.Appearance = Appearance14
        Appearance15.Image = My.Resources.picResourcesPrint
        ButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance15
        ButtonTool3.SharedPropsInternal.Caption = "Drucken"
        Appearance16.Image = My.Resources.picDelete32
        ButtonTool4.SharedPropsInternal.AppearancesLarge.Appearance = Appearance16
        Appearance17.Image = My.Resources.picDelete16
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        ButtonTool4.SharedPropsInternal.Caption = "Schließen"
        Me.MainUltraToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool3, ButtonTool4})
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 788)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Name = "_frmHaupt_Toolbars_Dock_Area_Bottom"
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(993, 8)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.MainUltraToolbarsManager
        Me._frmHaupt_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me._frmHaupt_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmHaupt_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Left.Name = "_frmHaupt_Toolbars_Dock_Area_Left"
        Me._frmHaupt_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(8, 629)
        Me._frmHaupt_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MainUltraToolbarsManager
        Me._frmHaupt_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(191, 219, 255)
        Me._frmHaupt_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmHaupt_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(985, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Right.Name = "_frmHaupt_Toolbars_Dock_Area_Right"
        Me._frmHaupt_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(8, 629)
        Me._frmHaupt_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MainUltraToolbarsManager
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(993, 796)
        Me.Controls.Add(Me.frmPruefbuchEingabe_Fill_Panel)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Top)
        Me.Name = "frmPruefbuchEingabe"
        Me.Text = "Prüfbuch"
        Me.tabDetaildaten.ResumeLayout(False)
        CType(Me.butFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPruefbuchDaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabGesamt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGesamt.ResumeLayout(False)
        CType(Me.txtBezeichnung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmPruefbuchEingabe_Fill_Panel.ClientArea.ResumeLayout(False)
        Me.frmPruefbuchEingabe_Fill_Panel.ResumeLayout(False)
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblGueltigAbText As System.Windows.Forms.Label
    Friend WithEvents lblGueltigBisText As System.Windows.Forms.Label
    Friend WithEvents lblGueltigAb As System.Windows.Forms.Label
    Friend WithEvents lblGueltigBis As System.Windows.Forms.Label
    Friend WithEvents tabGesamt As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents tabDetaildaten As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents dgPruefbuchDaten As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents txtBezeichnung As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblBezeichnung As Infragistics.Win.Misc.UltraLabel
    Private WithEvents butAnzeigenPruefbuchDaten As Infragistics.Win.Misc.UltraButton
    Friend WithEvents frmPruefbuchEingabe_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblDatensaetze As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents butFilter As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents MainUltraToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents timStart As System.Windows.Forms.Timer
End Class
