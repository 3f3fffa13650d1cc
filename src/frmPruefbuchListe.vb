' Loads the active staPruefbuch rows into a read-only grid and opens a chosen row in a
' frmPruefbuchEingabe child window. Loading is deferred: Load only starts timStart, and its first
' tick disables the main window, fills the list through ListFill, clears any selection and
' activates the ribbon tab. The toolbar's show command and a row double-click both go through
' openPruefbuch. openPruefbuch brings an already open window for the same ID to the front instead
' of creating a second one. ListFill needs dsListFill to exist already, because it disposes it
' first.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports System.Data.OleDb

Public Class frmPruefbuchListe

    Dim myConnData As OleDbConnection
    Dim bolAufbau As Boolean = True
    Dim bolHeadclick As Boolean
    ''' <summary>
    ''' Makes sure the list-building code in timStart_Tick runs only once, even if the timer fires
    ''' again.
    ''' </summary>
    Dim bolFirstStart As Boolean = True
    ''' <summary>
    ''' Created in timStart_Tick before the first ListFill and replaced by every ListFill call; the
    ''' grid binds to this table's default view.
    ''' </summary>
    Private dsListFill As DataSet

    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick
        Dim frmLokalWebUpdateToolbar As frmLokalWebUpdate

        Select Case e.Tool.Key
            Case "frmPruefbuchListeMnuPruefbuchAnzeigen"
                ' Because MaxSelectedRows is 1, the count is 0 or 1 here, so this rejects the case
                ' where no row is selected.
                If dgPruefbuch.Selected.Rows.Count <> 1 Then
                    MsgBox("Bitte wählen Sie ein Dokument aus!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                openPruefbuch(dgPruefbuch.Selected.Rows(0).Cells("IDPruefbuch").Text, dgPruefbuch.Selected.Rows(0).Cells("Bezeichnung").Text)

            Case "mnuDokumentLoeschen"

            Case "mnuDatenUpdateOnline"
                ' The dialog is modal and owned by the main window, and it is disposed explicitly
                ' because ShowDialog does not dispose it on close.
                frmLokalWebUpdateToolbar = New frmLokalWebUpdate
                With frmLokalWebUpdateToolbar
                    .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    .MaximizeBox = False
                    .MinimizeBox = False
                    .ShowInTaskbar = True
                    .ControlBox = False
                    .StartPosition = Windows.Forms.FormStartPosition.CenterParent
                    .ShowDialog(aktfrmHaupt)
                    .Dispose()
                End With
            Case "frmPruefbuchListeMnuBeenden"
                Me.Close()
        End Select
    End Sub


    Public Sub New()
        MyBase.New()
        InitializeComponent()

        Me.Icon = My.Resources.FSVPBIcon
    End Sub

    Public Sub PushRibbonGroup()
        Dim aktTab As RibbonTab
        Try

            '--- aktiven Punkt aktualisieren

            aktTab = Me.MainUltraToolbarsManager.Ribbon.Tabs("Pruefbuch")

            ' Selects the tab that this form's "Pruefbuch" tab is attached to. Any failure, such
            ' as a missing tab key, is swallowed, so the ribbon simply stays as it was.
            aktTab = aktTab.AttachedParentTab

            aktTab.Ribbon.SelectedTab = aktTab
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmPruefbuchListe_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Deferring the work to a timer lets the form appear before the query runs.
        timStart.Enabled = True
        timStart.Start()

    End Sub

    Private Sub timStart_Tick(sender As Object, e As System.EventArgs) Handles timStart.Tick
        If bolFirstStart Then
            bolFirstStart = False

            ' Stopped before any work, so a slow query cannot cause a second tick to start.
            timStart.Stop()
            timStart.Enabled = False

            Me.SuspendLayout()
            Try
                ' Blocks input to the main window while the list is built. An exception from
                ' ListFill is caught below, so the main window is re-enabled even if loading
                ' fails.
                aktfrmHaupt.Enabled = False
                '--- Liste aufbauen
                dsListFill = New DataSet()

                Call ListFill()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Me.Enabled = True

            Me.Refresh()
            Me.ResumeLayout()

            ' Called after binding, so that no row appears selected or active when the list first
            ' shows.
            MakePruefbuchSelectionClear()

            bolAufbau = False

            aktfrmHaupt.Enabled = True

            Me.BringToFront()
            PushRibbonGroup()
        End If
    End Sub

    Public Sub ListFill()
        Dim sqlString As String
        Dim adoDAList As OleDbDataAdapter
        Dim strOrderBy As String

        Try
            ' If Open fails, the connection is disposed and the grid keeps its previous data
            ' source.
            myConnData = New OleDbConnection(strConnectionRead)
            myConnData.Open()
        Catch ex As Exception
            myConnData.Dispose()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        strOrderBy = ""

        ' Disposing and replacing the DataSet means repeated calls do not add rows to an existing
        ' table.
        dsListFill.Dispose()
        dsListFill = New DataSet()

        sqlString = "SELECT IDPruefbuch, Bezeichnung, GueltigAb, GueltigBis"
        sqlString = sqlString & " FROM staPruefbuch"
        ' Only rows whose nAktiv is NULL or 0 are listed.
        sqlString = sqlString & " WHERE (nAktiv IS NULL OR nAktiv = 0)"
        sqlString = sqlString & " ORDER BY Bezeichnung, GueltigAb DESC"

        Try
            adoDAList = New OleDbDataAdapter(sqlString, myConnData)
            adoDAList.Fill(dsListFill, "staPruefbuch")
        Finally
            myConnData.Close()
            myConnData.Dispose()
        End Try

        ' The view sort repeats the SQL ordering: by Bezeichnung, then newest GueltigAb first
        ' within the same Bezeichnung.
        dsListFill.Tables("staPruefbuch").DefaultView.Sort = "Bezeichnung, GueltigAb DESC"
        dgPruefbuch.DataSource = dsListFill.Tables("staPruefbuch").DefaultView
        dsListFill.Tables("staPruefbuch").DefaultView.ApplyDefaultSort = True

    End Sub

    Private Sub dgPruefbuch_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgPruefbuch.InitializeLayout
        e.Layout.ViewStyle = ViewStyle.SingleBand
        e.Layout.Override.AllowAddNew = AllowAddNew.No
        e.Layout.Override.AllowDelete = DefaultableBoolean.False
        e.Layout.Override.AllowUpdate = DefaultableBoolean.False
        e.Layout.Override.RowSelectors = DefaultableBoolean.False
        e.Layout.Override.MaxSelectedRows = 1
        e.Layout.Override.CellClickAction = CellClickAction.RowSelect

        e.Layout.Override.HotTrackRowCellAppearance.BackColor = Color.FromArgb(153, 3, 19)

        ' Hidden from view, but openPruefbuch still reads its cell text as the record ID.
        e.Layout.Bands(0).Columns("IDPruefbuch").Hidden = True

        e.Layout.Bands(0).Columns("Bezeichnung").Header.Caption = "Bezeichnung"
        e.Layout.Bands(0).Columns("GueltigAb").Header.Caption = "Gültig ab"
        e.Layout.Bands(0).Columns("GueltigBis").Header.Caption = "Gültig bis"

        e.Layout.Bands(0).Columns("Bezeichnung").Width = 600
        e.Layout.Bands(0).Columns("GueltigAb").Width = 80
        e.Layout.Bands(0).Columns("GueltigBis").Width = 80

    End Sub

    Private Sub MakePruefbuchSelectionClear()
        dgPruefbuch.Refresh()

        ' The active row and cell are cleared as well as the selections, so a following
        ' double-click or menu action starts with nothing selected.
        dgPruefbuch.ActiveRow = Nothing
        dgPruefbuch.ActiveCell = Nothing
        dgPruefbuch.Selected.Rows.Clear()
        dgPruefbuch.Selected.Cells.Clear()
        dgPruefbuch.Selected.Columns.Clear()
        dgPruefbuch.Refresh()

    End Sub

    Private Sub dgPruefbuch_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgPruefbuch.DoubleClickRow
        openPruefbuch(e.Row.Cells("IDPruefbuch").Text, e.Row.Cells("Bezeichnung").Text)
    End Sub

    Private Sub openPruefbuch(ByVal strID As String, ByVal strTitel As String)
        Dim strIDHelp As String
        Dim frmPruefbuchOpen As frmPruefbuchEingabe
        Dim frmTemp As System.Windows.Forms.Form
        Dim frmPruefbuchEingabeTemp As frmPruefbuchEingabe

        MakePruefbuchSelectionClear()

        ' With an empty ID the search for an open window is skipped, and a new window is always
        ' created.
        If strID <> "" Then
            For Each frmTemp In System.Windows.Forms.Application.OpenForms
                If frmTemp.Name = "frmPruefbuchEingabe" Then
                    frmPruefbuchEingabeTemp = CType(frmTemp, frmPruefbuchEingabe)
                    strIDHelp = frmPruefbuchEingabeTemp.aktSTRIDPruefbuch
                    ' Example: if ID "17" is already open, that window is brought forward and the
                    ' method returns without creating a new one.
                    If strIDHelp = strID Then
                        frmTemp.BringToFront()
                        frmTemp.Select()
                        Me.ParentForm.Cursor = Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                End If
            Next
        End If

        frmPruefbuchOpen = New frmPruefbuchEingabe()
        frmPruefbuchOpen.aktINTArt = 2
        frmPruefbuchOpen.aktSTRIDPruefbuch = strID
        ' The new window becomes an MDI sibling of this list, under the same parent form.
        frmPruefbuchOpen.MdiParent = Me.ParentForm
        ' When the title is empty, the new form keeps its default caption.
        If strTitel <> "" Then
            frmPruefbuchOpen.Text = strTitel
        End If
        frmPruefbuchOpen.Show()

    End Sub

End Class
