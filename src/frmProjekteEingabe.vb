' Declares the controls and per-instance state of a Windows Forms form built on Infragistics grid,
' editor, tab, label and toolbar controls, and provides its construction and disposal. The
' constructor runs InitializeComponent first and then assigns the icon from the project resources.
' Dispose releases the designer's components container before handing off to the base Form. Two
' OleDb connections, four DataSets and a set of flags are kept as fields for the lifetime of each
' form instance.
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class frmProjekteEingabe
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so handler methods in this partial class can attach with Handles
    ''' clauses. butEditProjektDaten and cmSIDPruefbuchZ are Private, so other classes in the
    ''' assembly cannot reach them, unlike the Friend fields.
    ''' </summary>
    Friend WithEvents lblGeaendert1 As System.Windows.Forms.Label
    Friend WithEvents lblGeaendert2 As System.Windows.Forms.Label
    Friend WithEvents lblAenderung As System.Windows.Forms.Label
    Friend WithEvents lblAenderungVon As System.Windows.Forms.Label
    Friend WithEvents tabGesamt As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents tabDetaildaten As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents dgProjektDaten As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents txtProjektkennung As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblProjektkennung As Infragistics.Win.Misc.UltraLabel
    Private WithEvents butEditProjektDaten As Infragistics.Win.Misc.UltraButton
    Friend WithEvents frmProjekteEingabe_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tabStammdaten As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents lblDatensaetze As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkFilter As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lblProjektdaten As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtProjektdaten As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblBeschreibung As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtBeschreibung As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents MainUltraToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmHaupt_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents txsPruefbuch As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtIDPruefbuch As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents butFilter As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Private WithEvents cmSIDPruefbuchZ As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblPrüfbuch As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblIDPruefbuch As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents timStart As System.Windows.Forms.Timer

    ''' <summary>
    ''' Dim at class level makes these fields Private and per instance, so each open form holds its
    ''' own connections and DataSets.
    ''' </summary>
    Dim myConnData As OleDbConnection
    Dim myConnUserData As OleDbConnection
    Dim strIDProjekt As String
    Dim intArt As Integer
    ''' <summary>
    ''' Flags start in fixed states: bolAufbau and bolFirstStart begin True, bolAktGeaendert begins
    ''' False, and the flags without an initializer take the Boolean default False.
    ''' </summary>
    Dim bolAktGeaendert As Boolean = False
    Dim bolAufbau As Boolean = True
    Dim dsProjekt As DataSet
    Dim dsProjektDaten As DataSet
    Dim dsProjektZDaten As DataSet
    Dim dsProjektExport As DataSet
    Dim bolGesperrt As Boolean
    Dim bolHeadclick As Boolean
    Dim strOrg As String
    Dim bolFirstTime As Boolean
    Dim bolFirstStart As Boolean = True

    ''' <summary>
    ''' Both start as empty strings rather than Nothing.
    ''' </summary>
    Dim strXMLONLVDatenBase64 As String = ""
    Dim strXMLONLVSchemaBase64 As String = ""

    Dim bolHasHG As Boolean = False
    Dim bolHasOG As Boolean = False

    ''' <summary>
    ''' Public so other code can hand the form a frmProjekteListe instance; nothing here assigns it,
    ''' so it stays Nothing until that happens.
    ''' </summary>
    Public aktfrmProjekteListe As frmProjekteListe

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Assigned after InitializeComponent, so this icon replaces any icon set during component
        ' initialization.
        Icon = My.Resources.FSVPBIcon

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only when disposing is True, meaning an explicit Dispose
        ' rather than finalization. The Nothing check covers a form whose container was never
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base Form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
