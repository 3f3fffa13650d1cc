' Lists projects from dtProjekte in an Infragistics grid and lets the user create, edit, print and
' delete them. The grid is filled on the first timer tick after Load. Until that tick finishes,
' bolAufbau is True, and the filter handlers do nothing. Every filter change, and every create or
' delete, ends in ListFill, which rebinds the grid to a freshly filtered DataView. Selection is
' cleared before other forms open, so the toolbar's edit, delete and print commands only act on a
' row the user picks afterwards.
Imports System.Data.OleDb
Public Class frmProjekteListe

    '//*** Klassenweite Variablen und Konstanten
    Private myConnUserData As OleDbConnection
    ''' <summary>
    ''' True until the first timer tick has filled the list; it is also set briefly while code
    ''' changes chkAlleDaten itself, so that the CheckedChanged handler skips that change.
    ''' </summary>
    Private bolAufbau As Boolean = True
    Private bolHeadclick As Boolean
    ''' <summary>
    ''' Lets timStart_Tick run its setup only once, even if another tick arrives.
    ''' </summary>
    Private bolFirstStart As Boolean = True
    Private dsListFill As DataSet

    ''' <summary>
    ''' Dispatches ribbon tools by key. Edit, delete and print need exactly one selected row, and
    ''' the grid allows at most one, so the message appears only when nothing is selected.
    ''' </summary>
    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick
        Select Case e.Tool.Key
            Case "frmProjektListeMnuProjektAssistent"
                openProjektAssitent()
            Case "frmProjektListeMnuProjektNeu"
                openProjekt("", "Neues Projekt")
            Case "frmProjektListeMnuProjektBearbeiten"
                If Me.dgProjekt.Selected.Rows.Count <> 1 Then
                    MsgBox("Bitte wählen Sie ein Dokument aus!", MsgBoxStyle.Information)
                Else
                    openProjekt(Me.dgProjekt.Selected.Rows(0).Cells("IDProjekt").Text, Me.dgProjekt.Selected.Rows(0).Cells("Projektkennung").Text)
                End If
            Case "frmProjektListeMnuProjektLoeschen"
                If Me.dgProjekt.Selected.Rows.Count <> 1 Then
                    MsgBox("Bitte wählen Sie ein Dokument aus!", MsgBoxStyle.Information)
                Else
                    deleteDokument(Me.dgProjekt.Selected.Rows(0).Cells("IDProjekt").Text)
                End If
            Case "frmProjektListeMnuProjektDrucken"
                If Me.dgProjekt.Selected.Rows.Count <> 1 Then
                    MsgBox("Bitte wählen Sie ein Dokument aus!", MsgBoxStyle.Information)
                Else
                    openPrintProjekt(Me.dgProjekt.Selected.Rows(0).Cells("IDProjekt").Text, Me.dgProjekt.Selected.Rows(0).Cells("Projektkennung").Text)
                End If
            Case "frmProjektListeMnuBeenden"
                Me.Close()
        End Select
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Icon = My.Resources.FSVPBIcon
    End Sub

    ''' <summary>
    ''' Selects the main window's ribbon tab that this form's "Projekte" tab is attached to; any
    ''' failure, such as the tab not being present, is ignored.
    ''' </summary>
    Public Sub PushRibbonGroup()
        Try
            Dim aktTab As Infragistics.Win.UltraWinToolbars.RibbonTab
            aktTab = Me.MainUltraToolbarsManager.Ribbon.Tabs("Projekte").AttachedParentTab
            aktTab.Ribbon.SelectedTab = aktTab
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The list is not filled here; the timer defers it until after Load returns.
    ''' </summary>
    Private Sub frmProjekteListe_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.timStart.Enabled = True
        Me.timStart.Start()
    End Sub

    Private Sub timStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timStart.Tick
        If bolFirstStart Then
            bolFirstStart = False

            Me.timStart.Stop()
            Me.timStart.Enabled = False
            Me.SuspendLayout()
            Try
                ' The main form is disabled while the list loads and is re-enabled afterwards,
                ' even if ListFill threw, because the Catch only shows the message.
                aktfrmHaupt.Enabled = False
                ListFill()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Me.Enabled = True
            Me.Refresh()
            Me.ResumeLayout()
            MakeProjektSelectionClear()
            ' From here on, the filter controls react to user changes.
            bolAufbau = False
            aktfrmHaupt.Enabled = True
            Me.BringToFront()
            PushRibbonGroup()
        End If
    End Sub

    ''' <summary>
    ''' Builds a new DataView over dtProjekte sorted by Projektkennung, so each call replaces the
    ''' grid's source. A substring filter applies only when chkAlleDaten is unchecked and
    ''' txtBezeichnung is not empty; otherwise every row shows. For example, the text "ab" gives the
    ''' filter Projektkennung LIKE '%ab%'. The label shows the filtered row count.
    ''' </summary>
    Public Sub ListFill()

        Dim strSelect As String = ""
        Dim dvDataView As DataView

        If Not Me.chkAlleDaten.Checked AndAlso Me.txtBezeichnung.Text <> "" Then
            strSelect = "Projektkennung LIKE '%" & EscapeLikeWert(Me.txtBezeichnung.Text) & "%'"
        End If

        dvDataView = New DataView(dtProjekte)
        dvDataView.Sort = "Projektkennung"

        If strSelect <> "" Then
            dvDataView.RowFilter = strSelect
        Else
            dvDataView.RowFilter = String.Empty
        End If

        dvDataView.ApplyDefaultSort = True

        dgProjekt.DataSource = dvDataView

        Me.lblDatensätze.Text = "Prüfbuch: " & dvDataView.Count.ToString

    End Sub
    ''' <summary>
    ''' Makes user text literal inside a DataView LIKE pattern. The wildcards * and %, and the
    ''' brackets themselves, are wrapped in brackets, and single quotes are doubled so the string
    ''' literal stays closed. For example, 50% becomes 50[%] and O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscapeLikeWert(ByVal strWert As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In strWert
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Clears every grid selection, then scans rows in order and activates, selects and scrolls to
    ''' the first row whose IDProjekt text equals strID. If no row matches, nothing stays selected;
    ''' any exception is swallowed.
    ''' </summary>
    Public Sub BringActiveRowIntoView(ByVal strID As String)
        Try
            Dim drMyDataRow As Infragistics.Win.UltraWinGrid.UltraGridRow
            Dim i As Long

            dgProjekt.ActiveRow = Nothing
            dgProjekt.ActiveCell = Nothing
            dgProjekt.Selected.Rows.Clear()
            dgProjekt.Selected.Cells.Clear()
            dgProjekt.Selected.Columns.Clear()

            For i = 0 To dgProjekt.Rows.Count - 1
                drMyDataRow = dgProjekt.Rows(CInt(i))

                If drMyDataRow.Cells.Item("IDProjekt").Value.ToString = strID Then

                    dgProjekt.ActiveRow = drMyDataRow

                    dgProjekt.Selected.Rows.Add(drMyDataRow)
                    dgProjekt.ActiveRowScrollRegion.ScrollRowIntoView(drMyDataRow)
                    Exit For
                End If
            Next
            dgProjekt.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Makes the grid read-only, with one band, whole-row clicks and at most one selected row, and
    ''' hides the two ID columns. IDProjekt stays in the row, though, because other methods read it
    ''' from the cells.
    ''' </summary>
    Private Sub dgProjekt_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgProjekt.InitializeLayout
        '//*** Layout der Anzeige festlegen
        With e.Layout
            .ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
            .Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
            .Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
            .Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            .Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
            .Override.MaxSelectedRows = 1
            .Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
            .Override.RowAppearance.BackColor = Color.FromArgb(245, 245, 245)
            .Override.RowAlternateAppearance.BackColor = Color.FromArgb(245, 245, 224)

            .Bands(0).Columns("IDProjekt").Hidden = True
            .Bands(0).Columns("IDPruefbuch").Hidden = True
            .Bands(0).Columns("Projektkennung").Header.Caption = "Projekt"
            .Bands(0).Columns("Erstelldatum").Header.Caption = "erstellt am"
            .Bands(0).Columns("Projektkennung").Width = 600
            .Bands(0).Columns("Erstelldatum").Width = 80
        End With

    End Sub
    ''' <summary>
    ''' Refreshes before and after clearing, so the grid shows no active or selected row.
    ''' </summary>
    Private Sub MakeProjektSelectionClear()
        Me.dgProjekt.Refresh()
        Me.dgProjekt.ActiveRow = Nothing
        Me.dgProjekt.ActiveCell = Nothing
        Me.dgProjekt.Selected.Rows.Clear()
        Me.dgProjekt.Selected.Cells.Clear()
        Me.dgProjekt.Selected.Columns.Clear()
        Me.dgProjekt.Refresh()
    End Sub
    Private Sub dgProjekt_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgProjekt.DoubleClickRow
        openProjekt(e.Row.Cells("IDProjekt").Text, e.Row.Cells("Projektkennung").Text)
    End Sub
    ''' <summary>
    ''' Shows the assistant modally and reads its results before disposing it. Only when it reports
    ''' a change with a non-empty project ID is the list rebuilt, the new row brought into view and
    ''' the project opened in the editor.
    ''' </summary>
    Private Sub openProjektAssitent()
        MakeProjektSelectionClear()
        Dim frmAssi As New frmProjektAssistent
        frmAssi.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        frmAssi.MaximizeBox = False
        frmAssi.MinimizeBox = False
        frmAssi.ShowInTaskbar = False
        frmAssi.ControlBox = False
        frmAssi.StartPosition = FormStartPosition.CenterParent
        frmAssi.ShowDialog()

        If frmAssi.aktBOLGeaendert And frmAssi.aktSTRIDProjekt <> "" Then
            Dim aktstrIDProjekt As String
            Dim aktstrProjekt As String
            aktstrIDProjekt = frmAssi.aktSTRIDProjekt
            aktstrProjekt = frmAssi.aktSTRProjektkennung
            frmAssi.Dispose()

            MakeStart()
            ListFill()
            BringActiveRowIntoView(aktstrIDProjekt)
            openProjekt(aktstrIDProjekt, aktstrProjekt)
        Else
            frmAssi.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' With an ID, an already open editor for that project is brought to the front instead of
    ''' opening a second one. Without an ID, a new editor always opens. aktINTArt is set to 2 when
    ''' an ID is given and 1 otherwise, and the editor becomes an MDI child of aktfrmHaupt.
    ''' </summary>
    Private Sub openProjekt(Optional ByVal strID As String = "", Optional ByVal strTitel As String = "")
        MakeProjektSelectionClear()
        If strID <> "" Then
            Dim frmTest As Form
            Dim frmCurrent As frmProjekteEingabe
            ' Matches by form Name first, so the cast to frmProjekteEingabe is only made for forms
            ' of that name.
            For Each frmTest In Application.OpenForms
                If frmTest.Name = "frmProjekteEingabe" Then
                    frmCurrent = frmTest
                    If frmCurrent.aktSTRIDProjekt = strID Then
                        frmTest.BringToFront()
                        frmTest.Select()
                        Me.ParentForm.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            Next

        End If

        Dim frmAssi As New frmProjekteEingabe
        If strID <> "" Then
            frmAssi.aktINTArt = 2
            frmAssi.aktSTRIDProjekt = strID
        Else
            frmAssi.aktINTArt = 1
        End If
        frmAssi.MdiParent = aktfrmHaupt
        If strTitel <> "" Then
            frmAssi.Text = strTitel
        End If
        frmAssi.Show()

    End Sub

    Private Sub openPrintProjekt(ByVal strID As String, Optional ByVal strTitel As String = "")
        MakeProjektSelectionClear()
        ' The project and its rows are read as the editor reads them and printed as its A4 print
        ' does; a project without rows, like the editor's fully filtered list, prints nothing.
        Dim structProjekt As ProjektDetail = GetProjekt(strID)
        ' A non-empty strMeldung from GetProjekt is shown as the message, and nothing is printed.
        If structProjekt.strMeldung <> "" Then
            MsgBox(structProjekt.strMeldung)
            Exit Sub
        End If
        Dim dtAusgabe As DataTable = structProjekt.dtDatenProjekt
        If dtAusgabe.Rows.Count = 0 Then Exit Sub
        ' The report reads the additional-book columns the editor adds to its rows.
        dtAusgabe.Columns.Add("ZWert", Type.GetType("System.String"))
        dtAusgabe.Columns.Add("bolZWert", Type.GetType("System.Boolean"))

        ' Wait cursors and the disabled main form cover the report build. On an exception, the
        ' print form is disposed and the main form re-enabled; the cursors are reset in both
        ' cases.
        Me.Cursor = Cursors.WaitCursor
        aktfrmHaupt.Cursor = Cursors.WaitCursor
        Dim frmP As New frmPrint
        Try
            frmP.aktBOLSpeichernErlaubt = True
            frmP.aktBOLDruckenErlaubt = True
            frmP.ShowInTaskbar = False
            frmP.StartPosition = FormStartPosition.CenterParent
            aktfrmHaupt.Enabled = False
            frmP.Show(Me)
            ' Lets the print form paint before the report is built.
            Application.DoEvents()

            MakeProjektPruefbuchReport(structProjekt.Projektkennung, GetPruefbuch(structProjekt.IDPruefbuch).Bezeichnung, dtAusgabe, Me, frmP, False)
        Catch ex As Exception
            frmP.Dispose()
            aktfrmHaupt.Enabled = True
        End Try
        Me.Cursor = Cursors.Default
        aktfrmHaupt.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' After a Yes answer, opens a write connection and deletes the project's rows from
    ''' staProjektExport, then staProjekteDaten, then staProjekte, all in one sequence. OleDb binds
    ''' ? by position, so the parameter names are only labels. If one delete throws, the later ones
    ''' are skipped, but the connection is still closed and the list rebuilt. If the connection
    ''' cannot open, the method returns before touching the list.
    ''' </summary>
    Private Sub deleteDokument(ByVal intID As String)
        If MsgBox("Wollen Sie das ausgewählte Projekt löschen?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Connection anlegen
            Try
                myConnUserData = New OleDbConnection(strConnectionUserWrite)
                myConnUserData.Open()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try


            Try
                Dim strSQL As String
                Dim myCmd As OleDbCommand
                strSQL = "DELETE FROM staProjektExport WHERE IDProjekt= ?"
                myCmd = New OleDbCommand(strSQL, myConnUserData)
                myCmd.Parameters.AddWithValue("@IDProjekt", intID)
                myCmd.ExecuteNonQuery()
                myCmd.Dispose()
                strSQL = "DELETE FROM staProjekteDaten WHERE IDProjekt= ?"
                myCmd = New OleDbCommand(strSQL, myConnUserData)
                myCmd.Parameters.AddWithValue("@IDProjekt", intID)
                myCmd.ExecuteNonQuery()
                myCmd.Dispose()
                strSQL = "DELETE FROM staProjekte WHERE IDProjekt= ?"
                myCmd = New OleDbCommand(strSQL, myConnUserData)
                myCmd.Parameters.AddWithValue("@IDProjekt", intID)
                myCmd.ExecuteNonQuery()
                myCmd.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' Connection schliessen und Resourcen freigeben
            myConnUserData.Close()
            myConnUserData.Dispose()

            ' The list is rebuilt after MakeStart, and selection is cleared again because ListFill
            ' rebinds the grid.
            MakeStart()
            ListFill()
            MakeProjektSelectionClear()
        End If
    End Sub

    ''' <summary>
    ''' Unchecking chkAlleDaten here raises its CheckedChanged handler, which runs ListFill unless
    ''' bolAufbau is True.
    ''' </summary>
    Private Sub FilterLeeren()
        Me.txtBezeichnung.Text = ""
        Me.chkAlleDaten.Checked = False

    End Sub
    ''' <summary>
    ''' The handler's ListFill runs only when the box was checked (after setup), so the explicit
    ''' call makes sure the list is rebuilt even when it was not.
    ''' </summary>
    Private Sub butFilterLeeren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butFilterLeeren.Click
        FilterLeeren()
        ListFill()
    End Sub

    ''' <summary>
    ''' Checking "all data" clears the text filter. bolAufbau is raised so that FilterLeeren's
    ''' unchecking and the re-check below do not re-enter this handler. The trace is: the user
    ''' checks the box, FilterLeeren unchecks it (ignored), the box is re-checked (ignored), and
    ''' ListFill runs once with no filter.
    ''' </summary>
    Private Sub chkAlleDaten_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAlleDaten.CheckedChanged
        If Not bolAufbau Then
            If chkAlleDaten.Checked = True Then
                bolAufbau = True
                FilterLeeren()
                Me.chkAlleDaten.Checked = True
                bolAufbau = False
            End If
            ListFill()
        End If
    End Sub
    ''' <summary>
    ''' Enter (character code 13) applies the text filter. Non-empty text first unchecks "all data"
    ''' without triggering its handler, because ListFill ignores the text while the box is checked.
    ''' </summary>
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBezeichnung.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If sender.text <> "" Then
                If Me.chkAlleDaten.Checked = True Then
                    bolAufbau = True
                    Me.chkAlleDaten.Checked = False
                    bolAufbau = False
                End If
            End If
            ListFill()
        End If


    End Sub
    ''' <summary>
    ''' Any value change drops the "all data" choice quietly and rebuilds the list, but not during
    ''' setup.
    ''' </summary>
    Private Sub cmbIDProjektgruppe_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not bolAufbau Then
            If Me.chkAlleDaten.Checked = True Then
                bolAufbau = True
                Me.chkAlleDaten.Checked = False
                bolAufbau = False
            End If
            ListFill()
        End If
    End Sub
    Private Sub cmbIDProjektgruppe_ItemNotInList(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs)
        ' An empty entry lets focus leave the combo instead of holding it for the invalid value.
        If e.InvalidText = Nothing Or e.InvalidText.Length = 0 Then
            ' The user did not enter a value, therefore just return.
            e.RetainFocus = False
            Return
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list on a value change once setup is done.
    ''' </summary>
    Private Sub optAktiv_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not bolAufbau Then
            ListFill()
        End If
    End Sub
End Class
