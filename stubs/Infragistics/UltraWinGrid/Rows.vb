' Stand-in for the Infragistics WinForms grid (Infragistics.Win.UltraWinGrid), which can't be had
' here: the grid's rows and cells over the bound list's items, the selection, the scroll region
' and the event arguments of the grid's events.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>One item of the bound list (a DataRowView for a DataTable or DataView).</summary>
    Public Class UltraGridRow
        Private bolHidden As Boolean

        Friend Sub New(ByVal band As UltraGridBand, ByVal listObject As Object)
            Me.Band = band
            Me.ListObject = listObject
            Cells = New CellsCollection(Me)
        End Sub

        Public ReadOnly Property Band As UltraGridBand
        Public Property ListObject As Object
            Get
                Return objList
            End Get
            Friend Set(ByVal value As Object)
                objList = value
            End Set
        End Property
        Private objList As Object

        Public ReadOnly Property Cells As CellsCollection

        ''' <summary>Position in the grid's Rows (sorted order, filtered-out rows included).</summary>
        Public Property Index As Integer
            Get
                Return intIndex
            End Get
            Friend Set(ByVal value As Integer)
                intIndex = value
            End Set
        End Property
        Private intIndex As Integer

        ''' <summary>True when a column filter doesn't let the row through.</summary>
        Public Property IsFilteredOut As Boolean
            Get
                Return bolFilteredOut
            End Get
            Friend Set(ByVal value As Boolean)
                bolFilteredOut = value
            End Set
        End Property
        Private bolFilteredOut As Boolean

        Public Property Hidden As Boolean
            Get
                Return bolHidden
            End Get
            Set(ByVal value As Boolean)
                If bolHidden = value Then Exit Property
                bolHidden = value
                Band.Layout.Grid.ShowRows()
            End Set
        End Property

        Public ReadOnly Property Selected As Boolean
            Get
                Return Band.Layout.Grid.Selected.Rows.Contains(Me)
            End Get
        End Property
    End Class

    Public Class CellsCollection
        Implements IEnumerable(Of UltraGridCell)

        Private ReadOnly rowOwner As UltraGridRow
        Private ReadOnly dicCells As New Dictionary(Of UltraGridColumn, UltraGridCell)

        Friend Sub New(ByVal row As UltraGridRow)
            rowOwner = row
        End Sub

        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridCell
            Get
                Return Item(rowOwner.Band.Columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridCell
            Get
                Return Item(rowOwner.Band.Columns(index))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal column As UltraGridColumn) As UltraGridCell
            Get
                Dim cell As UltraGridCell = Nothing
                If Not dicCells.TryGetValue(column, cell) Then
                    cell = New UltraGridCell(rowOwner, column)
                    dicCells(column) = cell
                End If
                Return cell
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return rowOwner.Band.Columns.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of UltraGridCell) Implements IEnumerable(Of UltraGridCell).GetEnumerator
            Return rowOwner.Band.Columns.Select(Function(c) Item(c)).GetEnumerator()
        End Function

        Private Function GetEnumeratorAlt() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraGridCell
        Private appCell As Appearance

        Friend Sub New(ByVal row As UltraGridRow, ByVal column As UltraGridColumn)
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn

        ''' <summary>The list item's value of this column; setting it writes it into the item.</summary>
        Public Property Value As Object
            Get
                If Row.ListObject Is Nothing Then Return Nothing
                Return Column.Descriptor.GetValue(Row.ListObject)
            End Get
            Set(ByVal value As Object)
                Column.Descriptor.SetValue(Row.ListObject, If(value, DBNull.Value))
                Row.Band.Layout.Grid.InvalidateView()
            End Set
        End Property

        ''' <summary>The value as the cell shows it (column format applied, empty for DBNull).</summary>
        Public ReadOnly Property Text As String
            Get
                Return Column.FormatValue(Value)
            End Get
        End Property

        ''' <summary>The cell's own appearance.</summary>
        Public ReadOnly Property Appearance As Appearance
            Get
                If appCell Is Nothing Then appCell = New Appearance
                Return appCell
            End Get
        End Property

        Friend ReadOnly Property HasAppearance As Boolean
            Get
                Return appCell IsNot Nothing
            End Get
        End Property
    End Class

    ''' <summary>The grid's rows in their shown order; filtered-out and hidden rows included.</summary>
    Public Class RowsCollection
        Implements IEnumerable(Of UltraGridRow)

        Private ReadOnly grdOwner As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            grdOwner = grid
        End Sub

        Private ReadOnly Property Liste As List(Of UltraGridRow)
            Get
                Return grdOwner.AllRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return Liste(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property

        ''' <summary>Number of rows the column filters let through.</summary>
        Public ReadOnly Property FilteredInRowCount As Integer
            Get
                Return Liste.Where(Function(r) Not r.IsFilteredOut).Count()
            End Get
        End Property

        Public Function GetFilteredInNonGroupByRows() As UltraGridRow()
            Return Liste.Where(Function(r) Not r.IsFilteredOut).ToArray()
        End Function

        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return Liste.ToList().GetEnumerator()
        End Function

        Private Function GetEnumeratorAlt() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>What is selected in the grid: rows, cells, columns.</summary>
    Public Class GridSelection
        Friend Sub New(ByVal grid As UltraGrid)
            Rows = New SelectedRowsCollection(grid)
            Cells = New SelectedCellsCollection(grid)
            Columns = New SelectedColumnsCollection()
        End Sub

        Public ReadOnly Property Rows As SelectedRowsCollection
        Public ReadOnly Property Cells As SelectedCellsCollection
        Public ReadOnly Property Columns As SelectedColumnsCollection
    End Class

    Public Class SelectedRowsCollection
        Implements IEnumerable(Of UltraGridRow)

        Private ReadOnly grdOwner As UltraGrid
        Friend ReadOnly Liste As New List(Of UltraGridRow)

        Friend Sub New(ByVal grid As UltraGrid)
            grdOwner = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                Return Liste(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property

        Public Function Contains(ByVal row As UltraGridRow) As Boolean
            Return Liste.Contains(row)
        End Function

        ''' <summary>Selects the row (the grid shows it selected).</summary>
        Public Sub Add(ByVal row As UltraGridRow)
            If row Is Nothing OrElse Liste.Contains(row) Then Exit Sub
            Liste.Add(row)
            grdOwner.ShowSelection()
        End Sub

        Public Sub Clear()
            Liste.Clear()
            grdOwner.ShowSelection()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return Liste.ToList().GetEnumerator()
        End Function

        Private Function GetEnumeratorAlt() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class SelectedCellsCollection
        Implements IEnumerable(Of UltraGridCell)

        Private ReadOnly grdOwner As UltraGrid
        Friend ReadOnly Liste As New List(Of UltraGridCell)

        Friend Sub New(ByVal grid As UltraGrid)
            grdOwner = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridCell
            Get
                Return Liste(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property

        Public Sub Clear()
            Liste.Clear()
            grdOwner.ShowSelection()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridCell) Implements IEnumerable(Of UltraGridCell).GetEnumerator
            Return Liste.ToList().GetEnumerator()
        End Function

        Private Function GetEnumeratorAlt() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' Unlike this stub, which keeps UltraGridColumn objects, the real grid's Selected.Columns
    ''' holds ColumnHeader objects, each reaching its column through its Column property.
    ''' </summary>
    Public Class SelectedColumnsCollection
        Implements IEnumerable(Of UltraGridColumn)

        Friend ReadOnly Liste As New List(Of UltraGridColumn)

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridColumn
            Get
                Return Liste(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property

        Public Sub Clear()
            Liste.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridColumn) Implements IEnumerable(Of UltraGridColumn).GetEnumerator
            Return Liste.ToList().GetEnumerator()
        End Function

        Private Function GetEnumeratorAlt() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>The grid's scrolling area for rows.</summary>
    Public Class RowScrollRegion
        Private ReadOnly grdOwner As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            grdOwner = grid
        End Sub

        ''' <summary>Scrolls so that the row is on screen (nothing when it is filtered out or hidden).</summary>
        Public Sub ScrollRowIntoView(ByVal row As UltraGridRow)
            grdOwner.ScrollRowIntoView(row)
        End Sub
    End Class

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs

        Public Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
        End Sub

        Public ReadOnly Property Layout As UltraGridLayout
    End Class

    Public Class InitializeRowEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As UltraGridRow, ByVal reInitialize As Boolean)
            Me.Row = row
            Me.ReInitialize = reInitialize
        End Sub

        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property ReInitialize As Boolean
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As UltraGridRow
    End Class

    Public Class AfterRowFilterChangedEventArgs
        Inherits EventArgs

        Public Sub New(ByVal column As UltraGridColumn, ByVal newColumnFilter As ColumnFilter)
            Me.Column = column
            Me.NewColumnFilter = newColumnFilter
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
        Public ReadOnly Property NewColumnFilter As ColumnFilter
    End Class

End Namespace
