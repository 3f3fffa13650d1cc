' Stand-in for the Infragistics WinForms grid (Infragistics.Win.UltraWinGrid.UltraGrid), which
' can't be had here. It is built on a DataGridView in virtual mode: the grid reads the rows of the
' bound list (DataTable, DataView or any IList) into its own rows, sorts them on a header click,
' filters them through its filter row ("contains", raising AfterRowFilterChanged) and shows the
' rows that are left. Layout settings (hidden columns, captions, widths, row selection, colours)
' come from DisplayLayout, which the forms fill in InitializeLayout. Changes of the bound list are
' read again (ListChanged, Refresh).
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGrid
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>
        ''' The stub declares and raises only these four events. The real UltraGrid raises many
        ''' more, such as AfterRowActivate, AfterSelectChange and BeforeCellUpdate, and none of
        ''' those exist here.
        ''' </summary>
        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event InitializeRow As EventHandler(Of InitializeRowEventArgs)
        Public Event DoubleClickRow As EventHandler(Of DoubleClickRowEventArgs)
        Public Event AfterRowFilterChanged As EventHandler(Of AfterRowFilterChangedEventArgs)

        Private WithEvents dgvAnzeige As GridView
        Private WithEvents blDaten As IBindingList
        Private objDataSource As Object
        Private lstDaten As IList
        Private lstAlle As New List(Of UltraGridRow)
        Private lstSichtbar As New List(Of UltraGridRow)
        Private dicZeilen As New Dictionary(Of Object, UltraGridRow)
        Private ReadOnly lstSortiert As New List(Of UltraGridColumn)
        Private rowAktiv As UltraGridRow
        Private celAktiv As UltraGridCell
        Private bolVeraltet As Boolean
        Private bolNachlesenGeplant As Boolean
        Private bolFilterZeile As Boolean
        Private bolInit As Boolean
        Private bolBindOffen As Boolean
        Private intSync As Integer
        Private intHotRow As Integer = -1

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Selected = New GridSelection(Me)
            Rows = New RowsCollection(Me)
            ActiveRowScrollRegion = New RowScrollRegion(Me)
            dgvAnzeige = New GridView(Me)
            With dgvAnzeige
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToOrderColumns = False
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .BackgroundColor = SystemColors.Window
                .BorderStyle = BorderStyle.FixedSingle
                .RowHeadersWidth = 24
                .ShowCellToolTips = True
            End With
            Controls.Add(dgvAnzeige)
        End Sub

#Region "Öffentliche Mitglieder"

        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Selected As GridSelection
        Public ReadOnly Property Rows As RowsCollection
        Public ReadOnly Property ActiveRowScrollRegion As RowScrollRegion

        ''' <summary>The bound list; a new source reads its columns and rows, then raises InitializeLayout and InitializeRow.</summary>
        <DefaultValue(CStr(Nothing))>
        Public Property DataSource As Object
            Get
                Return objDataSource
            End Get
            Set(ByVal value As Object)
                objDataSource = value
                If bolInit Then
                    bolBindOffen = True
                Else
                    Bind()
                End If
            End Set
        End Property

        Public Sub DataBind()
            Bind()
        End Sub

        Public Property ActiveRow As UltraGridRow
            Get
                Return rowAktiv
            End Get
            Set(ByVal value As UltraGridRow)
                rowAktiv = value
                celAktiv = Nothing
                ShowSelection()
            End Set
        End Property

        Public Property ActiveCell As UltraGridCell
            Get
                Return celAktiv
            End Get
            Set(ByVal value As UltraGridCell)
                celAktiv = value
                If value IsNot Nothing Then rowAktiv = value.Row
                ShowSelection()
            End Set
        End Property

        ''' <summary>Reads changes of the bound list, applies the layout and redraws.</summary>
        Public Overrides Sub Refresh()
            EnsureRows()
            ApplyLayout()
            MyBase.Refresh()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            bolInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            bolInit = False
            If bolBindOffen Then
                bolBindOffen = False
                Bind()
            End If
        End Sub

#End Region

#Region "Binden und Zeilen lesen"

        Private ReadOnly Property Band0 As UltraGridBand
            Get
                If DisplayLayout.Bands.Count = 0 Then Return Nothing
                Return DisplayLayout.Bands(0)
            End Get
        End Property

        Private Sub Bind()
            If dgvAnzeige.IsCurrentCellInEditMode Then dgvAnzeige.CancelEdit()
            blDaten = Nothing
            lstDaten = Nothing
            If objDataSource IsNot Nothing Then lstDaten = TryCast(ListBindingHelper.GetList(objDataSource), IList)
            intSync += 1
            Try
                lstSortiert.Clear()
                Selected.Rows.Liste.Clear()
                Selected.Cells.Liste.Clear()
                Selected.Columns.Clear()
                rowAktiv = Nothing
                celAktiv = Nothing
                lstAlle = New List(Of UltraGridRow)
                lstSichtbar = New List(Of UltraGridRow)
                dicZeilen = New Dictionary(Of Object, UltraGridRow)
                bolVeraltet = False
                dgvAnzeige.Rows.Clear()
                dgvAnzeige.Columns.Clear()
                bolFilterZeile = False
                If lstDaten Is Nothing Then
                    DisplayLayout.Bands.SetBand(Nothing)
                    Exit Sub
                End If

                ' The stub builds a single band from the list's top-level properties. The real
                ' grid adds child bands for related lists, such as a DataSet's relations, and
                ' shows them as expandable child rows.
                Dim band As New UltraGridBand(DisplayLayout, ListBindingHelper.GetListName(lstDaten, Nothing))
                For Each pd As PropertyDescriptor In ListBindingHelper.GetListItemProperties(lstDaten)
                    ' Child lists (relations of a DataView) are no columns of a single band.
                    If GetType(IList).IsAssignableFrom(pd.PropertyType) Then Continue For
                    Dim col As New UltraGridColumn(band, pd, band.Columns.Count)
                    ' Every column here is a plain text box column that shows and edits the
                    ' formatted text. The real grid picks an editor by data type, for example a
                    ' check box for Boolean columns.
                    Dim gc As New DataGridViewTextBoxColumn With {.Name = col.Key, .HeaderText = col.Header.Caption,
                                                                  .SortMode = DataGridViewColumnSortMode.Programmatic, .Width = col.Width}
                    band.Columns.Add(col)
                    col.GridColumn = gc
                    dgvAnzeige.Columns.Add(gc)
                Next
                DisplayLayout.Bands.SetBand(band)
                ReadRows()
            Finally
                intSync -= 1
            End Try
            blDaten = TryCast(lstDaten, IBindingList)

            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
            For Each row As UltraGridRow In lstAlle.ToList()
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(row, False))
            Next
            ApplyLayout()
        End Sub

        ''' <summary>Reads the bound list's items into rows (keeping the rows of items already read); returns the new ones.</summary>
        Private Function ReadRows() As List(Of UltraGridRow)
            bolVeraltet = False
            Dim lstNeu As New List(Of UltraGridRow)
            Dim lstErstellt As New List(Of UltraGridRow)
            Dim dicNeu As New Dictionary(Of Object, UltraGridRow)
            Dim band As UltraGridBand = Band0
            If lstDaten IsNot Nothing AndAlso band IsNot Nothing Then
                For Each item As Object In lstDaten
                    Dim key As Object = If(TypeOf item Is DataRowView, DirectCast(item, DataRowView).Row, item)
                    If dicNeu.ContainsKey(key) Then Continue For
                    Dim row As UltraGridRow = Nothing
                    If dicZeilen.TryGetValue(key, row) Then
                        row.ListObject = item
                    Else
                        row = New UltraGridRow(band, item)
                        lstErstellt.Add(row)
                    End If
                    lstNeu.Add(row)
                    dicNeu(key) = row
                Next
            End If
            dicZeilen = dicNeu
            lstAlle = SortRows(lstNeu)
            Dim setDa As New HashSet(Of UltraGridRow)(lstAlle)
            Selected.Rows.Liste.RemoveAll(Function(r) Not setDa.Contains(r))
            Selected.Cells.Liste.RemoveAll(Function(c) Not setDa.Contains(c.Row))
            If rowAktiv IsNot Nothing AndAlso Not setDa.Contains(rowAktiv) Then rowAktiv = Nothing : celAktiv = Nothing
            FilterRows()
            Return lstErstellt
        End Function

        ''' <summary>All rows in shown order, read again first when the bound list has changed.</summary>
        Friend ReadOnly Property AllRows As List(Of UltraGridRow)
            Get
                EnsureRows()
                Return lstAlle
            End Get
        End Property

        Private Sub EnsureRows()
            If Not bolVeraltet Then Exit Sub
            Dim lstErstellt As List(Of UltraGridRow) = ReadRows()
            ShowRows()
            For Each row As UltraGridRow In lstErstellt
                RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(row, False))
            Next
        End Sub

        Private Sub blDaten_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs) Handles blDaten.ListChanged
            bolVeraltet = True
            ' Many changes in a row (a table being filled) are read once, after they are done.
            If Not bolNachlesenGeplant AndAlso IsHandleCreated Then
                bolNachlesenGeplant = True
                BeginInvoke(New MethodInvoker(Sub()
                                                  bolNachlesenGeplant = False
                                                  EnsureRows()
                                              End Sub))
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The bound list no longer reports to a closed grid.
            If disposing Then blDaten = Nothing
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            EnsureRows()
        End Sub

#End Region

#Region "Sortieren und Filtern"

        Private Function SortRows(ByVal lst As List(Of UltraGridRow)) As List(Of UltraGridRow)
            Dim lstNeu As List(Of UltraGridRow)
            If lstSortiert.Count = 0 Then
                lstNeu = lst
            Else
                lstNeu = lst.OrderBy(Function(r) r, Comparer(Of UltraGridRow).Create(AddressOf CompareRows)).ToList()
            End If
            For i As Integer = 0 To lstNeu.Count - 1
                lstNeu(i).Index = i
            Next
            Return lstNeu
        End Function

        Private Function CompareRows(ByVal a As UltraGridRow, ByVal b As UltraGridRow) As Integer
            For Each col As UltraGridColumn In lstSortiert
                Dim intErg As Integer = CompareValues(a.Cells(col).Value, b.Cells(col).Value)
                If col.SortIndicator = SortIndicator.Descending Then intErg = -intErg
                If intErg <> 0 Then Return intErg
            Next
            Return 0
        End Function

        Private Shared Function CompareValues(ByVal a As Object, ByVal b As Object) As Integer
            Dim bolALeer As Boolean = a Is Nothing OrElse a Is DBNull.Value
            Dim bolBLeer As Boolean = b Is Nothing OrElse b Is DBNull.Value
            If bolALeer OrElse bolBLeer Then Return If(bolALeer, 0, 1) - If(bolBLeer, 0, 1)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
        End Function

        ''' <summary>Sorts the rows by a column; with keepOthers the column is added to the sorted ones.</summary>
        Friend Sub SortBy(ByVal col As UltraGridColumn, ByVal richtung As SortIndicator, ByVal keepOthers As Boolean)
            If Not keepOthers Then
                For Each c As UltraGridColumn In lstSortiert
                    If c IsNot col Then c.SetSortIndicator(SortIndicator.None)
                Next
                lstSortiert.Clear()
            End If
            lstSortiert.Remove(col)
            If richtung <> SortIndicator.None Then lstSortiert.Add(col)
            col.SetSortIndicator(richtung)
            EnsureRows()
            lstAlle = SortRows(lstAlle)
            ShowRows()
        End Sub

        Private Sub FilterRows()
            Dim band As UltraGridBand = Band0
            If band Is Nothing Then Exit Sub
            Dim lstFilter As List(Of ColumnFilter) = band.ColumnFilters.ActiveFilters.ToList()
            For Each row As UltraGridRow In lstAlle
                row.IsFilteredOut = Not lstFilter.All(Function(cf) cf.Passes(row))
            Next
        End Sub

        ''' <summary>Applies the column filters again; raises AfterRowFilterChanged when a user's filter changed.</summary>
        Friend Sub FiltersChanged(ByVal col As UltraGridColumn, ByVal bolMelden As Boolean)
            EnsureRows()
            FilterRows()
            Selected.Rows.Liste.RemoveAll(Function(r) r.IsFilteredOut)
            If rowAktiv IsNot Nothing AndAlso rowAktiv.IsFilteredOut Then rowAktiv = Nothing : celAktiv = Nothing
            ShowRows()
            If bolMelden Then
                RaiseEvent AfterRowFilterChanged(Me, New AfterRowFilterChangedEventArgs(col, If(col Is Nothing, Nothing, Band0.ColumnFilters(col))))
            End If
        End Sub

        Private Function FilterRowWanted() As Boolean
            Dim band As UltraGridBand = Band0
            If band Is Nothing Then Return False
            Dim ovr As UltraGridOverride = DisplayLayout.Override
            Dim eTyp As FilterUIType = If(band.Override.FilterUIType <> FilterUIType.Default, band.Override.FilterUIType, ovr.FilterUIType)
            Return eTyp = FilterUIType.FilterRow AndAlso ovr.AllowRowFiltering <> DefaultableBoolean.False
        End Function

#End Region

#Region "Anzeige"

        Private ReadOnly Property Offset As Integer
            Get
                Return If(bolFilterZeile, 1, 0)
            End Get
        End Property

        Private Function RowAt(ByVal intIndex As Integer) As UltraGridRow
            Dim intPos As Integer = intIndex - Offset
            If intPos < 0 OrElse intPos >= lstSichtbar.Count Then Return Nothing
            Return lstSichtbar(intPos)
        End Function

        Private Function ColAt(ByVal intIndex As Integer) As UltraGridColumn
            Dim band As UltraGridBand = Band0
            If band Is Nothing OrElse intIndex < 0 OrElse intIndex >= band.Columns.Count Then Return Nothing
            Return band.Columns(intIndex)
        End Function

        Private Function IsFilterRow(ByVal intIndex As Integer) As Boolean
            Return bolFilterZeile AndAlso intIndex = 0
        End Function

        Friend Sub LayoutChanged()
            If intSync = 0 Then ApplyLayout()
        End Sub

        Friend Sub InvalidateView()
            dgvAnzeige.Invalidate()
        End Sub

        ''' <summary>Puts the layout's settings on the DataGridView, then shows the rows.</summary>
        Friend Sub ApplyLayout()
            Dim ovr As UltraGridOverride = DisplayLayout.Override
            intSync += 1
            Try
                dgvAnzeige.RowHeadersVisible = ovr.RowSelectors <> DefaultableBoolean.False
                dgvAnzeige.MultiSelect = ovr.MaxSelectedRows <> 1
                Dim eModus As DataGridViewSelectionMode = If(ovr.CellClickAction = CellClickAction.RowSelect, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.RowHeaderSelect)
                If dgvAnzeige.SelectionMode <> eModus Then dgvAnzeige.SelectionMode = eModus
                dgvAnzeige.AllowUserToResizeRows = ovr.RowSizing <> RowSizing.Fixed AndAlso ovr.RowSizing <> RowSizing.AutoFixed
                If IsOpaque(DisplayLayout.Appearance.BackColor) Then dgvAnzeige.BackgroundColor = DisplayLayout.Appearance.BackColor

                Dim appKopf As Appearance = ovr.HeaderAppearance
                With dgvAnzeige.ColumnHeadersDefaultCellStyle
                    If IsOpaque(appKopf.BackColor) Then
                        dgvAnzeige.EnableHeadersVisualStyles = False
                        .BackColor = appKopf.BackColor
                    End If
                    If Not appKopf.ForeColor.IsEmpty Then .ForeColor = appKopf.ForeColor
                    .Alignment = ToAlignment(appKopf.TextHAlign, appKopf.TextVAlign)
                    .WrapMode = If(Band0 IsNot Nothing AndAlso Band0.Override.WrapHeaderText = DefaultableBoolean.False, DataGridViewTriState.False, DataGridViewTriState.True)
                End With
                Dim appAuswahl As Appearance = ovr.SelectedRowAppearance
                If IsOpaque(appAuswahl.BackColor) Then dgvAnzeige.DefaultCellStyle.SelectionBackColor = appAuswahl.BackColor
                If Not appAuswahl.ForeColor.IsEmpty Then dgvAnzeige.DefaultCellStyle.SelectionForeColor = appAuswahl.ForeColor

                If Band0 IsNot Nothing Then
                    For Each col As UltraGridColumn In Band0.Columns
                        col.GridColumn.Visible = Not col.Hidden
                        col.GridColumn.HeaderText = col.Header.Caption
                        Dim appSpalte As Appearance = col.Header.Appearance
                        If appSpalte.TextHAlign <> HAlign.Default OrElse appSpalte.TextVAlign <> VAlign.Default Then
                            col.GridColumn.HeaderCell.Style.Alignment = ToAlignment(appSpalte.TextHAlign, appSpalte.TextVAlign)
                        End If
                    Next
                End If
            Finally
                intSync -= 1
            End Try
            ShowRows()
        End Sub

        ''' <summary>Gives the DataGridView one row a shown row (after the filter row, when on) and the selection.</summary>
        Friend Sub ShowRows()
            Dim bolFilter As Boolean = FilterRowWanted()
            lstSichtbar = lstAlle.Where(Function(r) Not r.Hidden AndAlso Not r.IsFilteredOut).ToList()
            intSync += 1
            Try
                If dgvAnzeige.IsCurrentCellInEditMode Then dgvAnzeige.EndEdit()
                If bolFilter <> bolFilterZeile Then
                    dgvAnzeige.Rows.Clear()
                    bolFilterZeile = bolFilter
                End If
                Dim intSoll As Integer = lstSichtbar.Count + Offset
                If dgvAnzeige.Columns.Count = 0 Then intSoll = 0
                If dgvAnzeige.RowCount <> intSoll Then dgvAnzeige.RowCount = intSoll
                If bolFilterZeile AndAlso intSoll > 0 Then
                    dgvAnzeige.Rows(0).Frozen = True
                    dgvAnzeige.Rows(0).HeaderCell.Value = If(Band0.ColumnFilters.ActiveFilters.Any(), "×", "")
                End If
                ShowSelectionCore()
                dgvAnzeige.Invalidate()
            Finally
                intSync -= 1
            End Try
            FitRowHeights()
        End Sub

        ''' <summary>With RowSizing Auto*, the shown rows grow to the wrapped texts of their CellMultiLine columns.</summary>
        Private Sub FitRowHeights()
            Dim eGroesse As RowSizing = DisplayLayout.Override.RowSizing
            If Band0 Is Nothing OrElse (eGroesse <> RowSizing.AutoFree AndAlso eGroesse <> RowSizing.AutoFixed) Then Exit Sub
            Dim lstMehrzeilig As List(Of UltraGridColumn) = Band0.Columns.Where(Function(c) c.CellMultiLine = DefaultableBoolean.True AndAlso Not c.Hidden).ToList()
            If lstMehrzeilig.Count = 0 Then Exit Sub
            Dim intVon As Integer = Math.Max(dgvAnzeige.FirstDisplayedScrollingRowIndex, Offset)
            Dim intBis As Integer = Math.Min(dgvAnzeige.RowCount - 1, intVon + dgvAnzeige.DisplayedRowCount(True) + 5)
            For i As Integer = intVon To intBis
                Dim row As UltraGridRow = RowAt(i)
                If row Is Nothing Then Continue For
                Dim intHoehe As Integer = dgvAnzeige.RowTemplate.Height
                For Each col As UltraGridColumn In lstMehrzeilig
                    Dim sz As Size = TextRenderer.MeasureText(row.Cells(col).Text, dgvAnzeige.Font, New Size(Math.Max(col.GridColumn.Width - 6, 10), Integer.MaxValue), TextFormatFlags.WordBreak)
                    intHoehe = Math.Max(intHoehe, sz.Height + 6)
                Next
                If dgvAnzeige.Rows(i).Height <> intHoehe Then dgvAnzeige.Rows(i).Height = intHoehe
            Next
        End Sub

        Private Sub dgvAnzeige_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles dgvAnzeige.Scroll
            If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then FitRowHeights()
        End Sub

        Private Sub dgvAnzeige_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvAnzeige.SizeChanged, dgvAnzeige.ColumnWidthChanged
            FitRowHeights()
        End Sub

        ''' <summary>Shows the grid's active row and selection in the DataGridView.</summary>
        Friend Sub ShowSelection()
            intSync += 1
            Try
                ShowSelectionCore()
            Finally
                intSync -= 1
            End Try
        End Sub

        Private Sub ShowSelectionCore()
            If dgvAnzeige.Columns.Count = 0 Then Exit Sub
            Dim celZiel As DataGridViewCell = Nothing
            Dim intPos As Integer = If(rowAktiv Is Nothing, -1, lstSichtbar.IndexOf(rowAktiv))
            If intPos >= 0 Then
                Dim col As UltraGridColumn = If(celAktiv IsNot Nothing AndAlso Not celAktiv.Column.Hidden, celAktiv.Column, FirstVisibleColumn())
                If col IsNot Nothing Then celZiel = dgvAnzeige(col.GridColumn.Index, intPos + Offset)
            End If
            Dim celJetzt As DataGridViewCell = dgvAnzeige.CurrentCell
            ' The user's place in the filter row stays while no row is active.
            Dim bolImFilter As Boolean = celJetzt IsNot Nothing AndAlso IsFilterRow(celJetzt.RowIndex)
            If celJetzt IsNot celZiel AndAlso Not (celZiel Is Nothing AndAlso bolImFilter) Then
                Try
                    dgvAnzeige.CurrentCell = celZiel
                Catch ex As InvalidOperationException
                End Try
            End If

            dgvAnzeige.ClearSelection()
            For Each row As UltraGridRow In Selected.Rows.Liste
                intPos = lstSichtbar.IndexOf(row)
                If intPos >= 0 Then dgvAnzeige.Rows(intPos + Offset).Selected = True
            Next
            For Each cell As UltraGridCell In Selected.Cells.Liste
                intPos = lstSichtbar.IndexOf(cell.Row)
                If intPos >= 0 Then dgvAnzeige(cell.Column.GridColumn.Index, intPos + Offset).Selected = True
            Next
        End Sub

        Private Function FirstVisibleColumn() As UltraGridColumn
            If Band0 Is Nothing Then Return Nothing
            Return Band0.Columns.Where(Function(c) Not c.Hidden).OrderBy(Function(c) c.GridColumn.DisplayIndex).FirstOrDefault()
        End Function

        Friend Sub ScrollRowIntoView(ByVal row As UltraGridRow)
            EnsureRows()
            Dim intPos As Integer = lstSichtbar.IndexOf(row)
            If intPos < 0 Then Exit Sub
            Dim intIndex As Integer = intPos + Offset
            If Not dgvAnzeige.Rows(intIndex).Displayed Then
                Try
                    dgvAnzeige.FirstDisplayedScrollingRowIndex = intIndex
                Catch ex As InvalidOperationException
                End Try
            End If
        End Sub

        Friend Sub AutoResizeColumn(ByVal col As UltraGridColumn)
            Dim eModus As DataGridViewAutoSizeColumnMode = If(col.Band.GetColumnAutoSizeMode() = ColumnAutoSizeMode.VisibleRows, DataGridViewAutoSizeColumnMode.DisplayedCells, DataGridViewAutoSizeColumnMode.AllCells)
            If col.Hidden OrElse col.GridColumn Is Nothing Then Exit Sub
            dgvAnzeige.AutoResizeColumn(col.GridColumn.Index, eModus)
        End Sub

        Private Shared Function IsOpaque(ByVal c As Color) As Boolean
            Return Not c.IsEmpty AndAlso c.A = 255
        End Function

        Private Shared Function ToAlignment(ByVal h As HAlign, ByVal v As VAlign) As DataGridViewContentAlignment
            ' ContentAlignment and DataGridViewContentAlignment share their values.
            Return CType(CInt(Appearance.ToContentAlignment(h, v, ContentAlignment.MiddleLeft)), DataGridViewContentAlignment)
        End Function

#End Region

#Region "Ereignisse der Anzeige"

        Private Sub dgvAnzeige_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles dgvAnzeige.CellValueNeeded
            Dim col As UltraGridColumn = ColAt(e.ColumnIndex)
            If col Is Nothing Then Exit Sub
            If IsFilterRow(e.RowIndex) Then
                e.Value = col.Band.ColumnFilters(col).Operand
                Exit Sub
            End If
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            If row Is Nothing Then Exit Sub
            Try
                e.Value = row.Cells(col).Text
            Catch ex As Exception
                ' A row deleted from the table since the rows were read shows empty until they are read again.
                e.Value = ""
            End Try
        End Sub

        Private Sub dgvAnzeige_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles dgvAnzeige.CellValuePushed
            Dim col As UltraGridColumn = ColAt(e.ColumnIndex)
            If col Is Nothing Then Exit Sub
            If IsFilterRow(e.RowIndex) Then
                Dim strNeu As String = If(e.Value Is Nothing, "", e.Value.ToString())
                Dim cf As ColumnFilter = col.Band.ColumnFilters(col)
                If strNeu = cf.Operand Then Exit Sub
                cf.Operand = strNeu
                ' The rows change after the DataGridView has finished with the edit.
                If IsHandleCreated Then
                    BeginInvoke(New MethodInvoker(Sub() FiltersChanged(col, True)))
                Else
                    FiltersChanged(col, True)
                End If
                Exit Sub
            End If
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            If row IsNot Nothing Then row.Cells(col).Value = e.Value
        End Sub

        Private Sub dgvAnzeige_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvAnzeige.CellBeginEdit
            If IsFilterRow(e.RowIndex) Then Exit Sub
            Dim ovr As UltraGridOverride = DisplayLayout.Override
            If ovr.AllowUpdate = DefaultableBoolean.False OrElse ovr.CellClickAction = CellClickAction.RowSelect Then e.Cancel = True
        End Sub

        Private Sub dgvAnzeige_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAnzeige.CellClick
            If e.ColumnIndex < 0 Then Exit Sub
            If IsFilterRow(e.RowIndex) OrElse DisplayLayout.Override.CellClickAction = CellClickAction.Edit Then dgvAnzeige.BeginEdit(True)
        End Sub

        Private Sub dgvAnzeige_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAnzeige.CellDoubleClick
            If e.RowIndex < 0 OrElse IsFilterRow(e.RowIndex) Then Exit Sub
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            If row IsNot Nothing Then RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(row))
        End Sub

        Private Sub dgvAnzeige_RowHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvAnzeige.RowHeaderMouseClick
            ' The filter row's selector clears all filters.
            If Not IsFilterRow(e.RowIndex) Then Exit Sub
            Select Case DisplayLayout.Override.FilterClearButtonLocation
                Case FilterClearButtonLocation.Cell, FilterClearButtonLocation.Hidden
                    Exit Sub
            End Select
            If Not Band0.ColumnFilters.ActiveFilters.Any() Then Exit Sub
            For Each cf As ColumnFilter In Band0.ColumnFilters.ActiveFilters
                cf.Operand = ""
            Next
            FiltersChanged(Nothing, True)
        End Sub

        Private Sub dgvAnzeige_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvAnzeige.SelectionChanged
            If intSync > 0 Then Exit Sub
            intSync += 1
            Try
                If bolFilterZeile AndAlso dgvAnzeige.RowCount > 0 AndAlso dgvAnzeige.Rows(0).Selected Then dgvAnzeige.Rows(0).Selected = False
                Dim lstZeilen As New List(Of Integer)
                For Each r As DataGridViewRow In dgvAnzeige.SelectedRows
                    lstZeilen.Add(r.Index)
                Next
                lstZeilen.Sort()
                Selected.Rows.Liste.Clear()
                For Each intIndex As Integer In lstZeilen
                    Dim row As UltraGridRow = RowAt(intIndex)
                    If row IsNot Nothing Then Selected.Rows.Liste.Add(row)
                Next
                Selected.Cells.Liste.Clear()
                If dgvAnzeige.SelectionMode <> DataGridViewSelectionMode.FullRowSelect Then
                    For Each c As DataGridViewCell In dgvAnzeige.SelectedCells
                        Dim row As UltraGridRow = RowAt(c.RowIndex)
                        Dim col As UltraGridColumn = ColAt(c.ColumnIndex)
                        If row IsNot Nothing AndAlso col IsNot Nothing AndAlso Not c.OwningRow.Selected Then Selected.Cells.Liste.Add(row.Cells(col))
                    Next
                End If
            Finally
                intSync -= 1
            End Try
        End Sub

        Private Sub dgvAnzeige_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvAnzeige.CurrentCellChanged
            If intSync > 0 Then Exit Sub
            Dim c As DataGridViewCell = dgvAnzeige.CurrentCell
            rowAktiv = If(c Is Nothing, Nothing, RowAt(c.RowIndex))
            Dim col As UltraGridColumn = If(c Is Nothing, Nothing, ColAt(c.ColumnIndex))
            celAktiv = If(rowAktiv Is Nothing OrElse col Is Nothing, Nothing, rowAktiv.Cells(col))
        End Sub

        Private Sub dgvAnzeige_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvAnzeige.ColumnHeaderMouseClick
            Dim col As UltraGridColumn = ColAt(e.ColumnIndex)
            If col Is Nothing OrElse e.Button <> MouseButtons.Left Then Exit Sub
            Dim bolStrg As Boolean = (ModifierKeys And Keys.Control) = Keys.Control
            Select Case col.Band.GetHeaderClickAction()
                Case HeaderClickAction.Select
                    If col.Band.GetSelectTypeCol() = SelectType.None Then Exit Sub
                    If Not bolStrg OrElse col.Band.GetSelectTypeCol() = SelectType.Single Then Selected.Columns.Clear()
                    ' Selected columns are only recorded in the list. The stub never shows them
                    ' highlighted, unlike the real grid, which marks selected column headers and
                    ' cells.
                    If Not Selected.Columns.Liste.Contains(col) Then Selected.Columns.Liste.Add(col)
                Case Else
                    Dim eRichtung As SortIndicator = If(col.SortIndicator = SortIndicator.Ascending, SortIndicator.Descending, SortIndicator.Ascending)
                    SortBy(col, eRichtung, col.Band.GetHeaderClickAction() = HeaderClickAction.SortMulti AndAlso bolStrg)
            End Select
        End Sub

        Private Sub dgvAnzeige_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAnzeige.CellMouseEnter
            If Not IsOpaque(DisplayLayout.Override.HotTrackRowCellAppearance.BackColor) Then Exit Sub
            Dim intNeu As Integer = If(e.RowIndex >= Offset, e.RowIndex, -1)
            If intNeu = intHotRow Then Exit Sub
            Dim intAlt As Integer = intHotRow
            intHotRow = intNeu
            If intAlt >= 0 AndAlso intAlt < dgvAnzeige.RowCount Then dgvAnzeige.InvalidateRow(intAlt)
            If intNeu >= 0 Then dgvAnzeige.InvalidateRow(intNeu)
        End Sub

        Private Sub dgvAnzeige_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles dgvAnzeige.MouseLeave
            If intHotRow >= 0 AndAlso intHotRow < dgvAnzeige.RowCount Then dgvAnzeige.InvalidateRow(intHotRow)
            intHotRow = -1
        End Sub

        Private Sub dgvAnzeige_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvAnzeige.CellFormatting
            Dim col As UltraGridColumn = ColAt(e.ColumnIndex)
            If col Is Nothing OrElse e.RowIndex < 0 Then Exit Sub
            Dim ovr As UltraGridOverride = DisplayLayout.Override
            Dim st As DataGridViewCellStyle = e.CellStyle
            If IsFilterRow(e.RowIndex) Then
                Dim c As DataGridViewCell = dgvAnzeige.CurrentCell
                Dim bolZeileAktiv As Boolean = c IsNot Nothing AndAlso c.RowIndex = 0
                SetColors(st, If(bolZeileAktiv, ovr.FilterRowAppearanceActive, ovr.FilterRowAppearance))
                SetColors(st, ovr.FilterCellAppearance)
                SetColors(st, col.FilterCellAppearance)
                If bolZeileAktiv AndAlso c.ColumnIndex = e.ColumnIndex Then SetColors(st, ovr.FilterCellAppearanceActive)
                st.SelectionBackColor = st.BackColor
                st.SelectionForeColor = st.ForeColor
                Exit Sub
            End If
            Dim row As UltraGridRow = RowAt(e.RowIndex)
            If row Is Nothing Then Exit Sub
            SetColors(st, ovr.RowAppearance)
            If (e.RowIndex - Offset) Mod 2 = 1 Then SetColors(st, ovr.RowAlternateAppearance)
            If e.RowIndex = intHotRow Then SetColors(st, ovr.HotTrackRowCellAppearance)
            Dim appZelle As Appearance = col.CellAppearance
            Dim h As HAlign = appZelle.TextHAlign
            Dim v As VAlign = appZelle.TextVAlign
            Dim cell As UltraGridCell = row.Cells(col)
            If cell.HasAppearance Then
                SetColors(st, cell.Appearance)
                If cell.Appearance.TextHAlign <> HAlign.Default Then h = cell.Appearance.TextHAlign
            End If
            SetColors(st, appZelle)
            st.Alignment = ToAlignment(h, v)
        End Sub

        Private Shared Sub SetColors(ByVal st As DataGridViewCellStyle, ByVal app As Appearance)
            If app Is Nothing Then Exit Sub
            If IsOpaque(app.BackColor) Then st.BackColor = app.BackColor
            If Not app.ForeColor.IsEmpty Then st.ForeColor = app.ForeColor
        End Sub

        Private Sub dgvAnzeige_RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs) Handles dgvAnzeige.RowPostPaint
            ' The empty filter row shows its prompt, from the prompt field's column on.
            If Not IsFilterRow(e.RowIndex) Then Exit Sub
            Dim strPrompt As String = DisplayLayout.Override.FilterRowPrompt
            If strPrompt = "" OrElse Band0.ColumnFilters.ActiveFilters.Any() Then Exit Sub
            If dgvAnzeige.IsCurrentCellInEditMode AndAlso dgvAnzeige.CurrentCell.RowIndex = 0 Then Exit Sub
            Dim col As UltraGridColumn = Nothing
            If Band0.SpecialRowPromptField <> "" Then col = Band0.Columns.FirstOrDefault(Function(c) c.Key = Band0.SpecialRowPromptField AndAlso Not c.Hidden)
            If col Is Nothing Then col = FirstVisibleColumn()
            If col Is Nothing Then Exit Sub
            Dim rect As Rectangle = dgvAnzeige.GetCellDisplayRectangle(col.GridColumn.Index, 0, False)
            If rect.Width = 0 Then Exit Sub
            Dim farbe As Color = DisplayLayout.Override.FilterRowPromptAppearance.ForeColor
            If farbe.IsEmpty Then farbe = SystemColors.GrayText
            TextRenderer.DrawText(e.Graphics, strPrompt, dgvAnzeige.Font, New Rectangle(rect.Left + 2, rect.Top, e.RowBounds.Right - rect.Left - 2, rect.Height),
                                  farbe, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Private Sub dgvAnzeige_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As DataGridViewCellToolTipTextNeededEventArgs) Handles dgvAnzeige.CellToolTipTextNeeded
            If Not IsFilterRow(e.RowIndex) Then Exit Sub
            Dim col As UltraGridColumn = ColAt(e.ColumnIndex)
            If col Is Nothing Then
                e.ToolTipText = Resources.Customizer.GetCustomizedString("FilterClearButtonToolTip_RowSelector", "Click here to clear all filter criteria.")
            Else
                e.ToolTipText = col.Header.Caption & ": " & Resources.Customizer.GetCustomizedString("RowFilterDropDown_Operator_Contains", "contains") & " …"
            End If
        End Sub

        Private Sub dgvAnzeige_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgvAnzeige.DataError
            ' Every DataGridView data error is dropped here without notice. The real grid reports
            ' such errors through its Error event.
            e.ThrowException = False
        End Sub

#End Region

        ''' <summary>The DataGridView the grid shows its rows in.</summary>
        Private Class GridView
            Inherits DataGridView

            Private ReadOnly grdOwner As UltraGrid

            Public Sub New(ByVal owner As UltraGrid)
                grdOwner = owner
                DoubleBuffered = True
            End Sub

            ' Being shown or entered, a DataGridView makes its first cell current; the grid's own
            ' active row and selection stay.
            Protected Overrides Sub OnEnter(ByVal e As EventArgs)
                KeepSelection(Sub() MyBase.OnEnter(e))
            End Sub

            Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
                KeepSelection(Sub() MyBase.OnHandleCreated(e))
            End Sub

            Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
                KeepSelection(Sub() MyBase.OnBindingContextChanged(e))
            End Sub

            Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
                KeepSelection(Sub() MyBase.OnVisibleChanged(e))
            End Sub

            Private Sub KeepSelection(ByVal basis As Action)
                grdOwner.intSync += 1
                Try
                    basis()
                Finally
                    grdOwner.intSync -= 1
                End Try
                If IsHandleCreated Then grdOwner.ShowSelection()
            End Sub
        End Class

    End Class

End Namespace
