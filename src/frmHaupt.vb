#Region "Imports"
Imports System.Diagnostics
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinMaskedEdit
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports System.IO
Imports System.Globalization.CultureInfo
Imports System.Drawing.Font
Imports Infragistics.Win
Imports Infragistics.Win.AppStyling
Imports Infragistics.Win.AppStyling.Runtime
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTabControl
#End Region

Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form

    Private aktFRMSplash As frmSplash
    ''' <summary>
    ''' Set to True at the start of InitializeLizenzen and while Datenloeschen closes the child
    ''' windows; Datenloeschen and HauptDatenladen set it back to False when they finish.
    ''' </summary>
    Private bolAufbau As Boolean = True
    Private bolDatenlesenNochmals As Boolean
    Private bolStartInhalt As Boolean = False
    Private bolStartLizenzBeendetUpdateDurchfuehren As Boolean = False
    Private bolStartDatenUpdateV1 As Boolean = False
    ''' <summary>
    ''' Set by InitializeLizenzen when the licence dialog fails, is closed, or leaves the licence
    ''' invalid, and when a second running instance is found; timStart_Tick reads it after the
    ''' licence check.
    ''' </summary>
    Private bolStartCloseMe As Boolean = False
    Private bolSucheGeaendert As Boolean
    Private strAlterWert As String
    Private strGroupe As String
    ''' <summary>
    ''' Holds the style library that InitializeAppStyling loads from an embedded resource and
    ''' applies to the Infragistics style manager.
    ''' </summary>
    Private _appStylingLibrary As ApplicationStyleLibrary = Nothing
    Private WithEvents repInh As C1.C1Report.C1Report
    ''' <summary>
    ''' One-shot guard for the deferred startup in timStart_Tick. The constructor clears it early
    ''' when setup throws or write rights are missing, so then the licence check and auto-update
    ''' never run and the ribbon keeps the reduced tab set.
    ''' </summary>
    Private bolFirsttime As Boolean = True


#Region "MainUltraToolbarsManager_ToolClick"
    ''' <summary>
    ''' Dispatches every ribbon and menu command by its tool key. The keys are exact, case-sensitive
    ''' strings that must match the designer's tool keys, and a key with no Case here does nothing.
    ''' </summary>
    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick
        Dim key As String = e.Tool.Key
        Select Case key

            Case "mnuDateiSchlieszen" 'Datei Schliessen
                ' ActiveMdiChild is Nothing when no child window exists, so the close is only
                ' tried while MdiChildren is not empty.
                If MdiChildren.Length > 0 Then
                    Me.ActiveMdiChild.Close()
                End If

            Case "mnuDateiBeenden" 'Datei Beenden
                Me.Close()

            Case "mnuPruefbuchProjekte"  'Projekteliste
                ' The three list windows need loaded check-book data. dtPruefbuch is recreated
                ' empty in InitializeLizenzen, so until data has been imported each of these keys
                ' only shows a message.
                If dtPruefbuch.Rows.Count = 0 Then
                    MessageBox.Show("Es sind noch keine Prüfbuchdaten vorhanden." & vbCrLf & vbCrLf & "Importieren Sie die Daten bitte per Online Update.", "Prüfbucher", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' openFormShow brings an already open list window to the front instead of
                    ' opening a second copy.
                    openFormShow("frmProjekteListe")
                End If

            Case "mnuPruefbuchPruefbuecher"  'Prüfbuchliste
                If dtPruefbuch.Rows.Count = 0 Then
                    MessageBox.Show("Es sind noch keine Prüfbuchdaten vorhanden." & vbCrLf & vbCrLf & "Importieren Sie die Daten bitte per Online Update.", "Prüfbucher", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    openFormShow("frmPruefbuchListe")
                End If

            Case "mnuPruefbuchPruefbuecherZ"  'Prüfbuchliste von den Zusatzdateien
                If dtPruefbuch.Rows.Count = 0 Then
                    MessageBox.Show("Es sind noch keine Prüfbuchdaten vorhanden." & vbCrLf & vbCrLf & "Importieren Sie die Daten bitte per Online Update.", "Prüfbucher", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    openFormShow("frmPruefbuchZListe")
                End If

            Case "mnuRENBEDORHomepage"
                ' Each web command passes a fixed address, differing only in its loc query value,
                ' to MakeProcessStart. The publication page is reached from two different keys.
                MakeProcessStart("http://www.pruefverband.example/")

            Case "mnuRENBEDORNewsletter"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=newsletter")

            Case "mnuRENBEDORShop"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=shop")

            Case "mnuRENBEDORVeranstaltungen"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=veranstaltungen")

            Case "mnuRENBEDORPublikationen"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=publikationen")

            Case "butRENBEDORStrassenwesen"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=rvs")

            Case "butRENBEDOREisenbahnwesen"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=rve")

            Case "butRENBEDORWoerterbuch"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=woerterbuch")

            Case "butRENBEDORLeistungsbeschreibungen"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=leistung")

            Case "mnuRENBEDORKontakt"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=kontakt")

            Case "mnuRENBEDOROrganisation"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=organisation")

            Case "mnuRENBEDORSuchen"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=suchen")

            Case "butRENBEDORAuthentischeInterpretationen"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=publikationen")

            Case "mnuProtokolleListe"  'Updateliste
                openFormShow("frmProtokolleListe")

            ' Administrators may always open the online update. Others may open it only when
            ' intSYSAppLizenzart is 2 or lower. For example, with a type of 3 and no admin rights
            ' the error is shown and no dialog opens.
            Case "mnuDatenUpdateOnline"  'Update online
                If bolSYSRunAsAdmin = True Then
                    openFormShowDialogOhne("frmLokalWebUpdate")
                Else
                    If intSYSAppLizenzart > 2 Then
                        MessageBox.Show("Diese Anwendung wird nicht als Administrator ausgeführt." & vbCrLf & vbCrLf & "Um ein Online-Update durchführen zu können, muss die Anwendung als Administrator ausgeführt werden!", "Verbindung testen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        openFormShowDialogOhne("frmLokalWebUpdate")
                    End If

                End If

            Case "mnuDatenupdateCD"  'Update no Online

            Case "mnuDatenLizenz"
                ' Changing the licence needs admin rights. After mnuLizenzOeffnen returns, the
                ' ribbon is rebuilt from the licence state at that moment.
                If bolSYSRunAsAdmin = True Then
                    mnuLizenzOeffnen()
                Else
                    MessageBox.Show("Diese Anwendung wird nicht als Administrator ausgeführt." & vbCrLf & vbCrLf & "Um eine Lizenz zu ändern, muss die Anwendung als Administrator ausgeführt werden!", "Verbindung testen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Case "mnuHelpOnlineVerbindungtesten"
                If bolSYSRunAsAdmin = True Then
                    openFormShowDialogOhne("frmQuadeRexTesten")
                Else
                    MessageBox.Show("Diese Anwendung wird nicht als Administrator ausgeführt." & vbCrLf & vbCrLf & "Um eine Konfiguration zu ändern, muss die Anwendung als Administrator ausgeführt werden!", "Verbindung testen", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If


            Case "mnuHelpDBPfadBerechtigungenTesten"
                openFormShowDialogOhne("frmDBPfadACLTesten")

            Case "mnuDatenProxy"
                If bolSYSRunAsAdmin = True Then
                    openFormShowDialogOhne("frmOPTKonfiguration")
                Else
                    MessageBox.Show("Diese Anwendung wird nicht als Administrator ausgeführt." & vbCrLf & vbCrLf & "Um eine Konfiguration zu ändern, muss die Anwendung als Administrator ausgeführt werden!", "Proxy", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Case "mnuHilfeCopyright"
                Dim AGBFile As String
                ' The PDF is looked up next to the running executable. If the file is missing, the
                ' click silently does nothing, and the same holds for Hilfe.pdf below.
                AGBFile = Application.ExecutablePath
                AGBFile = System.IO.Path.GetDirectoryName(AGBFile)
                If File.Exists(System.IO.Path.Combine(AGBFile, "AGB.pdf")) Then
                    Call MakeFileOpen(System.IO.Path.Combine(AGBFile, "AGB.pdf"))
                End If

            Case "mnuHelpGlossar"
                openFormShowDialogOhne("frmGlossar")

            Case "mnuHilfeProblemmeldung senden"
                ' This key contains a space, so the designer's tool key must contain the same
                ' space for this case to match.
                MakeProcessStart("mailto:office@pruefverband.example?subject=Prüfbuch%20Problemmeldung")

            Case "mnuHilfeAngebotAbokunden"
                MakeProcessStart("http://www.pruefverband.example/default.aspx?loc=aboservice")

            Case "mnuHilfeHilfe"
                Dim strAppPath As String
                strAppPath = Application.ExecutablePath
                strAppPath = System.IO.Path.GetDirectoryName(strAppPath)
                If File.Exists(System.IO.Path.Combine(strAppPath, "Hilfe.pdf")) Then
                    Call MakeFileOpen(System.IO.Path.Combine(strAppPath, "Hilfe.pdf"))
                End If

            Case "mnuHelpInfo"
                openFormShowDialogOhne("frmInfo")

            Case "mnuSoftwareUpdateOnline"
                ' Shows the update dialog modally and passes it a fresh clsLizenzPur. The dialog's
                ' result is read back afterwards through that object's Status, because the form
                ' itself is disposed before the Select Case.
                If FormIsLoaded("frmInfo", Me) = False Then
                    Dim aktInstFRM As New frmPruefbuchUpdate
                    Dim aktInstLizenz As New clsLizenzPur("", "", "", "", "")
                    aktInstFRM.aktLizenzPur = aktInstLizenz
                    aktInstFRM.MaximizeBox = False
                    aktInstFRM.MinimizeBox = False
                    aktInstFRM.ShowInTaskbar = True
                    aktInstFRM.ControlBox = False
                    aktInstFRM.StartPosition = FormStartPosition.CenterScreen
                    aktInstFRM.TopMost = True
                    aktInstFRM.ShowDialog()
                    aktInstFRM.Dispose()

                    Select Case aktInstLizenz.Status
                        ' The downloaded installer is expected in the user's temp folder under the
                        ' name in strSYSUpdateDatei. The next start of this form deletes that file
                        ' from the same place.
                        Case "Update" 'Updatedatei starten
                            Dim strTempPfad As String = System.IO.Path.GetTempPath()
                            If File.Exists(System.IO.Path.Combine(strTempPfad, strSYSUpdateDatei)) = True Then
                                Try
                                    Call Process.Start(System.IO.Path.Combine(strTempPfad, strSYSUpdateDatei))
                                Catch ex As Exception
                                    MessageBox.Show("Die Update-Datei konnte nicht gestartet werden!", "Update-Datei", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' If starting the installer fails, the method returns and the
                                    ' application keeps running.
                                    Exit Sub
                                End Try
                                ' Lets pending window messages run before Application.Exit, so the
                                ' started installer is not left behind a half-closed window. The
                                ' application quits so that its files are no longer in use.
                                Application.DoEvents()
                                Application.Exit()
                            Else
                                MessageBox.Show("Die Update-Datei konnte nicht gefunden werden!", "Update-Datei", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        ' Close means no update is available. Any other Status value also falls
                        ' through without any action.
                        Case "Close"
                            'kein update vorhanden
                    End Select


                End If
        End Select
    End Sub
#End Region 'MainUltraToolbarsManager_ToolClick

#Region "openFormShowDialog"
    Private Sub openFormShowDialog(ByVal strFormName As String)
        Dim aktfrm As System.Windows.Forms.Form

        aktfrm = GetFormByName(strFormName)
        aktfrm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        aktfrm.MaximizeBox = False
        aktfrm.MinimizeBox = False
        aktfrm.ShowInTaskbar = False
        aktfrm.ControlBox = False
        aktfrm.StartPosition = FormStartPosition.CenterParent
        aktfrm.ShowDialog()

        aktfrm.Dispose()
    End Sub
#End Region

#Region "openFormShowDialogOhne"
    ''' <summary>
    ''' Creates a new instance of the named form by reflection every time, shows it modal and
    ''' borderless, and disposes it once ShowDialog returns. Nothing the dialog holds outlives one
    ''' call, so callers must read results from shared state, not from the form.
    ''' </summary>
    Private Sub openFormShowDialogOhne(ByVal strFormName As String)
        Dim aktfrm As System.Windows.Forms.Form

        aktfrm = GetFormByName(strFormName)
        aktfrm.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        aktfrm.MaximizeBox = False
        aktfrm.MinimizeBox = False
        aktfrm.ShowInTaskbar = True
        aktfrm.ControlBox = False
        aktfrm.StartPosition = FormStartPosition.CenterParent
        aktfrm.ShowDialog()

        aktfrm.Dispose()
    End Sub
#End Region

#Region "openFormShow"
    ''' <summary>
    ''' Keeps at most one MDI child per form name. The search compares each child's Name property,
    ''' so an open window is found only when its Name equals the class name passed in.
    ''' </summary>
    Private Sub openFormShow(ByVal strFormName As String)
        Dim aktfrm As System.Windows.Forms.Form

        For Each aktfrm In Me.MdiChildren
            If aktfrm.Name = strFormName Then
                ' Selecting the existing child activates its tab, and the early exit prevents a
                ' duplicate window.
                aktfrm.Select()
                Exit Sub
            End If
        Next

        aktfrm = GetFormByName(strFormName)
        ' MdiParent must be set before Show so the form opens inside this window and the tabbed
        ' MDI manager raises its tab events for it, which drive MakeRibbonTabSelect.
        aktfrm.MdiParent = Me
        aktfrm.WindowState = FormWindowState.Maximized
        aktfrm.Show()

    End Sub
#End Region

#Region "GetFormByName"
    ''' <summary>
    ''' Builds a type name from the assembly name plus the form name; for an assembly named A and
    ''' "frmGlossar" it looks up "A.frmGlossar". This works only while the root namespace equals the
    ''' assembly name. Type.GetType is called with throwOnError and ignoreCase both True, so a wrong
    ''' name throws instead of returning Nothing. CreateInstance needs a public parameterless
    ''' constructor.
    ''' </summary>
    Private Function GetFormByName(ByVal FormName As String) As Form
        Dim strNamespace As String
        strNamespace = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "." & FormName
        Return Activator.CreateInstance(Type.GetType(strNamespace, True, True))
    End Function
#End Region


#Region "frmHaupt geladen"

#Region "frmHaupt neu"
    Public Sub New()
        ' InitializeComponent must run first, because everything below reads the designer-created
        ' ribbon and timer.
        Me.InitializeComponent()
        Dim ultraIcon As Icon
        ultraIcon = My.Resources.FSVPBIcon
        Me.Icon = ultraIcon
        Try
            ' Publishes this form through the shared aktfrmHaupt reference.
            aktfrmHaupt = Me

            ' All ribbon tabs start hidden. MakeMenu decides later which ones appear, so no
            ' command can be clicked before the licence has been checked.
            MainUltraToolbarsManager.Ribbon.Tabs("Start").Visible = False
            MainUltraToolbarsManager.Ribbon.Tabs("Lizenz").Visible = False
            MainUltraToolbarsManager.Ribbon.Tabs("Update").Visible = False
            MainUltraToolbarsManager.Ribbon.Tabs("RENBEDOR").Visible = False
            MainUltraToolbarsManager.Ribbon.Tabs("Info").Visible = False


            ' The Infragistics resource customizers are set once per library, not per control, so
            ' these German texts apply to every tabbed MDI, toolbar and grid in the process. They
            ' are set here, before any of those controls shows them.
            With Infragistics.Win.UltraWinTabbedMdi.Resources.Customizer

                .SetCustomizedString("MenuItemCancel", "Abbruch")
                .SetCustomizedString("MenuItemClose", "Schließen")
                .SetCustomizedString("MenuItemMaximize", "Maximieren")
                .SetCustomizedString("MenuItemMoveToNextGroup", "Zur nächsten Gruppe hinzufügen")
                .SetCustomizedString("MenuItemMoveToPreviousGroup", "Zur vorhergehenden Gruppe hinzufügen")
                .SetCustomizedString("MenuItemNewHorizontalGroup", "Neue horizontale Gruppe")
                .SetCustomizedString("MenuItemNewVerticalGroup", "Neue vertikale Gruppe")
            End With


            With Infragistics.Win.UltraWinToolbars.Resources.Customizer

                .SetCustomizedString("RibbonDisplayOptions", "Multifunktionsleiste Anzeige-Eigenschaften")
                .SetCustomizedString("RibbonDisplayOptions_AutoHide_Description", "Multifunktionsleiste ausblenden. Klicken Sie oben.")
                .SetCustomizedString("RibbonDisplayOptions_AutoHide_Title", "Multifunktionsleiste automatisch ausblenden")
                .SetCustomizedString("RibbonDisplayOptions_Full_Description", "Multifunktionsleiste, Registerkarten<BR/>und Befehle immer anzeigen")
                .SetCustomizedString("RibbonDisplayOptions_Full_Title", "Registerkarten und Befehle anzeigen")
                .SetCustomizedString("RibbonDisplayOptions_TabsOnly_Description", "Nur Registerkarten anzeigen.<BR/>Klicken Sie auf eine Registerkarte,<BR/>um die Befehle zu zeigen.")
                .SetCustomizedString("RibbonDisplayOptions_TabsOnly_Title", "Registerkarten anzeigen")
                .SetCustomizedString("RibbonPinButton_Expand_TooltipText", "Multifunktionsleiste erweitern")
                .SetCustomizedString("RibbonPinButton_Minimize_TooltipText", "Multifunktionsleiste minimieren")

            End With


            With Infragistics.Win.UltraWinGrid.Resources.Customizer

                .SetCustomizedString("FilterDialogApplyLabelText", "Filter auf {0} mit folgenden Kriterien:")
                .SetCustomizedString("FilterClearButtonToolTip_FilterCell", "Klicken Sie hier, um die Filterkriterien für {0} zu löschen.")
                .SetCustomizedString("FilterClearButtonToolTip_RowSelector", "Klicken Sie hier, um alle Filterkriterien zu löschen.")
                .SetCustomizedString("FilterDialogAllComboItem", "Alle (All)")
                .SetCustomizedString("FilterDialogAnyComboItem", "Jeder (Any)")
                .SetCustomizedString("FilterDialogCancelButtonText", "Abbrechen")
                .SetCustomizedString("FilterDialogConditionAddButtonText", "Hinzufügen")
                .SetCustomizedString("FilterDialogConditionDeleteButtonText", "Löschen")
                .SetCustomizedString("FilterDialogDeleteButton_AccessibleDescription", "Löschen Sie die ausgewählten Einstellungen.")
                .SetCustomizedString("FilterDialogOkButtonNoFiltersText", "Kein Filter")
                .SetCustomizedString("FilterDialogOkButtonText", "&OK")
                .SetCustomizedString("FilterDialogTitle", "Benutzerdefiniert Filter")
                .SetCustomizedString("RowFilterDialogBlanksItem", "(Leerzeichen)")
                .SetCustomizedString("RowFilterDialogDBNullItem", "(DBNull)")
                .SetCustomizedString("RowFilterDialogEmptyTextItem", "(Leerer Text)")
                .SetCustomizedString("RowFilterDropDown_Operator_Contains", "enthält")
                .SetCustomizedString("RowFilterDropDown_Operator_DoesNotContain", "enthält nicht")
                .SetCustomizedString("RowFilterDropDown_Operator_DoesNotEndWith", "endet nicht mit")
                .SetCustomizedString("RowFilterDropDown_Operator_DoesNotMatch", "keine Übereinstimmung mit")
                .SetCustomizedString("RowFilterDropDown_Operator_DoesNotStartWith", "beginnt nicht mit")
                .SetCustomizedString("RowFilterDropDown_Operator_EndsWith", "endet mit")
                .SetCustomizedString("RowFilterDropDown_Operator_Equals", "=")
                .SetCustomizedString("RowFilterDropDown_Operator_GreaterThan", ">")
                .SetCustomizedString("RowFilterDropDown_Operator_GreaterThanOrEqualTo", ">=")
                .SetCustomizedString("RowFilterDropDown_Operator_LessThan", "<")
                .SetCustomizedString("RowFilterDropDown_Operator_LessThanOrEqualTo", "<=")
                .SetCustomizedString("RowFilterDropDown_Operator_Like", "wie")
                .SetCustomizedString("RowFilterDropDown_Operator_Match", "Übereinstimmung")
                .SetCustomizedString("RowFilterDropDown_Operator_NotEquals", "!=")
                .SetCustomizedString("RowFilterDropDown_Operator_NotLike", "nicht wie")
                .SetCustomizedString("RowFilterDropDown_Operator_StartsWith", "beginnt mit")
                .SetCustomizedString("RowFilterDropDownAllItem", "(Alle)")
                .SetCustomizedString("RowFilterDropDownBlanksItem", "(Leer)")
                .SetCustomizedString("RowFilterDropDownCustomItem", "(Benutzerdefiniert)")
                .SetCustomizedString("RowFilterDropDownEquals", "gleich")
                .SetCustomizedString("RowFilterDropDownErrorsItem", "(Fehler)")
                .SetCustomizedString("RowFilterDropDownGreaterThan", "größer als")
                .SetCustomizedString("RowFilterDropDownGreaterThanOrEqualTo", "größer als oder gleich")
                .SetCustomizedString("RowFilterDropDownLessThan", "weniger als")
                .SetCustomizedString("RowFilterDropDownLessThanOrEqualTo", "weniger als oder gleich")
                .SetCustomizedString("RowFilterDropDownLike", "wie")
                .SetCustomizedString("RowFilterDropDownMatch", "entspricht Regular Expression")
                .SetCustomizedString("RowFilterDropDownNonBlanksItem", "(Keine Leerzeichen)")
                .SetCustomizedString("RowFilterDropDownNonErrorsItem", "(Keine Fehler)")
                .SetCustomizedString("RowFilterDropDownNotEquals", "ist nicht gleich")
                .SetCustomizedString("RowFilterLogicalOperator_And", "AND")
                .SetCustomizedString("RowFilterLogicalOperator_Or", "OR")
                .SetCustomizedString("RowFilterPatternCaption", "Ungültiges Suchmuster")
                .SetCustomizedString("RowFilterPatternError", "Fehler beim Analysieren von {0}. Bitte geben Sie ein gültiges Suchmuster ein.")
                .SetCustomizedString("RowFilterPatternException", "Ungültiges Suchmuster {0}.")
                .SetCustomizedString("RowFilterRegexError", "Fehler beim Analysieren der Regular Expression {0}. Bitte geben Sie eine gültige Regular Expression ein.")
                .SetCustomizedString("RowFilterRegexErrorCaption", "Ungültige Regular Expression")
                .SetCustomizedString("RowFilterRegexException", "Ungültige Regular Expression {0}.")
            End With


            ' The matching ResumeLayout follows the Try block, so layout is resumed even when
            ' setup throws.
            Me.SuspendLayout()
            aktfrmHaupt = Me

            Me.Text = "RENBEDOR Prüfbuch V " & strSYSQuadeRexVersion
            GetFormStart()

            Dim strLocalAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            Dim strAllUsersAppData As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            Dim strAllUsersAppDataRENBEDORPruefSettingsFile As String = strAllUsersAppData & "\RENBEDORPruef\Settings.xml"


            ' Dir returns an empty string when the folder does not exist. The colon puts MkDir and
            ' SetAccountRights on the one-line If, so the rights are set only on the folder that
            ' was just created. Rights on a folder that already exists are left as they are.
            If Dir(strLocalAppData & "\RENBEDORPruef", FileAttribute.Directory) = "" Then MkDir(strLocalAppData & "\RENBEDORPruef") : SetAccountRights(strLocalAppData & "\RENBEDORPruef")
            ' Extracts the per-user database only when the file is missing, so an existing file
            ' with its data is never overwritten.
            If Not (System.IO.File.Exists(strSYSDBUserPfad & "\" & "RENBEDORPruefUser.fgd")) Then
                MakeExtractDB("RENBEDORPruefUser", strSYSDBUserPfad, "RENBEDORPruefUser.fgd")
            End If

            ' The shared folder is created before its Protokolle subfolder on the next line, so
            ' that the subfolder's parent already exists.
            If Dir(strAllUsersAppData & "\RENBEDORPruef", FileAttribute.Directory) = "" Then MkDir(strAllUsersAppData & "\RENBEDORPruef") : SetAccountRights(strAllUsersAppData & "\RENBEDORPruef")
            If Dir(strAllUsersAppData & "\RENBEDORPruef\Protokolle", FileAttribute.Directory) = "" Then MkDir(strAllUsersAppData & "\RENBEDORPruef\Protokolle") : SetAccountRights(strAllUsersAppData & "\RENBEDORPruef\Protokolle")


            ' The main database is extracted the same way and only when absent. The rights check
            ' further down expects this file to exist under strSYSDBPfad.
            If Not (System.IO.File.Exists(strSYSDBPfad & "\" & "RENBEDORPruef.fgd")) Then
                MakeExtractDB("RENBEDORPruef", strSYSDBPfad, "RENBEDORPruef.fgd")
            End If

            ' Starts with the reduced ribbon, where only the Lizenz, RENBEDOR and Info tabs are
            ' shown, until timStart_Tick has checked the licence.
            MakeMenu(False)
            InitializeUI()
            strSYSMachineID = GetMachineID()
            Dim strArbeitsplatz As String = ""
            strArbeitsplatz = Environment.MachineName & "\" & Environment.UserName
            If strArbeitsplatz.Length > 200 Then strArbeitsplatz = strArbeitsplatz.Substring(0, 200)
            strSYSArbeitsplatz = strArbeitsplatz

            ' Both the data folder and the main database file need write or full-control rights.
            ' If either check fails, for example a writable folder holding a read-only file, a
            ' warning is shown and the licence startup is suppressed through bolFirsttime.
            If strSYSDBPfad <> "" Then
                Dim arDetails As AccessRightsDetail
                Dim blOk As Boolean = True
                arDetails = CheckAccountRights(strSYSDBPfad)
                If (arDetails.bolFullControl Or arDetails.bolWrite) = False Then blOk = False
                arDetails = CheckAccountRights(strSYSDBPfad & "\RENBEDORPruef.fgd")
                If (arDetails.bolFullControl Or arDetails.bolWrite) = False Then blOk = False
                If blOk = False Then
                    MessageBox.Show("Die Software kann nicht verwendet werden, da Sie keine Schreiberechte für den Datenordener und/oder den Datenfile besitzen!", "Schreiberechte nicht vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    bolFirsttime = False
                End If
            End If

        Catch ex As Exception

            ' Any setup failure is reported with its message and disables the deferred startup.
            ' The form still opens, but the ribbon stays in its reduced state.
            MessageBox.Show("Beim Starten der Anwendung ist ein Fehler aufgetreten:" & vbCrLf & vbCrLf & ex.Message, "Fehler beim Starten", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bolFirsttime = False
        End Try
        Me.ResumeLayout()

        ' Removes an installer left in the temp folder by an earlier software update. Errors such
        ' as a locked file are ignored, so the next start tries again.
        Dim strTempPfad As String = System.IO.Path.GetTempPath()
        If File.Exists(System.IO.Path.Combine(strTempPfad, strSYSUpdateDatei)) = True Then
            Try
                System.IO.File.Delete(System.IO.Path.Combine(strTempPfad, strSYSUpdateDatei))
            Catch ex As Exception

            End Try
        End If


        'Abfragen ob UAC aktiv ist
        Dim o As New clsCheckUserPrivileges
        ' Fills the shared privilege flags that the ToolClick handler checks before admin-only
        ' commands. This runs outside the Try block, so it happens even when setup failed.
        o.CheckUserPrivileges()
        bolSYSInAdminGroup = o.InAdminGroup                             'Mitglied der Admin Gruppe
        bolSYSRunAsAdmin = o.RunAsAdmin                                 'Mitglied der Admin Gruppe mit Administratorrechten
        bolSYSIsElevated = o.IsElevated                                 'Eigene Anwendung wurde als Administrator ausgeführt
        bolSYSIntegrityLevel = o.IntegrityLevel
        o = Nothing

    End Sub

    Private Sub InitializeUI()
        InitializeAppStyling()
    End Sub

    ''' <summary>
    ''' Loads the embedded style library, which the overload finds relative to frmHaupt's namespace.
    ''' UpdateStyleManager then pushes it to the Infragistics style manager, which restyles the
    ''' controls that use it.
    ''' </summary>
    Private Sub InitializeAppStyling()
        _appStylingLibrary = New ApplicationStyleLibrary

        Using islStream As Stream = GetType(frmHaupt).Module.Assembly.GetManifestResourceStream(GetType(frmHaupt), "Office2013DarkGray.isl")
            _appStylingLibrary.Load(islStream)
        End Using

        _appStylingLibrary.UpdateStyleManager()
    End Sub

    Private Sub frmHaupt_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' The startup work runs on the first timer tick, not in the constructor or Load, so the main
    ''' window is already visible and can own the licence and update dialogs. bolFirsttime and
    ''' stopping the timer make it run only once.
    ''' </summary>
    Private Sub timStart_Tick(sender As Object, e As EventArgs) Handles timStart.Tick

        If bolFirsttime = True Then
            bolFirsttime = False
            timStart.Stop()
            timStart.Enabled = False
            ' The form stays disabled during the licence check, so the user cannot click any
            ' ribbon command while the licence state is still unknown.
            Me.Enabled = False
            Application.DoEvents()
            Me.Refresh()
            Call InitializeLizenzen()
            If bolStartCloseMe = True Then
                MakeMenu(False)
            End If
            ' Shows the full ribbon only when InitializeLizenzen ended with a valid licence;
            ' otherwise the reduced tab set stays.
            MakeMenu(bolSYSAppLizenzGueltig)

            timStart.Stop()
            timStart.Enabled = False
            Me.Enabled = True


            ' A licence is on record but no check-book data is loaded yet, for example on a first
            ' start after licensing. The update dialog then opens by itself in auto mode. Without
            ' licence rows this step is skipped.
            If dtPruefbuch.Rows.Count = 0 And dtAppLizenzen.Rows.Count > 0 Then
                Dim aktfrmUpdate As New frmLokalWebUpdate
                aktfrmUpdate.bolAutoupdate = True
                aktfrmUpdate.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                aktfrmUpdate.MaximizeBox = False
                aktfrmUpdate.MinimizeBox = False
                aktfrmUpdate.ShowInTaskbar = True
                aktfrmUpdate.ControlBox = False
                aktfrmUpdate.StartPosition = FormStartPosition.CenterParent
                aktfrmUpdate.ShowDialog()
                aktfrmUpdate.Dispose()
            End If

            Me.BringToFront()

        End If
    End Sub


#Region "Lizenzcheck"
    ''' <summary>
    ''' Resets every shared licence table and value to empty defaults before MakeStart, so nothing
    ''' from an earlier load remains. Validity is then read only from bolSYSAppLizenzGueltig as it
    ''' stands after MakeStart.
    ''' </summary>
    Private Sub InitializeLizenzen()
        bolAufbau = True
        Application.DoEvents()
        Me.Refresh()
        Application.DoEvents()

        ' New DataTable instances replace the shared references. Code that still holds one of the
        ' old tables keeps seeing the old rows.
        dtProxy = New DataTable
        dtAppLizenzen = New DataTable
        dtAppLizenzenArtikel = New DataTable
        dtProjekte = New DataTable
        dtPruefbuch = New DataTable

        strSYSAppKunde = ""
        strSYSAppOrt = ""
        strSYSAppLizenzkey = ""
        strSYSAppRegistrierkey = ""
        strSYSAppFreischaltkey = ""
        intSYSAppLizenzart = 0
        intSYSAppIDINTApplication = 0
        intSYSAppLizenznummer = 0
        strSYSAppIDAppLizenzen = ""
        bolSYSAppLizenzGueltig = False
        MakeStart()
        ' Without a valid licence, the licence wizard opens modally on top of everything. Its
        ' outcome comes back through aktLizenz.Status.
        If bolSYSAppLizenzGueltig = False Then
            Dim aktLizenzFRM As New frmLizenzAssistent
            Dim aktLizenz As New clsLizenzPur("", "", "", "", "")

            aktLizenzFRM.bolStart = True
            aktLizenzFRM.aktLizenzPur = aktLizenz
            aktLizenzFRM.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            aktLizenzFRM.MaximizeBox = False
            aktLizenzFRM.MinimizeBox = False
            aktLizenzFRM.ShowInTaskbar = True
            aktLizenzFRM.ControlBox = False
            aktLizenzFRM.StartPosition = FormStartPosition.CenterScreen
            aktLizenzFRM.TopMost = True
            aktLizenzFRM.ShowDialog(Me)
            Select Case aktLizenz.Status
                Case "Erfolg"
                    ' After a successful wizard run, proxy and licence data are read again and
                    ' validity is checked once more. A licence that is still invalid ends the
                    ' startup like a cancel.
                    ProxyDatenlesen()
                    LizenzDatenlesen()
                    If bolSYSAppLizenzGueltig = False Then
                        bolStartCloseMe = True
                        Exit Sub
                    End If


                Case "Close"
                    bolStartCloseMe = True
                    Exit Sub

                ' Every result other than Erfolg, including Close, sets bolStartCloseMe and stops
                ' the licence setup here.
                Case Else
                    bolStartCloseMe = True
                    Exit Sub

            End Select
        End If

        ' Licence types up to 2, which includes the reset value 0, allow only one running
        ' instance. A second start shows a message and sets bolStartCloseMe.
        If intSYSAppLizenzart <= 2 Then
            If MehrfachStart() = True Then
                MsgBox("Es wird bereits eine Instanz dieses Programmes ausgeführt!", MsgBoxStyle.Critical)

                bolStartCloseMe = True
                Exit Sub
            End If
        End If


        ' For these same licence types, GetOSISServer is also asked whether this is a server
        ' system. If so, the reduced ribbon is set and a licence warning is shown.
        If intSYSAppLizenzart <= 2 And GetOSISServer() = True Then
            MakeMenu(False)
            MessageBox.Show("Die Verwendung des RENBEDOR Prüfbuch Programmes auf einem Server ist untersagt!", "RENBEDOR Prüfbuch Lizenzverstoß", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
#End Region 'Lizenzen

#End Region 'frmHaupt

#End Region

#Region "frmHaupt geschlossen"

#Region "frmHaupt Laden"
    ''' <summary>
    ''' Load only starts the timer. The licence check and the automatic update run on its first
    ''' tick, after the window has been shown.
    ''' </summary>
    Private Sub frmHaupt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.timStart.Enabled = True
        Me.timStart.Start()
    End Sub
#End Region

#Region "frmHaupt schliessen"
    ''' <summary>
    ''' SetFormStart runs while the window closes. Any exception is swallowed, so a failure there
    ''' never stops the application from closing.
    ''' </summary>
    Private Sub frmHaupt_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        Try
            SetFormStart()

        Catch ex As Exception

        End Try

    End Sub
#End Region

#End Region

#Region "Form"
    ''' <summary>
    ''' Layout is suspended for the whole interactive resize and resumed in ResizeEnd, so the form
    ''' and its children are laid out once at the end, not on every mouse move.
    ''' </summary>
    Private Sub frmHaupt_ResizeBegin(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ResizeBegin
        Me.SuspendLayout()
    End Sub
    Private Sub frmHaupt_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        Me.ResumeLayout()
    End Sub

#End Region

#Region "nach Update() Hauptform"

#Region "HauptDatenladen"
    Public Sub HauptDatenladen(ByVal bolStart As Boolean)
        bolAufbau = True

        bolAufbau = False
    End Sub
#End Region

#Region "Datenloeschen"
    ''' <summary>
    ''' Closes every MDI child with bolAufbau raised during the loop. MdiChildren returns a new
    ''' array, so closing windows inside the For Each does not disturb the iteration.
    ''' </summary>
    Public Sub Datenloeschen()
        bolAufbau = True
        Dim aktForm As Form
        For Each aktForm In Me.MdiChildren
            aktForm.Close()
        Next

        bolAufbau = False
    End Sub
#End Region

#End Region

#Region "MenueSteuerung"

#Region "Lizenzassi"
    ''' <summary>
    ''' The wizard opens in edit mode when licence rows already exist, and in new-licence mode when
    ''' dtAppLizenzen is empty. After it closes, the ribbon is rebuilt from whatever validity the
    ''' wizard left in bolSYSAppLizenzGueltig.
    ''' </summary>
    Private Sub mnuLizenzOeffnen()

        Dim aktLizenzFRM As New frmLizenzAssistent
        Dim aktLizenz As New clsLizenzPur("", "", "", "", "")
        aktLizenzFRM.aktLizenzPur = aktLizenz
        If dtAppLizenzen.Rows.Count > 0 Then
            aktLizenzFRM.bolLizenzEdit = True
        Else
            aktLizenzFRM.bolLizenzEdit = False
        End If
        aktLizenzFRM.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        aktLizenzFRM.MaximizeBox = False
        aktLizenzFRM.MinimizeBox = False
        aktLizenzFRM.ShowInTaskbar = False
        aktLizenzFRM.ControlBox = False
        aktLizenzFRM.StartPosition = FormStartPosition.CenterParent
        aktLizenzFRM.ShowDialog(Me)

        MakeMenu(bolSYSAppLizenzGueltig)

    End Sub

    Private Sub openLizenzen()
        Dim aktLizenzFRM As New frmLizenzAssistent
        Dim aktLizenz As New clsLizenzPur("", "", "", "", "")
        aktLizenzFRM.aktLizenzPur = aktLizenz
        aktLizenzFRM.bolLizenzEdit = True
        aktLizenzFRM.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        aktLizenzFRM.MaximizeBox = False
        aktLizenzFRM.MinimizeBox = False
        aktLizenzFRM.ShowInTaskbar = False
        aktLizenzFRM.ControlBox = False
        aktLizenzFRM.StartPosition = FormStartPosition.CenterParent
        aktLizenzFRM.ShowDialog(Me)
        MakeMenu(bolSYSAppLizenzGueltig)


    End Sub
#End Region

#Region "MakeMenu"

    ''' <summary>
    ''' Switches the ribbon between two states and selects a tab for each. A valid licence shows all
    ''' five tabs, including the StartStart group, and selects Start. Otherwise Start and Update are
    ''' hidden, Lizenz, RENBEDOR and Info stay visible, and Lizenz is selected so the user lands on
    ''' the licence commands.
    ''' </summary>
    Private Function MakeMenu(ByVal bolLizenzGueltig As Boolean) As Boolean

        If bolLizenzGueltig = True Then
            MainUltraToolbarsManager.Ribbon.Tabs("Start").Visible = True
            MainUltraToolbarsManager.Ribbon.Tabs("Start").Groups("StartStart").Visible = True

            MainUltraToolbarsManager.Ribbon.Tabs("Lizenz").Visible = True
            MainUltraToolbarsManager.Ribbon.Tabs("Update").Visible = True

            MainUltraToolbarsManager.Ribbon.Tabs("RENBEDOR").Visible = True
            MainUltraToolbarsManager.Ribbon.Tabs("Info").Visible = True

            Dim aktTabStart As RibbonTab
            aktTabStart = MainUltraToolbarsManager.Ribbon.Tabs("Start")
            MainUltraToolbarsManager.Ribbon.SelectedTab = aktTabStart
            aktTabStart.BringIntoView()
        Else
            MainUltraToolbarsManager.Ribbon.Tabs("Start").Visible = False
            MainUltraToolbarsManager.Ribbon.Tabs("Start").Groups("StartStart").Visible = False

            MainUltraToolbarsManager.Ribbon.Tabs("Lizenz").Visible = True
            MainUltraToolbarsManager.Ribbon.Tabs("Update").Visible = False

            MainUltraToolbarsManager.Ribbon.Tabs("RENBEDOR").Visible = True
            MainUltraToolbarsManager.Ribbon.Tabs("Info").Visible = True

            Dim aktTabLizenz As RibbonTab
            aktTabLizenz = MainUltraToolbarsManager.Ribbon.Tabs("Lizenz")
            MainUltraToolbarsManager.Ribbon.SelectedTab = aktTabLizenz
            aktTabLizenz.BringIntoView()

        End If

    End Function
#End Region

#End Region

#Region "UltraTabbedMdiManager1"

#Region "UltraTabbedMdiManager1_TabActivated"
    ''' <summary>
    ''' The activated, closed, displayed and selected tab events all go through MakeRibbonTabSelect,
    ''' so the ribbon always follows the child window that is in front.
    ''' </summary>
    Private Sub UltraTabbedMdiManager1_TabActivated(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabbedMdi.MdiTabEventArgs) Handles UltraTabbedMdiManager1.TabActivated
        MakeRibbonTabSelect(e.Tab.Form)
    End Sub
#End Region

#Region "UltraTabbedMdiManager1_TabClosed"
    Private Sub UltraTabbedMdiManager1_TabClosed(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabbedMdi.MdiTabEventArgs) Handles UltraTabbedMdiManager1.TabClosed
        ' DoEvents lets the tab manager finish closing before ActiveTab is read. ActiveTab is
        ' Nothing after the last tab closes, so the ribbon is then left unchanged.
        Application.DoEvents()
        If Not IsNothing(UltraTabbedMdiManager1.ActiveTab) Then
            MakeRibbonTabSelect(UltraTabbedMdiManager1.ActiveTab.Form)
        End If

    End Sub
#End Region

#Region "UltraTabbedMdiManager1_TabDisplayed"
    Private Sub UltraTabbedMdiManager1_TabDisplayed(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabbedMdi.MdiTabEventArgs) Handles UltraTabbedMdiManager1.TabDisplayed
        If Not IsNothing(e.Tab) Then
            MakeRibbonTabSelect(e.Tab.Form)
        End If
    End Sub
#End Region

#Region "UltraTabbedMdiManager1_TabSelected"
    Private Sub UltraTabbedMdiManager1_TabSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabbedMdi.MdiTabEventArgs) Handles UltraTabbedMdiManager1.TabSelected
        If Not IsNothing(e.Tab) Then
            MakeRibbonTabSelect(e.Tab.Form)
        End If
    End Sub
#End Region

#Region "MakeRibbonTabSelect"
    ''' <summary>
    ''' Chooses the form by its Name and lets it push its own ribbon group through PushRibbonGroup.
    ''' Only the six names listed have a case, and any other form leaves the ribbon as it is.
    ''' DirectCast throws InvalidCastException if a form carries one of these names but is of a
    ''' different class.
    ''' </summary>
    Private Sub MakeRibbonTabSelect(ByRef aktFormFrom As Form)
        If IsNothing(aktFormFrom) = True Then
            Exit Sub
        End If
        Dim strName As String = aktFormFrom.Name
        Select Case strName

            Case "frmProjekteEingabe"
                Dim aktfrm As frmProjekteEingabe = DirectCast(aktFormFrom, frmProjekteEingabe)
                aktfrm.PushRibbonGroup()

            Case "frmProjekteListe"
                Dim aktfrm As frmProjekteListe = DirectCast(aktFormFrom, frmProjekteListe)
                aktfrm.PushRibbonGroup()


            Case "frmPruefbuchListe"
                Dim aktfrm As frmPruefbuchListe = DirectCast(aktFormFrom, frmPruefbuchListe)
                aktfrm.PushRibbonGroup()

            Case "frmPruefbuchEingabe"
                Dim aktfrm As frmPruefbuchEingabe = DirectCast(aktFormFrom, frmPruefbuchEingabe)
                aktfrm.PushRibbonGroup()

            Case "frmPruefbuchZListe"
                Dim aktfrm As frmPruefbuchZListe = DirectCast(aktFormFrom, frmPruefbuchZListe)
                aktfrm.PushRibbonGroup()


            Case "frmPruefbuchZEingabe"
                Dim aktfrm As frmPruefbuchZEingabe = DirectCast(aktFormFrom, frmPruefbuchZEingabe)
                aktfrm.PushRibbonGroup()

        End Select
    End Sub
#End Region

#End Region

End Class
