<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHaupt
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageListTreeView1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHaupt))
        Dim OptionSet1 As Infragistics.Win.UltraWinToolbars.OptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("Align")
        Dim RibbonTab1 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Start")
        Dim RibbonGroup1 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("StartStart")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuPruefbuchProjekte")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuPruefbuchPruefbuecher")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuPruefbuchPruefbuecherZ")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuProtokolleListe")
        Dim RibbonTab2 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Lizenz")
        Dim RibbonGroup2 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("LizenzLizenz")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenLizenz")
        Dim RibbonGroup3 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("LizenzKonfiguration")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenProxy")
        Dim RibbonGroup4 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("LizenzTools")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpOnlineVerbindungtesten")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpDBPfadBerechtigungenTesten")
        Dim RibbonTab3 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Update")
        Dim RibbonGroup5 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("UpdateDaten")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenUpdateOnline")
        Dim RibbonGroup6 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("UpdateSoftware")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuSoftwareUpdateOnline")
        Dim RibbonTab4 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("RENBEDOR")
        Dim RibbonGroup7 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("FSVFSV")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeProblemmeldung senden")
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeAngebotAbokunden")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORNewsletter")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORShop")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORVeranstaltungen")
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORPublikationen")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDOREisenbahnwesen")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDORStrassenwesen")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDORWoerterbuch")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDORLeistungsbeschreibungen")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDORAuthentischeInterpretationen")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDOROrganisation")
        Dim RibbonTab5 As Infragistics.Win.UltraWinToolbars.RibbonTab = New Infragistics.Win.UltraWinToolbars.RibbonTab("Info")
        Dim RibbonGroup8 As Infragistics.Win.UltraWinToolbars.RibbonGroup = New Infragistics.Win.UltraWinToolbars.RibbonGroup("InfoInfo")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORHomepage")
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeCopyright")
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORKontakt")
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeHilfe")
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpInfo")
        Dim ButtonTool69 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpGlossar")
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MenuBar")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuRENBEDOR")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuDaten")
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuHelp")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Standard")
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuRENBEDOR")
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORHomepage")
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORKontakt")
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuHelp")
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeHilfe")
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeCopyright")
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpInfo")
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpInfo")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORHomepage")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORShop")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORVeranstaltungen")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORKontakt")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeCopyright")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeHilfe")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("mnuDaten")
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenUpdateOnline")
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenupdateCD")
        Dim ButtonTool42 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenLizenzhinzu")
        Dim ButtonTool43 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenProxy")
        Dim ButtonTool44 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenUpdateOnline")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool45 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenupdateCD")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool46 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenLizenzhinzu")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool47 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenProxy")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool48 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenLizenz")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool49 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuDatenLizenzenLoeschen")
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool50 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpOnlineVerbindungtesten")
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool51 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpDBPfadBerechtigungenTesten")
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool52 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuPruefbuchProjekte")
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool53 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuPruefbuchPruefbuecher")
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool54 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuSoftwareUpdateOnline")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool55 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHelpGlossar")
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool56 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuPruefbuchPruefbuecherZ")
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool57 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeAngebotAbokunden")
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool58 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORNewsletter")
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool59 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDORPublikationen")
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool60 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDOREisenbahnwesen")
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool61 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDORStrassenwesen")
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool62 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDORWoerterbuch")
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool63 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDORLeistungsbeschreibungen")
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool64 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("butRENBEDORAuthentischeInterpretationen")
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool65 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuRENBEDOROrganisation")
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool66 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuHilfeProblemmeldung senden")
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool67 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuProtokolleListe")
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool68 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("mnuProtokolleAktualisieren")
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ImageListTreeView1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._frmHaupt_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.MainUltraToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmHaupt_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmHaupt_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmHaupt_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraTabbedMdiManager1 = New Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager(Me.components)
        Me.timStart = New System.Windows.Forms.Timer(Me.components)
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageListTreeView1
        '
        Me.ImageListTreeView1.ImageStream = CType(resources.GetObject("ImageListTreeView1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTreeView1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTreeView1.Images.SetKeyName(0, "")
        Me.ImageListTreeView1.Images.SetKeyName(1, "")
        Me.ImageListTreeView1.Images.SetKeyName(2, "")
        Me.ImageListTreeView1.Images.SetKeyName(3, "")
        Me.ImageListTreeView1.Images.SetKeyName(4, "")
        Me.ImageListTreeView1.Images.SetKeyName(5, "")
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
        Me._frmHaupt_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(8, 473)
        Me._frmHaupt_Toolbars_Dock_Area_Left.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        'MainUltraToolbarsManager
        '
        Me.MainUltraToolbarsManager.DesignerFlags = 1
        Me.MainUltraToolbarsManager.DockWithinContainer = Me
        Me.MainUltraToolbarsManager.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.MainUltraToolbarsManager.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MainUltraToolbarsManager.LockToolbars = True
        Me.MainUltraToolbarsManager.Office2007UICompatibility = False
        Me.MainUltraToolbarsManager.OptionSets.Add(OptionSet1)
        Me.MainUltraToolbarsManager.Ribbon.FileMenuStyle = Infragistics.Win.UltraWinToolbars.FileMenuStyle.None
        RibbonTab1.Caption = "Start"
        RibbonGroup1.Caption = "Start"
        RibbonGroup1.MergeOrder = 100
        ButtonTool1.InstanceProps.IsFirstInGroup = True
        ButtonTool1.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool1.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool2.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool2.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool3.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool3.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool4.InstanceProps.IsFirstInGroup = True
        ButtonTool4.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool4.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4})
        RibbonTab1.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup1})
        RibbonTab1.MergeOrder = 10
        RibbonTab2.Caption = "Lizenz"
        RibbonGroup2.Caption = "Lizenz"
        ButtonTool5.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool5.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool5})
        RibbonGroup3.Caption = "Konfiguration"
        ButtonTool6.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool6.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool6})
        RibbonGroup4.Caption = "Tools"
        ButtonTool7.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool8.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool7, ButtonTool8})
        RibbonTab2.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup2, RibbonGroup3, RibbonGroup4})
        RibbonTab2.MergeOrder = 110
        RibbonTab3.Caption = "Update"
        RibbonGroup5.Caption = "Daten"
        ButtonTool9.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool9.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool9})
        RibbonGroup6.Caption = "Software"
        ButtonTool10.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool10.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool10})
        RibbonTab3.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup5, RibbonGroup6})
        RibbonTab3.MergeOrder = 120
        RibbonTab4.Caption = "RENBEDOR"
        RibbonGroup7.Caption = "RENBEDOR"
        ButtonTool11.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool11.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool12.InstanceProps.IsFirstInGroup = True
        ButtonTool12.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool12.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool16.InstanceProps.IsFirstInGroup = True
        ButtonTool16.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool16.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool17.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool17.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool18.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool18.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool22.InstanceProps.IsFirstInGroup = True
        ButtonTool22.InstanceProps.MinimumSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        ButtonTool22.InstanceProps.PreferredSizeOnRibbon = Infragistics.Win.UltraWinToolbars.RibbonToolSize.Large
        RibbonGroup7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool11, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool15, ButtonTool16, ButtonTool17, ButtonTool18, ButtonTool19, ButtonTool20, ButtonTool21, ButtonTool22})
        RibbonTab4.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup7})
        RibbonTab4.MergeOrder = 130
        RibbonTab5.Caption = "Info"
        RibbonGroup8.Caption = "Info"
        ButtonTool26.InstanceProps.IsFirstInGroup = True
        RibbonGroup8.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool23, ButtonTool24, ButtonTool25, ButtonTool26, ButtonTool27, ButtonTool69})
        RibbonTab5.Groups.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonGroup() {RibbonGroup8})
        RibbonTab5.MergeOrder = 140
        Me.MainUltraToolbarsManager.Ribbon.NonInheritedRibbonTabs.AddRange(New Infragistics.Win.UltraWinToolbars.RibbonTab() {RibbonTab1, RibbonTab2, RibbonTab3, RibbonTab4, RibbonTab5})
        Me.MainUltraToolbarsManager.Ribbon.QuickAccessToolbar.Visible = False
        Appearance1.ImageBackground = CType(resources.GetObject("Appearance1.ImageBackground"), System.Drawing.Image)
        Appearance1.ImageBackgroundStyle = Infragistics.Win.ImageBackgroundStyle.Tiled
        Me.MainUltraToolbarsManager.Ribbon.RibbonAreaAppearance = Appearance1
        Me.MainUltraToolbarsManager.Ribbon.Visible = True
        Me.MainUltraToolbarsManager.ShowFullMenusDelay = 500
        Me.MainUltraToolbarsManager.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.FloatingLocation = New System.Drawing.Point(194, 145)
        UltraToolbar1.FloatingSize = New System.Drawing.Size(102, 63)
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, PopupMenuTool2, PopupMenuTool3})
        UltraToolbar1.Text = "Menu Bar"
        UltraToolbar1.Visible = False
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 0
        UltraToolbar2.Text = "Standard"
        UltraToolbar2.Visible = False
        Me.MainUltraToolbarsManager.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, UltraToolbar2})
        PopupMenuTool4.SharedPropsInternal.Caption = "F&SV"
        PopupMenuTool4.SharedPropsInternal.MergeOrder = 102
        PopupMenuTool4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool28, ButtonTool29})
        PopupMenuTool5.SharedPropsInternal.Caption = "?"
        PopupMenuTool5.SharedPropsInternal.MergeOrder = 104
        PopupMenuTool5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool30, ButtonTool31, ButtonTool32})
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        ButtonTool33.SharedPropsInternal.AppearancesLarge.Appearance = Appearance2
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        ButtonTool33.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool33.SharedPropsInternal.Caption = "Info"
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        ButtonTool34.SharedPropsInternal.AppearancesLarge.Appearance = Appearance4
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        ButtonTool34.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool34.SharedPropsInternal.Caption = "Homepage"
        Appearance6.Image = My.Resources.picShoppingCart32
        ButtonTool35.SharedPropsInternal.AppearancesLarge.Appearance = Appearance6
        Appearance7.Image = My.Resources.picShoppingCart16
        ButtonTool35.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool35.SharedPropsInternal.Caption = "Shop"
        Appearance8.Image = My.Resources.picEmployees32
        ButtonTool36.SharedPropsInternal.AppearancesLarge.Appearance = Appearance8
        Appearance9.Image = My.Resources.picEmployees16
        ButtonTool36.SharedPropsInternal.AppearancesSmall.Appearance = Appearance9
        ButtonTool36.SharedPropsInternal.Caption = "Veranstaltungen"
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        ButtonTool37.SharedPropsInternal.AppearancesLarge.Appearance = Appearance10
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        ButtonTool37.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        ButtonTool37.SharedPropsInternal.Caption = "Kontakt"
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        ButtonTool38.SharedPropsInternal.AppearancesLarge.Appearance = Appearance12
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        ButtonTool38.SharedPropsInternal.AppearancesSmall.Appearance = Appearance13
        ButtonTool38.SharedPropsInternal.Caption = "AGB's"
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        ButtonTool39.SharedPropsInternal.AppearancesLarge.Appearance = Appearance14
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        ButtonTool39.SharedPropsInternal.AppearancesSmall.Appearance = Appearance15
        ButtonTool39.SharedPropsInternal.Caption = "Hilfe"
        PopupMenuTool6.SharedPropsInternal.Caption = "Daten"
        PopupMenuTool6.SharedPropsInternal.MergeOrder = 103
        PopupMenuTool6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool40, ButtonTool41, ButtonTool42, ButtonTool43})
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        ButtonTool44.SharedPropsInternal.AppearancesLarge.Appearance = Appearance16
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        ButtonTool44.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        ButtonTool44.SharedPropsInternal.Caption = "Prüfbuch Update"
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        ButtonTool45.SharedPropsInternal.AppearancesLarge.Appearance = Appearance18
        ButtonTool45.SharedPropsInternal.Caption = "Datenträger"
        ButtonTool45.SharedPropsInternal.Visible = False
        Appearance19.Image = CType(resources.GetObject("Appearance19.Image"), Object)
        ButtonTool46.SharedPropsInternal.AppearancesLarge.Appearance = Appearance19
        Appearance20.Image = CType(resources.GetObject("Appearance20.Image"), Object)
        ButtonTool46.SharedPropsInternal.AppearancesSmall.Appearance = Appearance20
        ButtonTool46.SharedPropsInternal.Caption = "Verwalten"
        Appearance21.Image = CType(resources.GetObject("Appearance21.Image"), Object)
        ButtonTool47.SharedPropsInternal.AppearancesLarge.Appearance = Appearance21
        Appearance22.Image = CType(resources.GetObject("Appearance22.Image"), Object)
        ButtonTool47.SharedPropsInternal.AppearancesSmall.Appearance = Appearance22
        ButtonTool47.SharedPropsInternal.Caption = "Proxy"
        Appearance23.Image = CType(resources.GetObject("Appearance23.Image"), Object)
        ButtonTool48.SharedPropsInternal.AppearancesLarge.Appearance = Appearance23
        Appearance24.Image = CType(resources.GetObject("Appearance24.Image"), Object)
        ButtonTool48.SharedPropsInternal.AppearancesSmall.Appearance = Appearance24
        ButtonTool48.SharedPropsInternal.Caption = "Lizenz"
        Appearance25.Image = CType(resources.GetObject("Appearance25.Image"), Object)
        ButtonTool49.SharedPropsInternal.AppearancesLarge.Appearance = Appearance25
        Appearance26.Image = CType(resources.GetObject("Appearance26.Image"), Object)
        ButtonTool49.SharedPropsInternal.AppearancesSmall.Appearance = Appearance26
        ButtonTool49.SharedPropsInternal.Caption = "Deaktivieren"
        Appearance27.Image = CType(resources.GetObject("Appearance27.Image"), Object)
        ButtonTool50.SharedPropsInternal.AppearancesLarge.Appearance = Appearance27
        Appearance28.Image = CType(resources.GetObject("Appearance28.Image"), Object)
        ButtonTool50.SharedPropsInternal.AppearancesSmall.Appearance = Appearance28
        ButtonTool50.SharedPropsInternal.Caption = "Online-Verbindung testen"
        Appearance29.Image = CType(resources.GetObject("Appearance29.Image"), Object)
        ButtonTool51.SharedPropsInternal.AppearancesLarge.Appearance = Appearance29
        Appearance30.Image = CType(resources.GetObject("Appearance30.Image"), Object)
        ButtonTool51.SharedPropsInternal.AppearancesSmall.Appearance = Appearance30
        ButtonTool51.SharedPropsInternal.Caption = "Datenpfad testen"
        Appearance31.Image = CType(resources.GetObject("Appearance31.Image"), Object)
        ButtonTool52.SharedPropsInternal.AppearancesLarge.Appearance = Appearance31
        Appearance32.Image = CType(resources.GetObject("Appearance32.Image"), Object)
        ButtonTool52.SharedPropsInternal.AppearancesSmall.Appearance = Appearance32
        ButtonTool52.SharedPropsInternal.Caption = "Projekteliste"
        Appearance33.Image = CType(resources.GetObject("Appearance33.Image"), Object)
        ButtonTool53.SharedPropsInternal.AppearancesLarge.Appearance = Appearance33
        Appearance34.Image = CType(resources.GetObject("Appearance34.Image"), Object)
        ButtonTool53.SharedPropsInternal.AppearancesSmall.Appearance = Appearance34
        ButtonTool53.SharedPropsInternal.Caption = "Prüfbücher Standard"
        Appearance35.Image = CType(resources.GetObject("Appearance35.Image"), Object)
        ButtonTool54.SharedPropsInternal.AppearancesLarge.Appearance = Appearance35
        Appearance36.Image = CType(resources.GetObject("Appearance36.Image"), Object)
        ButtonTool54.SharedPropsInternal.AppearancesSmall.Appearance = Appearance36
        ButtonTool54.SharedPropsInternal.Caption = "Versions Update"
        Appearance37.Image = My.Resources.picGlossar32
        ButtonTool55.SharedPropsInternal.AppearancesLarge.Appearance = Appearance37
        Appearance38.Image = My.Resources.picGlossar16
        ButtonTool55.SharedPropsInternal.AppearancesSmall.Appearance = Appearance38
        ButtonTool55.SharedPropsInternal.Caption = "Glossar"
        Appearance39.Image = My.Resources.picArchiveZ32
        ButtonTool56.SharedPropsInternal.AppearancesLarge.Appearance = Appearance39
        Appearance40.Image = My.Resources.picArchiveZ16
        ButtonTool56.SharedPropsInternal.AppearancesSmall.Appearance = Appearance40
        ButtonTool56.SharedPropsInternal.Caption = "Prüfbücher Zusatz"
        Appearance41.Image = My.Resources.picTools32
        ButtonTool57.SharedPropsInternal.AppearancesLarge.Appearance = Appearance41
        Appearance42.Image = My.Resources.picTools16
        ButtonTool57.SharedPropsInternal.AppearancesSmall.Appearance = Appearance42
        ButtonTool57.SharedPropsInternal.Caption = "Servicebereich Abo"
        Appearance43.Image = My.Resources.picNews32
        ButtonTool58.SharedPropsInternal.AppearancesLarge.Appearance = Appearance43
        Appearance44.Image = My.Resources.picNews16
        ButtonTool58.SharedPropsInternal.AppearancesSmall.Appearance = Appearance44
        ButtonTool58.SharedPropsInternal.Caption = "Newsletter"
        Appearance45.Image = My.Resources.picBook32
        ButtonTool59.SharedPropsInternal.AppearancesLarge.Appearance = Appearance45
        Appearance46.Image = My.Resources.picBook16
        ButtonTool59.SharedPropsInternal.AppearancesSmall.Appearance = Appearance46
        ButtonTool59.SharedPropsInternal.Caption = "Publikationen"
        Appearance47.Image = My.Resources.picEisenbahn32
        ButtonTool60.SharedPropsInternal.AppearancesLarge.Appearance = Appearance47
        Appearance48.Image = My.Resources.picEisenbahn16
        ButtonTool60.SharedPropsInternal.AppearancesSmall.Appearance = Appearance48
        ButtonTool60.SharedPropsInternal.Caption = "RVE (Eisenbahnwesen)"
        Appearance49.Image = My.Resources.picRoad32
        ButtonTool61.SharedPropsInternal.AppearancesLarge.Appearance = Appearance49
        Appearance50.Image = My.Resources.picRoad16
        ButtonTool61.SharedPropsInternal.AppearancesSmall.Appearance = Appearance50
        ButtonTool61.SharedPropsInternal.Caption = "RVS (Straßenwesen)"
        Appearance51.Image = My.Resources.picBookOpen32
        ButtonTool62.SharedPropsInternal.AppearancesLarge.Appearance = Appearance51
        Appearance52.Image = My.Resources.picBookOpen16
        ButtonTool62.SharedPropsInternal.AppearancesSmall.Appearance = Appearance52
        ButtonTool62.SharedPropsInternal.Caption = "Wörterbuch Verkehrswesen"
        Appearance53.Image = My.Resources.picArchive32
        ButtonTool63.SharedPropsInternal.AppearancesLarge.Appearance = Appearance53
        Appearance54.Image = My.Resources.picArchive16
        ButtonTool63.SharedPropsInternal.AppearancesSmall.Appearance = Appearance54
        ButtonTool63.SharedPropsInternal.Caption = "Leistungsbeschreibungen"
        Appearance55.Image = My.Resources.picDocument32
        ButtonTool64.SharedPropsInternal.AppearancesLarge.Appearance = Appearance55
        Appearance56.Image = My.Resources.picDocument16
        ButtonTool64.SharedPropsInternal.AppearancesSmall.Appearance = Appearance56
        ButtonTool64.SharedPropsInternal.Caption = "Authentische Interpretationen"
        Appearance57.Image = My.Resources.picOrganisation32
        ButtonTool65.SharedPropsInternal.AppearancesLarge.Appearance = Appearance57
        Appearance58.Image = My.Resources.picOrganisation16
        ButtonTool65.SharedPropsInternal.AppearancesSmall.Appearance = Appearance58
        ButtonTool65.SharedPropsInternal.Caption = "Organisation"
        Appearance59.Image = My.Resources.butAlarm
        ButtonTool66.SharedPropsInternal.AppearancesLarge.Appearance = Appearance59
        Appearance60.Image = My.Resources.butAlarm
        ButtonTool66.SharedPropsInternal.AppearancesSmall.Appearance = Appearance60
        ButtonTool66.SharedPropsInternal.Caption = "Problemmeldung senden"
        Appearance61.Image = My.Resources.picArchiveDuo32
        ButtonTool67.SharedPropsInternal.AppearancesLarge.Appearance = Appearance61
        Appearance62.Image = My.Resources.picArchiveDuo16
        ButtonTool67.SharedPropsInternal.AppearancesSmall.Appearance = Appearance62
        ButtonTool67.SharedPropsInternal.Caption = "Protokolle"
        Appearance63.Image = My.Resources.picArchiveUpdate32
        ButtonTool68.SharedPropsInternal.AppearancesLarge.Appearance = Appearance63
        Appearance64.Image = My.Resources.picArchiveUpdate16
        ButtonTool68.SharedPropsInternal.AppearancesSmall.Appearance = Appearance64
        ButtonTool68.SharedPropsInternal.Caption = "Protokolle aktualisieren"
        Me.MainUltraToolbarsManager.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool4, PopupMenuTool5, ButtonTool33, ButtonTool34, ButtonTool35, ButtonTool36, ButtonTool37, ButtonTool38, ButtonTool39, PopupMenuTool6, ButtonTool44, ButtonTool45, ButtonTool46, ButtonTool47, ButtonTool48, ButtonTool49, ButtonTool50, ButtonTool51, ButtonTool52, ButtonTool53, ButtonTool54, ButtonTool55, ButtonTool56, ButtonTool57, ButtonTool58, ButtonTool59, ButtonTool60, ButtonTool61, ButtonTool62, ButtonTool63, ButtonTool64, ButtonTool65, ButtonTool66, ButtonTool67, ButtonTool68})
        '
        '_frmHaupt_Toolbars_Dock_Area_Right
        '
        Me._frmHaupt_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmHaupt_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1245, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Right.Name = "_frmHaupt_Toolbars_Dock_Area_Right"
        Me._frmHaupt_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(8, 473)
        Me._frmHaupt_Toolbars_Dock_Area_Right.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_frmHaupt_Toolbars_Dock_Area_Top
        '
        Me._frmHaupt_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmHaupt_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmHaupt_Toolbars_Dock_Area_Top.Name = "_frmHaupt_Toolbars_Dock_Area_Top"
        Me._frmHaupt_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1253, 159)
        Me._frmHaupt_Toolbars_Dock_Area_Top.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        '_frmHaupt_Toolbars_Dock_Area_Bottom
        '
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 632)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Name = "_frmHaupt_Toolbars_Dock_Area_Bottom"
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1253, 8)
        Me._frmHaupt_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.MainUltraToolbarsManager
        '
        'UltraTabbedMdiManager1
        '
        Appearance65.FontData.BoldAsString = "True"
        Me.UltraTabbedMdiManager1.Appearance = Appearance65
        Me.UltraTabbedMdiManager1.MdiParent = Me
        Me.UltraTabbedMdiManager1.SettingsKey = "frmHaupt.UltraTabbedMdiManager1"
        Me.UltraTabbedMdiManager1.TabGroupSettings.CloseButtonLocation = Infragistics.Win.UltraWinTabs.TabCloseButtonLocation.Tab
        Me.UltraTabbedMdiManager1.TabGroupSettings.MaxTabWidth = 300
        Me.UltraTabbedMdiManager1.TabGroupSettings.MinTabWidth = 150
        Me.UltraTabbedMdiManager1.ViewStyle = Infragistics.Win.UltraWinTabbedMdi.ViewStyle.Office2007
        '
        'frmHaupt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1253, 640)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmHaupt_Toolbars_Dock_Area_Top)
        Me.DoubleBuffered = True
        Me.IsMdiContainer = True
        Me.Name = "frmHaupt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        CType(Me.MainUltraToolbarsManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTabbedMdiManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainUltraToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraTabbedMdiManager1 As Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager
    Friend WithEvents timStart As System.Windows.Forms.Timer

End Class
