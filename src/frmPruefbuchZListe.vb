' Lists the active entries of staPruefbuchZ in a read-only, single-selection grid, and routes
' create, edit, copy and delete commands from the ribbon and from double-clicks. The data is
' loaded by a timer that starts after Load. While the list is built, the timer disables the main
' window, then clears the selection and switches the ribbon to the tab that holds this form's
' group. ListFill reads the rows and adds a Pruefbuch display name looked up in dtPruefbuch.
' openPruefbuchZ reuses an open editor for the same ID. deleteSammlung removes the detail rows,
' then the header row, and then reloads the list.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid


Public Class frmPruefbuchZListe
    ''' <summary>
    ''' Shared by ListFill and deleteSammlung: each call assigns a new connection and closes and
    ''' disposes it again.
    ''' </summary>
    Private myConnUserData As OleDbConnection
    ''' <summary>
    ''' True until the timer has finished the first build of the list.
    ''' </summary>
    Private bolAufbau As Boolean = True
    Private bolHeadclick As Boolean
    ''' <summary>
    ''' Guards timer ticks so the initial load runs only once.
    ''' </summary>
    Private bolFirstStart As Boolean = True

    ''' <summary>
    ''' Holds the table bound to the grid; ListFill disposes it and creates a new one on each call.
    ''' </summary>
    Private dsListFill As DataSet

    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick
        ' Edit, copy and delete need exactly one selected row. Because the grid allows at most
        ' one, this check in practice rejects an empty selection.
        Select Case e.Tool.Key
            Case "frmPruefbuchZListeMnuPruefbuchZErstellen"
                openPruefbuchZ("", "")

            Case "frmPruefbuchZListeMnuPruefbuchZBearbeiten"
                If dgPruefbuchZ.Selected.Rows.Count <> 1 Then
                    MsgBox("Bitte wählen Sie eine Sammlung aus!", MsgBoxStyle.Information)
                    Exit Select
                End If

                openPruefbuchZ(dgPruefbuchZ.Selected.Rows(0).Cells("IDPruefbuchZ").Text, dgPruefbuchZ.Selected.Rows(0).Cells("Bezeichnung").Text)

            Case "frmPruefbuchZListeMnuPruefbuchZKopieren"
                If dgPruefbuchZ.Selected.Rows.Count <> 1 Then
                    MsgBox("Bitte wählen Sie eine Sammlung aus!", MsgBoxStyle.Information)
                    Exit Select
                End If

                ' A copy passes no title, so the editor keeps its default caption. bolCopy makes
                ' openPruefbuchZ skip the reuse of an open editor and always open a new window.
                openPruefbuchZ(dgPruefbuchZ.Selected.Rows(0).Cells("IDPruefbuchZ").Text, "", True)

            Case "frmPruefbuchZListeMnuPruefbuchZLoeschen"
                If dgPruefbuchZ.Selected.Rows.Count <> 1 Then
                    MsgBox("Bitte wählen Sie eine Sammlung aus!", MsgBoxStyle.Information)
                    Exit Select
                End If

                deleteSammlung(dgPruefbuchZ.Selected.Rows(0).Cells("IDPruefbuchZ").Text)

            Case "mnuDokumentLoeschen"
            Case "frmPruefbuchZListeMnuBeenden"
                Me.Close()
        End Select
    End Sub

    Sub New()
        InitializeComponent()

        Me.Icon = My.Resources.FSVPBIcon
    End Sub

    Sub PushRibbonGroup()
        Try
            Dim tabActive As Infragistics.Win.UltraWinToolbars.RibbonTab
            Dim tabFrist As Infragistics.Win.UltraWinToolbars.RibbonTab

            ' Selects the parent tab of the "PruefbuchZusatz" tab rather than that tab itself. Any
            ' failure, such as a missing tab, is silently ignored.
            tabFrist = MainUltraToolbarsManager.Ribbon.Tabs("PruefbuchZusatz")

            tabActive = tabFrist.AttachedParentTab

            tabActive.Ribbon.SelectedTab = tabActive

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmPruefbuchZListe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loading is deferred to the timer so the form appears before the database work starts.
        Me.timStart.Enabled = True
        Me.timStart.Start()
    End Sub

    Private Sub timStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timStart.Tick
        ' A tick can arrive before Stop takes effect; the flag keeps the build from running twice.
        If Not Me.bolFirstStart Then Exit Sub

        Me.bolFirstStart = False
        Me.timStart.Stop()
        Me.timStart.Enabled = False

        Me.SuspendLayout()

        Try
            ' The main window stays disabled only while ListFill runs. An exception is shown and
            ' then execution continues, so the window is re-enabled below.
            aktfrmHaupt.Enabled = False

            ' ListFill calls Dispose on dsListFill first, so the field must not be Nothing when
            ' ListFill is called.
            dsListFill = New DataSet()
            ListFill()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Me.Enabled = True

        Me.Refresh()
        Me.ResumeLayout()

        ' Clears the selection after binding so no row starts out selected.
        Call MakePruefbuchZSelectionClear()

        Me.bolAufbau = False

        aktfrmHaupt.Enabled = True
        Me.BringToFront()

        PushRibbonGroup()
    End Sub

    Sub ListFill()
        Dim cmd As OleDbDataAdapter
        Dim strSQL As String
        Dim strSort As String
        Dim myExc As Exception

        Try
            myConnUserData = New OleDbConnection(strConnectionUserRead)
            ' If the connection fails to open, the message is shown and the grid keeps its
            ' previous contents.
            myConnUserData.Open()
        Catch excAcc As Exception
            myExc = excAcc
            myConnUserData.Dispose()

            MsgBox(myExc.Message)
            Exit Sub
        End Try

        strSort = ""

        dsListFill.Dispose()
        dsListFill = New DataSet

        strSQL = "SELECT IDPruefbuchZ, IDPruefbuch, Bezeichnung"
        strSQL &= " FROM staPruefbuchZ"
        ' Only rows whose nAktiv is NULL or 0 are listed.
        strSQL &= " WHERE (nAktiv IS NULL OR nAktiv = 0)"
        strSQL &= " ORDER BY Bezeichnung"

        cmd = New OleDbDataAdapter(strSQL, myConnUserData)
        Try
            cmd.Fill(dsListFill, "staPruefbuchZ")
        Finally
            cmd.Dispose()
            myConnUserData.Close()
            myConnUserData.Dispose()
        End Try

        ' The Pruefbuch column is filled after the fill. For IDPruefbuch 7 the filter is
        ' IDPruefbuch='7', and the Bezeichnung of the first match is used. Rows with an empty
        ' IDPruefbuch or no match keep DBNull.
        dsListFill.Tables("staPruefbuchZ").Columns.Add("Pruefbuch", Type.GetType("System.String"))

        For Each r As DataRow In dsListFill.Tables("staPruefbuchZ").Rows
            If r("IDPruefbuch").ToString <> "" Then
                Dim ra() As DataRow
                ra = dtPruefbuch.Select("IDPruefbuch='" & r("IDPruefbuch") & "'")

                If ra.Length > 0 Then
                    Dim rpb As DataRow
                    rpb = ra(0)

                    r("Pruefbuch") = rpb("Bezeichnung")
                End If
            End If
        Next

        ' Marks the looked-up values as unchanged, so the rows do not show as Modified.
        dsListFill.Tables("staPruefbuchZ").AcceptChanges()

        ' Adds Pruefbuch as a secondary key; the SQL orders by Bezeichnung only.
        dsListFill.Tables("staPruefbuchZ").DefaultView.Sort = "Bezeichnung, Pruefbuch"

        Me.dgPruefbuchZ.DataSource = dsListFill.Tables("staPruefbuchZ").DefaultView
        dsListFill.Tables("staPruefbuchZ").DefaultView.ApplyDefaultSort = True
    End Sub

    ''' <summary>
    ''' Clears the selection, then scans the rows linearly for the first row whose IDPruefbuchZ text
    ''' equals strID. That row is activated, selected and scrolled into view. If no row matches,
    ''' nothing stays selected. Errors are ignored.
    ''' </summary>
    Public Sub BringActiveRowIntoView(ByVal strID As String)
        Dim rowTMP As UltraGridRow
        Dim lngRowsCount As Long

        Try
            dgPruefbuchZ.ActiveRow = Nothing
            dgPruefbuchZ.ActiveCell = Nothing
            Me.dgPruefbuchZ.Selected.Rows.Clear()
            Me.dgPruefbuchZ.Selected.Cells.Clear()
            Me.dgPruefbuchZ.Selected.Columns.Clear()

            For lngRowsCount = 0 To dgPruefbuchZ.Rows.Count - 1
                rowTMP = dgPruefbuchZ.Rows(lngRowsCount)

                If rowTMP.Cells("IDPruefbuchZ").Value.ToString = strID Then
                    dgPruefbuchZ.ActiveRow = rowTMP
                    Me.dgPruefbuchZ.Selected.Rows.Add(rowTMP)
                    dgPruefbuchZ.ActiveRowScrollRegion.ScrollRowIntoView(rowTMP)
                    Exit For
                End If
            Next

            dgPruefbuchZ.Refresh()
        Catch excLay As Exception
        End Try
    End Sub

    Private Sub dgPruefbuchZ_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgPruefbuchZ.InitializeLayout
        ' Configures a flat, read-only grid where a click selects the whole row. The ID columns
        ' are kept for lookups but hidden from view.
        e.Layout.ViewStyle = Infragistics.Win.UltraWinGrid.ViewStyle.SingleBand
        e.Layout.Override.AllowAddNew = AllowAddNew.No
        e.Layout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.False
        e.Layout.Override.MaxSelectedRows = 1
        e.Layout.Override.CellClickAction = CellClickAction.RowSelect
        e.Layout.Override.HotTrackRowCellAppearance.BackColor = Color.FromArgb(153, 3, 19)

        e.Layout.Bands(0).Columns("IDPruefbuchZ").Hidden = True
        e.Layout.Bands(0).Columns("IDPruefbuch").Hidden = True

        e.Layout.Bands(0).Columns("Bezeichnung").Header.Caption = "Bezeichnung"
        e.Layout.Bands(0).Columns("Pruefbuch").Header.Caption = "Prüfbuch"

        e.Layout.Bands(0).Columns("Bezeichnung").Width = 400
        e.Layout.Bands(0).Columns("Pruefbuch").Width = 400

    End Sub

    Private Sub MakePruefbuchZSelectionClear()
        ' The grid is refreshed both before and after the selection is cleared.
        Me.dgPruefbuchZ.Refresh()
        Me.dgPruefbuchZ.ActiveRow = Nothing
        Me.dgPruefbuchZ.ActiveCell = Nothing
        Me.dgPruefbuchZ.Selected.Rows.Clear()
        Me.dgPruefbuchZ.Selected.Cells.Clear()
        Me.dgPruefbuchZ.Selected.Columns.Clear()
        Me.dgPruefbuchZ.Refresh()
    End Sub

    Private Sub dgPruefbuchZ_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgPruefbuchZ.DoubleClickRow
        ' A double-click behaves like the edit command: the row's ID is passed, with its
        ' Bezeichnung as the window title.
        openPruefbuchZ(e.Row.Cells("IDPruefbuchZ").Text, e.Row.Cells("Bezeichnung").Text)
    End Sub

    Private Sub openPruefbuchZ(ByVal strID As String, ByVal strTitel As String, Optional ByVal bolCopy As Boolean = False)

        ' The list selection is cleared before any editor is opened or brought forward.
        Call MakePruefbuchZSelectionClear()

        ' An open editor for the same ID is brought forward instead of opening a second one. New
        ' entries and copies always get a new window.
        If strID <> "" And Not bolCopy Then
            For Each frmact As System.Windows.Forms.Form In Application.OpenForms
                If frmact.Name = "frmPruefbuchZEingabe" Then
                    Dim frmEingabe As Global.QuadeRex.frmPruefbuchZEingabe
                    frmEingabe = frmact

                    If frmEingabe.aktSTRIDPruefbuchZ = strID Then
                        frmact.BringToFront()
                        frmact.Select()

                        Me.ParentForm.Cursor = Cursors.Default

                        Exit Sub
                    End If
                End If
            Next
        End If

        Dim frm As Global.QuadeRex.frmPruefbuchZEingabe

        frm = New Global.QuadeRex.frmPruefbuchZEingabe()
        frm.bolCopy = bolCopy

        ' Art 2 is used whenever an ID is given, for both edit and copy; Art 1 is used for a new
        ' entry with an empty ID.
        If strID <> "" Then
            frm.aktINTArt = 2
            frm.aktSTRIDPruefbuchZ = strID
        Else
            frm.aktINTArt = 1
        End If

        frm.MdiParent = aktfrmHaupt

        ' The title is set only for edits; new entries and copies keep the editor's default
        ' caption.
        If strTitel <> "" Then
            frm.Text = strTitel
        End If

        frm.Show()
    End Sub

    ''' <summary>
    ''' The ID is passed as a string, despite the parameter name. Nothing happens unless the user
    ''' answers Yes.
    ''' </summary>
    Private Sub deleteSammlung(ByVal intID As String)
        If MsgBox("Wollen Sie das ausgewählte Sammlung löschen?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

        Dim strSQL As String

        Try
            myConnUserData = New OleDbConnection(strConnectionUserWrite)
            myConnUserData.Open()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try
            ' The rows in staPruefbuchZDaten are deleted before their header row in staPruefbuchZ.
            ' The ID is bound to the positional ? parameter.
            strSQL = "DELETE FROM staPruefbuchZDaten WHERE IDPruefbuchZ= ?"
            Dim dbCommand As New OleDbCommand(strSQL, myConnUserData)
            dbCommand.Parameters.AddWithValue("@IDPruefbuchZ", intID)
            dbCommand.ExecuteNonQuery()
            dbCommand.Dispose()

            strSQL = "DELETE FROM staPruefbuchZ WHERE IDPruefbuchZ= ?"
            Dim dbCommand2 As New OleDbCommand(strSQL, myConnUserData)
            dbCommand2.Parameters.AddWithValue("@IDPruefbuchZ", intID)
            dbCommand2.ExecuteNonQuery()
            dbCommand2.Dispose()

        Catch ex As Exception
            ' If either delete fails, the message is shown and the code still closes the
            ' connection and reloads. The list then shows whatever the database now holds.
            MsgBox(ex.Message)
        End Try

        myConnUserData.Close()
        myConnUserData.Dispose()

        'Prüfbuchtabelle neu erstellen
        MakeStart()

        ' Reloads the grid from the database after MakeStart, then clears the selection so the
        ' deleted row's position is not left active.
        ListFill()
        Call MakePruefbuchZSelectionClear()
    End Sub


End Class
