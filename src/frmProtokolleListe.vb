' Lists the files in the protocol folder named by strSYSDirectoryProtokolle in a read-only grid
' and lets the user copy one or all of them into a chosen folder. On load, a one-shot timer
' creates dsOrdner. MakeDatenlesen then runs a fixed sequence: Datenlesen rebuilds the table from
' disk, ListfillOrdnerDaten binds and lays out the grid, and MakePruefbuchDatenSelectionClear
' clears the selection and shows the row count. The same sequence runs again when the update
' dialog leaves the status "Update". Double-click and the edit button both pass the row's
' generated ID to openPruefbuchDaten, which copies that single file and opens the copy.
Imports System.ComponentModel
Imports System.Data.DataColumn
Imports System.Reflection
Imports System.Drawing.Printing
Imports C1.C1Zip
Imports System.IO
Imports C1.C1Excel
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars

Public Class frmProtokolleListe

    ''' <summary>
    ''' True while the timer tick builds the form's data, and set back to False once the first read
    ''' and layout are done.
    ''' </summary>
    Private bolAufbau As Boolean = True
    ''' <summary>
    ''' Holds the single table "dtOrdner" that backs the grid. It is created in timStart_Tick and
    ''' replaced on every Datenlesen call, so it must exist before the first read.
    ''' </summary>
    Private dsOrdner As DataSet
    Private bolGesperrt As Boolean
    Private bolHeadclick As Boolean
    Private strOrg As String
    ''' <summary>
    ''' Set in timStart_Tick so that the next Activated event clears the grid selection once more.
    ''' </summary>
    Private bolFirstTime As Boolean
    ''' <summary>
    ''' Guards timStart_Tick so the initial read runs only on the first tick.
    ''' </summary>
    Private bolFirstStart As Boolean = True
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Icon = My.Resources.FSVPBIcon

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Handles ribbon tools by key; any other key does nothing.
    ''' </summary>
    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick
        Select Case e.Tool.Key
            Case "frmProtokolleListeMnuBeenden"
                Me.Close()
            Case "mnuProtokolleAktualisieren"
                ' The update dialog is opened only when FormIsLoaded returns False for "frmInfo".
                If FormIsLoaded("frmInfo", Me) = False Then
                    Dim neuerDownload As New frmProtokollUpdate
                    ' The same pur instance is handed to the dialog and its Status is read after
                    ' the dialog closes, so the outcome travels back through that object.
                    Dim pur As New clsLizenzPur("", "", "", "", "")
                    neuerDownload.aktLizenzPur = pur
                    neuerDownload.MaximizeBox = False
                    neuerDownload.MinimizeBox = False
                    neuerDownload.ShowInTaskbar = True
                    neuerDownload.ControlBox = False
                    neuerDownload.StartPosition = FormStartPosition.CenterScreen
                    neuerDownload.TopMost = True
                    neuerDownload.ShowDialog()
                    neuerDownload.Dispose()
                    ' Only the status "Update" reloads the folder; any other value leaves the grid
                    ' as it is.
                    Select Case pur.Status
                        Case "Update"
                            MakeDatenlesen()
                    End Select
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The three steps must run in this order: the grid binds to the table rebuilt by Datenlesen,
    ''' and the layout and count step needs the bound columns.
    ''' </summary>
    Public Sub MakeDatenlesen()
        Me.Datenlesen()
        'Fill Datasets
        Me.ListfillOrdnerDaten()
        'Selctionclear Datasets
        Me.MakePruefbuchDatenSelectionClear()
    End Sub

    Private Sub Datenlesen()
        ' Disposes the previous DataSet before building a new one, so dsOrdner must not be Nothing
        ' on entry. The grid is rebound to the new table afterwards in ListfillOrdnerDaten.
        dsOrdner.Dispose()
        dsOrdner = New DataSet

        dsOrdner.Tables.Add("dtOrdner")
        ' Every column is a string, so sorting in the grid compares sizes and dates as text rather
        ' than as numbers or dates.
        dsOrdner.Tables("dtOrdner").Columns.Add(New DataColumn("IDDateiname", Type.GetType("System.String")))
        dsOrdner.Tables("dtOrdner").Columns.Add(New DataColumn("Dateiname", Type.GetType("System.String")))
        dsOrdner.Tables("dtOrdner").Columns.Add(New DataColumn("Endung", Type.GetType("System.String")))
        dsOrdner.Tables("dtOrdner").Columns.Add(New DataColumn("Groesse", Type.GetType("System.String")))
        dsOrdner.Tables("dtOrdner").Columns.Add(New DataColumn("Aenderung", Type.GetType("System.String")))
        dsOrdner.Tables("dtOrdner").Columns.Add(New DataColumn("Pfad", Type.GetType("System.String")))
        dsOrdner.Tables("dtOrdner").DefaultView.Sort = "Dateiname, Endung"
        ' Any error while listing the folder is shown to the user. The table keeps the rows added
        ' so far and may stay empty.
        Try
            Dim newRow As DataRow
            ' GetFiles returns only the files directly in the folder, of any extension; subfolders
            ' are not listed.
            Dim objDir As New DirectoryInfo(strSYSDirectoryProtokolle)
            Dim strEndung As String
            Dim strDatei As String
            For Each objfile As FileInfo In objDir.GetFiles
                strDatei = objfile.Name
                strEndung = objfile.Extension
                ' FileInfo.Extension includes the leading dot, so ".pdf" becomes "pdf", and a file
                ' without an extension gets an empty type.
                strEndung = Replace(strEndung, ".", "")
                newRow = dsOrdner.Tables("dtOrdner").NewRow
                newRow.BeginEdit()
                ' A fresh GUID is generated per row on every read, so IDs differ after each
                ' reload. They only link a grid row to its table row within one listing.
                newRow.Item("IDDateiname") = Guid.NewGuid().ToString()
                newRow.Item("Dateiname") = strDatei
                newRow.Item("Endung") = strEndung
                ' Sizes are shown in whole kilobytes. For example, 5000 bytes gives 4.88, which
                ' CInt rounds to 5 and shows as "5 KB", while 3,000,000 bytes gives 2930 with the
                ' current culture's group separator. Anything up to 1024 bytes, including empty
                ' files, shows "1 KB".
                If objfile.Length / 1024 > 1 Then
                    newRow.Item("Groesse") = Format(CInt(objfile.Length / 1024), "#,##0") + " KB"
                Else
                    newRow.Item("Groesse") = "1 KB"
                End If
                ' The last write time is stored as day.month.year text.
                newRow.Item("Aenderung") = Format(objfile.LastWriteTime, "dd.MM.yyyy")
                ' The full path stays hidden in the grid and is the source for every copy.
                newRow.Item("Pfad") = objfile.FullName
                newRow.EndEdit()
                dsOrdner.Tables("dtOrdner").Rows.Add(newRow)

            Next


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Binds the grid to the sorted DefaultView and sets the band and column layout. The hidden
    ''' columns keep the ID and path out of view, but their values can still be read from the row
    ''' cells.
    ''' </summary>
    Public Sub ListfillOrdnerDaten()

        dsOrdner.Tables("dtOrdner").DefaultView.Sort = "Dateiname, Endung"
        ' Marks all freshly added rows as unchanged before binding.
        dsOrdner.Tables("dtOrdner").AcceptChanges()
        dgOrdner.DataSource = dsOrdner.Tables("dtOrdner").DefaultView

        With dgOrdner.DisplayLayout.Bands(0)
            .Override.AllowColMoving = AllowColMoving.NotAllowed
            .Override.AllowColSwapping = AllowColSwapping.NotAllowed
            .Override.AllowGroupBy = DefaultableBoolean.False
            .Override.WrapHeaderText = DefaultableBoolean.False
            ' Header clicks sort by several columns; until then, the view's default order by name,
            ' then type, applies.
            .Override.HeaderClickAction = HeaderClickAction.SortMulti
            .Override.SelectTypeCol = SelectType.None
        End With

        With dgOrdner.DisplayLayout.Bands(0).Columns
            .Item("IDDateiname").Hidden = True
            .Item("Pfad").Hidden = True

            .Item("Dateiname").Header.Caption = "Name"
            .Item("Dateiname").Header.Appearance.TextHAlign = HAlign.Left
            .Item("Dateiname").Header.Appearance.TextVAlign = VAlign.Middle
            .Item("Dateiname").CellAppearance.TextHAlign = HAlign.Left
            .Item("Dateiname").Header.FixedHeaderIndicator = FixedHeaderIndicator.None
            .Item("Dateiname").PerformAutoResize()


            .Item("Endung").Header.Caption = "Typ"
            .Item("Endung").Header.Appearance.TextHAlign = HAlign.Left
            .Item("Endung").Header.Appearance.TextVAlign = VAlign.Middle
            .Item("Endung").CellAppearance.TextHAlign = HAlign.Left
            .Item("Endung").Header.FixedHeaderIndicator = FixedHeaderIndicator.None
            .Item("Endung").PerformAutoResize()

            .Item("Groesse").Header.Caption = "Größe"
            .Item("Groesse").Header.Appearance.TextHAlign = HAlign.Right
            .Item("Groesse").Header.Appearance.TextVAlign = VAlign.Middle
            .Item("Groesse").CellAppearance.TextHAlign = HAlign.Right
            .Item("Groesse").Header.FixedHeaderIndicator = FixedHeaderIndicator.None
            .Item("Groesse").PerformAutoResize()

            .Item("Aenderung").Header.Caption = "Änderungsdatum"
            .Item("Aenderung").Header.Appearance.TextHAlign = HAlign.Right
            .Item("Aenderung").Header.Appearance.TextVAlign = VAlign.Middle
            .Item("Aenderung").CellAppearance.TextHAlign = HAlign.Right
            .Item("Aenderung").Header.FixedHeaderIndicator = FixedHeaderIndicator.None
            .Item("Aenderung").PerformAutoResize()

        End With

        ' Rows may be resized freely, and columns auto-size to the visible rows.
        dgOrdner.DisplayLayout.Override.RowSizing = RowSizing.AutoFree
        dgOrdner.DisplayLayout.Override.ColumnAutoSizeMode = ColumnAutoSizeMode.VisibleRows
    End Sub

    ''' <summary>
    ''' Clears the active row, the active cell and every selection, reapplies the same column
    ''' captions and alignment as ListfillOrdnerDaten, and updates the record count label. It also
    ''' runs on the first Activated event after startup.
    ''' </summary>
    Private Sub MakePruefbuchDatenSelectionClear()

        dgOrdner.Refresh()
        dgOrdner.ActiveRow = Nothing
        dgOrdner.ActiveCell = Nothing
        dgOrdner.Selected.Rows.Clear()
        dgOrdner.Selected.Cells.Clear()
        dgOrdner.Selected.Columns.Clear()

        With dgOrdner.DisplayLayout.Bands(0).Columns
            .Item("IDDateiname").Hidden = True
            .Item("Pfad").Hidden = True

            .Item("Dateiname").Header.Caption = "Name"
            .Item("Dateiname").Header.Appearance.TextHAlign = HAlign.Left
            .Item("Dateiname").Header.Appearance.TextVAlign = VAlign.Middle
            .Item("Dateiname").CellAppearance.TextHAlign = HAlign.Left
            .Item("Dateiname").Header.FixedHeaderIndicator = FixedHeaderIndicator.None
            .Item("Dateiname").PerformAutoResize()


            .Item("Endung").Header.Caption = "Typ"
            .Item("Endung").Header.Appearance.TextHAlign = HAlign.Left
            .Item("Endung").Header.Appearance.TextVAlign = VAlign.Middle
            .Item("Endung").CellAppearance.TextHAlign = HAlign.Left
            .Item("Endung").Header.FixedHeaderIndicator = FixedHeaderIndicator.None
            .Item("Endung").PerformAutoResize()

            .Item("Groesse").Header.Caption = "Größe"
            .Item("Groesse").Header.Appearance.TextHAlign = HAlign.Right
            .Item("Groesse").Header.Appearance.TextVAlign = VAlign.Middle
            .Item("Groesse").CellAppearance.TextHAlign = HAlign.Right
            .Item("Groesse").Header.FixedHeaderIndicator = FixedHeaderIndicator.None
            .Item("Groesse").PerformAutoResize()

            .Item("Aenderung").Header.Caption = "Änderungsdatum"
            .Item("Aenderung").Header.Appearance.TextHAlign = HAlign.Right
            .Item("Aenderung").Header.Appearance.TextVAlign = VAlign.Middle
            .Item("Aenderung").CellAppearance.TextHAlign = HAlign.Right
            .Item("Aenderung").Header.FixedHeaderIndicator = FixedHeaderIndicator.None
            .Item("Aenderung").PerformAutoResize()

        End With

        ' Counts all table rows, i.e. the number of files found.
        lblDatensaetze.Text = "Datensätze: " & dsOrdner.Tables("dtOrdner").Rows.Count

        dgOrdner.Refresh()
    End Sub


    ''' <summary>
    ''' Makes the grid read-only, with no adding, deleting or editing, and a cell click selects the
    ''' whole row. Rows alternate between two light background colours.
    ''' </summary>
    Private Sub dgOrdner_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgOrdner.InitializeLayout

        e.Layout.GroupByBox.Hidden = True
        e.Layout.ViewStyle = ViewStyle.SingleBand
        e.Layout.Override.AllowAddNew = AllowAddNew.No
        e.Layout.Override.AllowDelete = DefaultableBoolean.False
        e.Layout.Override.AllowUpdate = DefaultableBoolean.False
        e.Layout.Override.RowSelectors = DefaultableBoolean.False
        e.Layout.Override.MaxSelectedRows = 0
        e.Layout.Override.CellClickAction = CellClickAction.RowSelect
        e.Layout.Override.RowAppearance.BackColor = Color.FromArgb(245, 245, 245)
        e.Layout.Override.RowAlternateAppearance.BackColor = Color.FromArgb(245, 245, 224)

    End Sub

    Private Sub dgOrdner_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles dgOrdner.InitializeRow


    End Sub

    Private Sub BringActiveRowIntoView(ByVal strID As String)

    End Sub

    ''' <summary>
    ''' Selects the parent ribbon tab that the form's "ProtokolleListe" tab is attached to. Any
    ''' error, such as a missing tab or no parent tab, is ignored.
    ''' </summary>
    Public Sub PushRibbonGroup()
        Try
            Dim pBaseTab As Infragistics.Win.UltraWinToolbars.RibbonTab = MainUltraToolbarsManager.Ribbon.Tabs("ProtokolleListe")
            Dim pRibbonTab As Infragistics.Win.UltraWinToolbars.RibbonTab = pBaseTab.AttachedParentTab
            pRibbonTab.Ribbon.SelectedTab = pRibbonTab
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each activation reselects the ribbon tab; only the first activation after the startup tick
    ''' also clears the grid selection.
    ''' </summary>
    Private Sub frmProtokolleListe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bolFirstTime Then
            MakePruefbuchDatenSelectionClear()
            bolFirstTime = False
            Me.PushRibbonGroup()
        Else
            Me.PushRibbonGroup()
        End If
    End Sub

    Private Sub frmProtokolleListe_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Loading is deferred to timStart, so the form can appear before the folder is read.
    ''' </summary>
    Private Sub frmProtokolleListe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.timStart.Enabled = True
        Me.timStart.Start()
    End Sub

    Private Sub timStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timStart.Tick
        ' The tick stops the timer at once, so the read below runs a single time even if further
        ' ticks were queued.
        If bolFirstStart = True Then
            bolFirstStart = False
            Me.timStart.Stop()
            Me.timStart.Enabled = False

            bolFirstTime = True
            bolAufbau = True

            dsOrdner = New DataSet
            Me.SuspendLayout()


            'Daten einlesen
            Try

                ' The main form is disabled while reading and is re-enabled below in every case,
                ' because exceptions from the read are caught and shown first.
                aktfrmHaupt.Enabled = False
                'Datensätze einlesen
                Me.MakeDatenlesen()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            Me.Enabled = True
            Me.Refresh()
            ' Pairs with the SuspendLayout call above.
            Me.ResumeLayout()

            bolAufbau = False

            aktfrmHaupt.Enabled = True
            Me.BringToFront()
            Me.PushRibbonGroup()
        End If
    End Sub


    Private Sub frmPersonenEingabe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    Private Sub dgOrdner_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgOrdner.DoubleClickRow
        ' The hidden ID identifies the row, and openPruefbuchDaten looks it up in the table.
        openPruefbuchDaten(e.Row.Cells("IDDateiname").Text)
    End Sub

    Private Sub butEditPruefbuchDaten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butEditPruefbuchDaten.Click
        ' Exactly one selected row is required; none or several show the hint.
        If dgOrdner.Selected.Rows.Count <> 1 Then
            MsgBox("Bitte wählen Sie einen Datensatz aus!", MsgBoxStyle.Information)
        Else
            openPruefbuchDaten(dgOrdner.Selected.Rows(0).Cells("IDDateiname").Text)
        End If

    End Sub

    ''' <summary>
    ''' Copies every listed file into the chosen folder under its own name. A file already present
    ''' there is skipped without notice, and the closing message is shown regardless.
    ''' </summary>
    Private Sub butProtokolleKomplett_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butProtokolleKomplett.Click
        Dim fbd As New FolderBrowserDialog
        fbd.ShowNewFolderButton = False
        fbd.Description = "Wohin soll das Protokoll gespeichert werden?"
        If fbd.ShowDialog() = Global.System.Windows.Forms.DialogResult.OK Then
            ' Walks the table's rows in the order they were read, not in the grid's sort order.
            For Each drIst As DataRow In dsOrdner.Tables("dtOrdner").Rows
                If File.Exists(System.IO.Path.Combine(fbd.SelectedPath, drIst.Item("Dateiname").ToString)) = True Then
                Else
                    File.Copy(drIst.Item("Pfad").ToString, System.IO.Path.Combine(fbd.SelectedPath, drIst.Item("Dateiname").ToString))
                End If
            Next
            MessageBox.Show("Alle Protokolle wurden in das ausgewählte Verzeichnis kopiert.", "Protokolle kopieren", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Finds the row by its generated ID; an unknown ID does nothing. The copy is refused if a file
    ''' of that name already exists in the target folder, so nothing is overwritten.
    ''' </summary>
    Private Sub openPruefbuchDaten(ByVal strID As String)
        ' The ID is a GUID string without quotes, so it can be placed in the filter expression
        ' directly.
        Dim dr() As DataRow = dsOrdner.Tables("dtOrdner").Select("IDDateiname='" & strID & "'")
        If dr.Length > 0 Then

            Dim drAktuell As DataRow = dr(0)

            Dim fbd As New FolderBrowserDialog
            fbd.ShowNewFolderButton = False
            fbd.Description = "Wohin soll das Protokoll gespeichert werden?"
            If fbd.ShowDialog() = Global.System.Windows.Forms.DialogResult.OK Then
                If File.Exists(System.IO.Path.Combine(fbd.SelectedPath, drAktuell.Item("Dateiname").ToString)) = True Then
                    MessageBox.Show("Das Protokoll ist in dem ausgewählten Ordner bereits vorhanden und kann daher nicht kopiert werden.", "Protokolle", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    File.Copy(drAktuell.Item("Pfad").ToString, System.IO.Path.Combine(fbd.SelectedPath, drAktuell.Item("Dateiname").ToString))
                    ' The copy is opened through MakeProcessStart only after confirming that it
                    ' exists at the target path.
                    If File.Exists(System.IO.Path.Combine(fbd.SelectedPath, drAktuell.Item("Dateiname").ToString)) = True Then
                        MakeProcessStart(IO.Path.Combine(fbd.SelectedPath, drAktuell.Item("Dateiname").ToString))

                    Else
                        MessageBox.Show("Das Protokoll konnte nicht kopiert werden.", "Protokolle", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub butBeenden_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks up an instance property of this form by name, ignoring case and visibility, and
    ''' returns its value when it is a Control, otherwise Nothing. Visual Basic exposes controls
    ''' declared WithEvents as properties, so designer controls can be found this way.
    ''' </summary>
    Public Overridable Function FindControl(ByVal Name As String) As Control
        Dim pr As System.Reflection.PropertyInfo = Me.GetType.GetProperty(Name, System.Reflection.BindingFlags.IgnoreCase _
                                                                        Or System.Reflection.BindingFlags.Instance _
                                                                        Or System.Reflection.BindingFlags.Public _
                                                                        Or System.Reflection.BindingFlags.NonPublic)
        If pr IsNot Nothing Then
            Dim obj As Object = pr.GetValue(Me, Nothing)
            If TypeOf obj Is Control Then
                Return DirectCast(obj, Control)
            End If
        End If
        Return Nothing
    End Function
End Class
