Partial Class frmProjekteEingabe
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektSpeichern")
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektPruefbuchTauschen")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektDrucken")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektDruckenA3")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektExcelExport")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuBeenden")
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MenuBar")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Standard")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektAnzeigen")
        Dim Appearance1_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektDrucken")
        Dim Appearance3_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuBeenden")
        Dim Appearance5_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektSpeichern")
        Dim Appearance7_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektPruefbuchTauschen")
        Dim Appearance9_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektDruckenA3")
        Dim Appearance11_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("frmProjektEingabeMnuProjektExcelExport")
        Dim Appearance13_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14_ As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance2_2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3_2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4_2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5_2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6_2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim OptionSetValueList1 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("Align")
        Dim RibbonTab1 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("ProjektEingabe")
        Dim RibbonGroup1 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("Projekt")
        Me.tabStammdaten = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.lblBeschreibung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtBeschreibung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblProjektdaten = New Infragistics.Win.Misc.UltraLabel()
        Me.txtProjektdaten = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tabDetaildaten = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.butFilter = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.lblDatensaetze = New Infragistics.Win.Misc.UltraLabel()
        Me.butEditProjektDaten = New Infragistics.Win.Misc.UltraButton()
        Me.dgProjektDaten = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.txtIDPruefbuch = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txsPruefbuch = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblGeaendert1 = New System.Windows.Forms.Label()
        Me.lblGeaendert2 = New System.Windows.Forms.Label()
        Me.lblAenderung = New System.Windows.Forms.Label()
        Me.lblAenderungVon = New System.Windows.Forms.Label()
        Me.tabGesamt = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.txtProjektkennung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblProjektkennung = New Infragistics.Win.Misc.UltraLabel()
        Me.frmProjekteEingabe_Fill_Panel = New Infragistics.Win.Misc.UltraPanel()
        Me.lblIDPruefbuch = New Infragistics.Win.Misc.UltraLabel()
        Me.cmSIDPruefbuchZ = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblPrüfbuch = New Infragistics.Win.Misc.UltraLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkFilter = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me._frmHaupt_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmHaupt_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmHaupt_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmHaupt_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.timStart = New System.Windows.Forms.Timer(Me.components)
        Me.MainUltraToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.tabStammdaten.SuspendLayout()
        CType(Me.txtBeschreibung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProjektdaten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDetaildaten.SuspendLayout()
        CType(Me.butFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgProjektDaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIDPruefbuch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txsPruefbuch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabGesamt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGesamt.SuspendLayout()
        CType(Me.txtProjektkennung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.SuspendLayout()
        Me.frmProjekteEingabe_Fill_Panel.SuspendLayout()
        CType(Me.cmSIDPruefbuchZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabStammdaten
        '
        Me.tabStammdaten.Controls.Add(Me.lblBeschreibung)
        Me.tabStammdaten.Controls.Add(Me.txtBeschreibung)
        Me.tabStammdaten.Controls.Add(Me.lblProjektdaten)
        Me.tabStammdaten.Controls.Add(Me.txtProjektdaten)
        Me.tabStammdaten.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabStammdaten.Name = "tabStammdaten"
        Me.tabStammdaten.Size = New System.Drawing.Size(959, 537)
        '
        'lblBeschreibung
        '
        Appearance1.TextHAlignAsString = "Left"
        Me.lblBeschreibung.Appearance = Appearance1
        Me.lblBeschreibung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblBeschreibung.Location = New System.Drawing.Point(7, 338)
        Me.lblBeschreibung.Name = "lblBeschreibung"
        Me.lblBeschreibung.Size = New System.Drawing.Size(272, 14)
        Me.lblBeschreibung.TabIndex = 410
        Me.lblBeschreibung.Text = "Beschreibung:"
        Me.lblBeschreibung.UseAppStyling = False
        '
        'txtBeschreibung
        '
        Me.txtBeschreibung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtBeschreibung.Location = New System.Drawing.Point(7, 358)
        Me.txtBeschreibung.MaxLength = 0
        Me.txtBeschreibung.Multiline = True
        Me.txtBeschreibung.Name = "txtBeschreibung"
        Me.txtBeschreibung.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtBeschreibung.Size = New System.Drawing.Size(667, 176)
        Me.txtBeschreibung.TabIndex = 409
        '
        'lblProjektdaten
        '
        Appearance43.TextHAlignAsString = "Left"
        Me.lblProjektdaten.Appearance = Appearance43
        Me.lblProjektdaten.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblProjektdaten.Location = New System.Drawing.Point(7, 3)
        Me.lblProjektdaten.Name = "lblProjektdaten"
        Me.lblProjektdaten.Size = New System.Drawing.Size(272, 14)
        Me.lblProjektdaten.TabIndex = 408
        Me.lblProjektdaten.Text = "Projektdaten:"
        Me.lblProjektdaten.UseAppStyling = False
        '
        'txtProjektdaten
        '
        Me.txtProjektdaten.Location = New System.Drawing.Point(7, 23)
        Me.txtProjektdaten.MaxLength = 0
        Me.txtProjektdaten.Multiline = True
        Me.txtProjektdaten.Name = "txtProjektdaten"
        Me.txtProjektdaten.ReadOnly = True
        Me.txtProjektdaten.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtProjektdaten.Size = New System.Drawing.Size(667, 309)
        Me.txtProjektdaten.TabIndex = 407
        '
        'tabDetaildaten
        '
        Me.tabDetaildaten.Controls.Add(Me.butFilter)
        Me.tabDetaildaten.Controls.Add(Me.lblDatensaetze)
        Me.tabDetaildaten.Controls.Add(Me.butEditProjektDaten)
        Me.tabDetaildaten.Controls.Add(Me.dgProjektDaten)
        Me.tabDetaildaten.Location = New System.Drawing.Point(1, 22)
        Me.tabDetaildaten.Name = "tabDetaildaten"
        Me.tabDetaildaten.Size = New System.Drawing.Size(959, 537)
        '
        'butFilter
        '
        Me.butFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance44.Image = My.Resources.Resources.picFilter_Dis24
        Appearance44.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance44.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.butFilter.Appearance = Appearance44
        Me.butFilter.BackColor = System.Drawing.Color.Transparent
        Me.butFilter.BackColorInternal = System.Drawing.Color.Transparent
        Appearance45.Image = My.Resources.Resources.picFilter24
        Me.butFilter.CheckedAppearance = Appearance45
        Me.butFilter.Location = New System.Drawing.Point(913, 3)
        Me.butFilter.Name = "butFilter"
        Me.butFilter.Size = New System.Drawing.Size(36, 36)
        Me.butFilter.Style = Infragistics.Win.EditCheckStyle.Button
        Me.butFilter.TabIndex = 408
        Me.butFilter.Visible = False
        '
        'lblDatensaetze
        '
        Appearance4.TextHAlignAsString = "Left"
        Me.lblDatensaetze.Appearance = Appearance4
        Me.lblDatensaetze.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblDatensaetze.Location = New System.Drawing.Point(48, 14)
        Me.lblDatensaetze.Name = "lblDatensaetze"
        Me.lblDatensaetze.Size = New System.Drawing.Size(344, 14)
        Me.lblDatensaetze.TabIndex = 402
        Me.lblDatensaetze.Text = "Datensätze:"
        Me.lblDatensaetze.UseAppStyling = False
        '
        'butEditProjektDaten
        '
        Appearance17.Image = My.Resources.Resources.butEdit24
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance17.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.butEditProjektDaten.Appearance = Appearance17
        Me.butEditProjektDaten.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft
        Me.butEditProjektDaten.ImageSize = New System.Drawing.Size(24, 24)
        Me.butEditProjektDaten.Location = New System.Drawing.Point(12, 39)
        Me.butEditProjektDaten.Name = "butEditProjektDaten"
        Me.butEditProjektDaten.Size = New System.Drawing.Size(30, 30)
        Me.butEditProjektDaten.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.butEditProjektDaten, "Öffnen")
        '
        'dgProjektDaten
        '
        Me.dgProjektDaten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgProjektDaten.DisplayLayout.Appearance = Appearance18
        Me.dgProjektDaten.DisplayLayout.InterBandSpacing = 10
        Appearance19.BackColor = System.Drawing.Color.Transparent
        Me.dgProjektDaten.DisplayLayout.Override.CardAreaAppearance = Appearance19
        Me.dgProjektDaten.DisplayLayout.Override.FixedHeaderIndicator = Infragistics.Win.UltraWinGrid.FixedHeaderIndicator.None
        Appearance20.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance20.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.ForeColor = System.Drawing.Color.Black
        Appearance20.TextHAlignAsString = "Left"
        Appearance20.ThemedElementAlpha = Infragistics.Win.Alpha.Transparent
        Me.dgProjektDaten.DisplayLayout.Override.HeaderAppearance = Appearance20
        Me.dgProjektDaten.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Me.dgProjektDaten.DisplayLayout.Override.RowAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.Brown
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.dgProjektDaten.DisplayLayout.Override.RowSelectorAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(191, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(249, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.ForeColor = System.Drawing.Color.Black
        Me.dgProjektDaten.DisplayLayout.Override.SelectedRowAppearance = Appearance7
        Me.dgProjektDaten.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgProjektDaten.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgProjektDaten.DisplayLayout.UseFixedHeaders = True
        Me.dgProjektDaten.DisplayLayout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        Me.dgProjektDaten.Location = New System.Drawing.Point(48, 39)
        Me.dgProjektDaten.Name = "dgProjektDaten"
        Me.dgProjektDaten.Size = New System.Drawing.Size(901, 495)
        Me.dgProjektDaten.TabIndex = 4
        '
        'txtIDPruefbuch
        '
        Me.txtIDPruefbuch.AutoSize = False
        Me.txtIDPruefbuch.Location = New System.Drawing.Point(704, 32)
        Me.txtIDPruefbuch.MaxLength = 160
        Me.txtIDPruefbuch.Name = "txtIDPruefbuch"
        Me.txtIDPruefbuch.Size = New System.Drawing.Size(131, 21)
        Me.txtIDPruefbuch.TabIndex = 414
        Me.txtIDPruefbuch.Visible = False
        '
        'txsPruefbuch
        '
        Me.txsPruefbuch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txsPruefbuch.AutoSize = False
        Me.txsPruefbuch.Location = New System.Drawing.Point(95, 32)
        Me.txsPruefbuch.MaxLength = 160
        Me.txsPruefbuch.Name = "txsPruefbuch"
        Me.txsPruefbuch.ReadOnly = True
        Me.txsPruefbuch.Size = New System.Drawing.Size(872, 21)
        Me.txsPruefbuch.TabIndex = 413
        '
        'lblGeaendert1
        '
        Me.lblGeaendert1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblGeaendert1.BackColor = System.Drawing.Color.Transparent
        Me.lblGeaendert1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeaendert1.Location = New System.Drawing.Point(4, 653)
        Me.lblGeaendert1.Name = "lblGeaendert1"
        Me.lblGeaendert1.Size = New System.Drawing.Size(80, 16)
        Me.lblGeaendert1.TabIndex = 60
        Me.lblGeaendert1.Text = "Geändert am:"
        Me.lblGeaendert1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGeaendert2
        '
        Me.lblGeaendert2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblGeaendert2.BackColor = System.Drawing.Color.Transparent
        Me.lblGeaendert2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeaendert2.Location = New System.Drawing.Point(4, 677)
        Me.lblGeaendert2.Name = "lblGeaendert2"
        Me.lblGeaendert2.Size = New System.Drawing.Size(80, 16)
        Me.lblGeaendert2.TabIndex = 61
        Me.lblGeaendert2.Text = "Geändert von:"
        Me.lblGeaendert2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAenderung
        '
        Me.lblAenderung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAenderung.BackColor = System.Drawing.Color.Transparent
        Me.lblAenderung.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAenderung.Location = New System.Drawing.Point(92, 653)
        Me.lblAenderung.Name = "lblAenderung"
        Me.lblAenderung.Size = New System.Drawing.Size(554, 16)
        Me.lblAenderung.TabIndex = 62
        Me.lblAenderung.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAenderungVon
        '
        Me.lblAenderungVon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAenderungVon.BackColor = System.Drawing.Color.Transparent
        Me.lblAenderungVon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAenderungVon.Location = New System.Drawing.Point(92, 677)
        Me.lblAenderungVon.Name = "lblAenderungVon"
        Me.lblAenderungVon.Size = New System.Drawing.Size(554, 16)
        Me.lblAenderungVon.TabIndex = 63
        Me.lblAenderungVon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabGesamt
        '
        Me.tabGesamt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabGesamt.Controls.Add(Me.tabDetaildaten)
        Me.tabGesamt.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabGesamt.Controls.Add(Me.tabStammdaten)
        Me.tabGesamt.Location = New System.Drawing.Point(7, 86)
        Me.tabGesamt.Name = "tabGesamt"
        Me.tabGesamt.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabGesamt.Size = New System.Drawing.Size(961, 560)
        Me.tabGesamt.TabIndex = 3
        UltraTab1.Key = "Stammdaten"
        UltraTab1.TabPage = Me.tabStammdaten
        UltraTab1.Tag = "Stammdaten"
        UltraTab1.Text = "Stammdaten"
        UltraTab1.ToolTipText = "Stammdaten"
        UltraTab2.Key = "Ergebnis"
        UltraTab2.TabPage = Me.tabDetaildaten
        UltraTab2.Tag = "Ergebnis"
        UltraTab2.Text = "Ergebnis Prüfbuch"
        UltraTab2.ToolTipText = "Ergebnis Prüfbuch"
        Me.tabGesamt.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.tabGesamt.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(959, 537)
        '
        'txtProjektkennung
        '
        Me.txtProjektkennung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProjektkennung.AutoSize = False
        Me.txtProjektkennung.Location = New System.Drawing.Point(95, 5)
        Me.txtProjektkennung.MaxLength = 255
        Me.txtProjektkennung.Name = "txtProjektkennung"
        Me.txtProjektkennung.Size = New System.Drawing.Size(872, 21)
        Me.txtProjektkennung.TabIndex = 1
        '
        'lblProjektkennung
        '
        Appearance2_2.TextHAlignAsString = "Left"
        Me.lblProjektkennung.Appearance = Appearance2_2
        Me.lblProjektkennung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblProjektkennung.Location = New System.Drawing.Point(7, 9)
        Me.lblProjektkennung.Name = "lblProjektkennung"
        Me.lblProjektkennung.Size = New System.Drawing.Size(82, 14)
        Me.lblProjektkennung.TabIndex = 401
        Me.lblProjektkennung.Text = "Bezeichnung:"
        '
        'frmProjekteEingabe_Fill_Panel
        '
        '
        'frmProjekteEingabe_Fill_Panel.ClientArea
        '
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblIDPruefbuch)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.cmSIDPruefbuchZ)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblPrüfbuch)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtIDPruefbuch)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txtProjektkennung)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.txsPruefbuch)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblProjektkennung)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.tabGesamt)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGeaendert2)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblGeaendert1)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblAenderungVon)
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.Controls.Add(Me.lblAenderung)
        Me.frmProjekteEingabe_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmProjekteEingabe_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmProjekteEingabe_Fill_Panel.Location = New System.Drawing.Point(8, 159)
        Me.frmProjekteEingabe_Fill_Panel.Name = "frmProjekteEingabe_Fill_Panel"
        Me.frmProjekteEingabe_Fill_Panel.Size = New System.Drawing.Size(977, 725)
        Me.frmProjekteEingabe_Fill_Panel.TabIndex = 0
        '
        'lblIDPruefbuch
        '
        Appearance3_2.TextHAlignAsString = "Left"
        Me.lblIDPruefbuch.Appearance = Appearance3_2
        Me.lblIDPruefbuch.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblIDPruefbuch.Location = New System.Drawing.Point(7, 36)
        Me.lblIDPruefbuch.Name = "lblIDPruefbuch"
        Me.lblIDPruefbuch.Size = New System.Drawing.Size(82, 14)
        Me.lblIDPruefbuch.TabIndex = 417
        Me.lblIDPruefbuch.Text = "Prüfbuch:"
        '
        'cmSIDPruefbuchZ
        '
        Me.cmSIDPruefbuchZ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmSIDPruefbuchZ.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cmSIDPruefbuchZ.AutoSize = False
        Me.cmSIDPruefbuchZ.AutoSuggestFilterMode = Infragistics.Win.AutoSuggestFilterMode.Contains
        Me.cmSIDPruefbuchZ.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmSIDPruefbuchZ.LimitToList = True
        Me.cmSIDPruefbuchZ.Location = New System.Drawing.Point(95, 59)
        Me.cmSIDPruefbuchZ.Name = "cmSIDPruefbuchZ"
        Me.cmSIDPruefbuchZ.NullText = "keine Auswahl"
        Appearance4_2.FontData.ItalicAsString = "True"
        Appearance4_2.ForeColor = System.Drawing.Color.Silver
        Me.cmSIDPruefbuchZ.NullTextAppearance = Appearance4_2
        Me.cmSIDPruefbuchZ.Size = New System.Drawing.Size(872, 21)
        Me.cmSIDPruefbuchZ.TabIndex = 2
        '
        'lblPrüfbuch
        '
        Appearance5_2.TextHAlignAsString = "Left"
        Me.lblPrüfbuch.Appearance = Appearance5_2
        Me.lblPrüfbuch.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblPrüfbuch.Location = New System.Drawing.Point(7, 64)
        Me.lblPrüfbuch.Name = "lblPrüfbuch"
        Me.lblPrüfbuch.Size = New System.Drawing.Size(82, 14)
        Me.lblPrüfbuch.TabIndex = 416
        Me.lblPrüfbuch.Text = "Zusätze PB:"
        '
        'chkFilter
        '
        Appearance6_2.Image = My.Resources.Resources.ico_Filtering16
        Appearance6_2.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance6_2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.chkFilter.Appearance = Appearance6_2
        Me.chkFilter.BackColor = System.Drawing.Color.Transparent
        Me.chkFilter.BackColorInternal = System.Drawing.Color.Transparent
        Me.chkFilter.Location = New System.Drawing.Point(913, 14)
        Me.chkFilter.Name = "chkFilter"
        Me.chkFilter.Size = New System.Drawing.Size(43, 30)
        Me.chkFilter.Style = Infragistics.Win.EditCheckStyle.Button
        Me.chkFilter.TabIndex = 407
        '
        '_frmHaupt_Toolbars_Dock_Area_Top
        '
        Me._frmHaupt_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmHaupt_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmHaupt_Toolbars_Dock_Area_Top.Name = "_frmHaupt_Toolbars_Dock_Area_Top"
        Me._frmHaupt_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(993, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Top.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_frmHaupt_Toolbars_Dock_Area_Bottom
        '
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 884)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Name = "_frmHaupt_Toolbars_Dock_Area_Bottom"
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(993, 8)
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
        Me._frmHaupt_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(8, 725)
        Me._frmHaupt_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_frmHaupt_Toolbars_Dock_Area_Right
        '
        Me._frmHaupt_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmHaupt_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(985, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Right.Name = "_frmHaupt_Toolbars_Dock_Area_Right"
        Me._frmHaupt_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(8, 725)
        Me._frmHaupt_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MainUltraToolbarsManager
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
        Me.MainUltraToolbarsManager.OptionSets.Add(OptionSetValueList1)
        Me.MainUltraToolbarsManager.Ribbon.FileMenuStyle = Infragistics.Win.UltraWinToolbars.FileMenuStyle.None
        RibbonTab1.Caption = "Projekt Bearbeiten"
        RibbonGroup1.Caption = "Projekt"
        RibbonGroup1.MergeOrder = 5
        ButtonTool26.InstanceProps.IsFirstInGroup = True
        ButtonTool26.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool26.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool31.InstanceProps.IsFirstInGroup = True
        ButtonTool31.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool31.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool14.InstanceProps.IsFirstInGroup = True
        ButtonTool14.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool14.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool2.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool2.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool15.InstanceProps.IsFirstInGroup = True
        ButtonTool15.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool15.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool13.InstanceProps.IsFirstInGroup = True
        ButtonTool13.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool13.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool26, ButtonTool31, ButtonTool14, ButtonTool2, ButtonTool15, ButtonTool13})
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
        Appearance1_.Image = My.Resources.Resources.picArchiveOpen32
        ButtonTool9.SharedPropsInternal.AppearancesLarge.Appearance = Appearance1_
        Appearance2_.Image = My.Resources.Resources.picArchiveOpen16
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2_
        ButtonTool9.SharedPropsInternal.Caption = "Anzeigen"
        Appearance3_.Image = My.Resources.Resources.picResourcesPrint32
        ButtonTool10.SharedPropsInternal.AppearancesLarge.Appearance = Appearance3_
        Appearance4_.Image = My.Resources.Resources.picResourcesPrint
        ButtonTool10.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4_
        ButtonTool10.SharedPropsInternal.Caption = "Drucken"
        Appearance5_.Image = My.Resources.Resources.picDelete32
        ButtonTool11.SharedPropsInternal.AppearancesLarge.Appearance = Appearance5_
        Appearance6_.Image = My.Resources.Resources.picDelete16
        ButtonTool11.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6_
        ButtonTool11.SharedPropsInternal.Caption = "Schließen"
        Appearance7_.Image = My.Resources.Resources.picSave32
        ButtonTool12.SharedPropsInternal.AppearancesLarge.Appearance = Appearance7_
        Appearance8_.Image = My.Resources.Resources.picSave16
        ButtonTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8_
        ButtonTool12.SharedPropsInternal.Caption = "Speichern"
        Appearance9_.Image = My.Resources.Resources.picArchiveChange32
        ButtonTool16.SharedPropsInternal.AppearancesLarge.Appearance = Appearance9_
        Appearance10_.Image = My.Resources.Resources.picArchiveChange16
        ButtonTool16.SharedPropsInternal.AppearancesSmall.Appearance = Appearance10_
        ButtonTool16.SharedPropsInternal.Caption = "Prüfbuch tauschen"
        Appearance11_.Image = My.Resources.Resources.picResourcesPrint32
        ButtonTool19.SharedPropsInternal.AppearancesLarge.Appearance = Appearance11_
        Appearance12_.Image = My.Resources.Resources.picResourcesPrint
        ButtonTool19.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12_
        ButtonTool19.SharedPropsInternal.Caption = "Drucken Tabelle"
        Appearance13_.Image = My.Resources.Resources.picExportToExcel32
        ButtonTool1.SharedPropsInternal.AppearancesLarge.Appearance = Appearance13_
        Appearance14_.Image = My.Resources.Resources.picExportToExcel16
        ButtonTool1.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14_
        ButtonTool1.SharedPropsInternal.Caption = "Excel Export"
        Me.MainUltraToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool9, ButtonTool10, ButtonTool11, ButtonTool12, ButtonTool16, ButtonTool19, ButtonTool1})
        '
        'frmProjekteEingabe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(993, 892)
        Me.Controls.Add(Me.frmProjekteEingabe_Fill_Panel)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Top)
        Me.Name = "frmProjekteEingabe"
        Me.Text = "Projekt Eingabe"
        Me.tabStammdaten.ResumeLayout(False)
        Me.tabStammdaten.PerformLayout()
        CType(Me.txtBeschreibung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProjektdaten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDetaildaten.ResumeLayout(False)
        CType(Me.butFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgProjektDaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIDPruefbuch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txsPruefbuch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabGesamt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGesamt.ResumeLayout(False)
        CType(Me.txtProjektkennung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmProjekteEingabe_Fill_Panel.ClientArea.ResumeLayout(False)
        Me.frmProjekteEingabe_Fill_Panel.ResumeLayout(False)
        CType(Me.cmSIDPruefbuchZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
