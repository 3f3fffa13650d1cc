' Stand-in for the Infragistics WinForms grid (Infragistics.Win.UltraWinGrid), which can't be had
' here: the grid's layout (DisplayLayout / e.Layout) with its override settings, band, columns and
' column filters. Settings that change what the grid does tell the grid, which shows them at once;
' appearances are read when the grid is drawn, refreshed or rebound.
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>
    ''' Holds the grid's layout as plain objects that UltraGrid builds and reads: the layout owns
    ''' one override and a band collection, and each band owns its own override (notifying the same
    ''' layout), its columns and its column filters. The override setters with bodies go through
    ''' Changed to the layout and on to Grid.LayoutChanged, while a column's Format, SortIndicator
    ''' and PerformAutoResize call the grid directly. Once a column's GridColumn is set, Hidden,
    ''' Width, CellMultiLine, the sort glyph and the header Caption are copied onto that
    ''' DataGridViewColumn. Each ColumnFilter keeps one operand string and tests rows against cell
    ''' text.
    ''' </summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class UltraGridLayout
        Friend ReadOnly Grid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            Me.Grid = grid
            Override = New UltraGridOverride(Me)
            Bands = New BandsCollection()
        End Sub

        Public ReadOnly Property Override As UltraGridOverride
        Public ReadOnly Property Bands As BandsCollection
        Public ReadOnly Property GroupByBox As New GroupByBox
        Public Property ViewStyle As ViewStyle = ViewStyle.Default
        Public Property Appearance As New Appearance
        Public Property InterBandSpacing As Integer
        Public Property RowConnectorColor As Color = Color.Empty
        Public Property RowConnectorStyle As RowConnectorStyle
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property UseFixedHeaders As Boolean

        Friend Sub Changed()
            If Grid IsNot Nothing Then Grid.LayoutChanged()
        End Sub
    End Class

    ''' <summary>
    ''' Only Hidden is modeled here; the library's GroupByBox has further settings, such as its
    ''' prompt and appearance.
    ''' </summary>
    Public Class GroupByBox
        Public Property Hidden As Boolean
    End Class

    ''' <summary>Settings of the layout or of one band; a band's [Default] values take the layout's.</summary>
    <TypeConverter(GetType(ExpandableObjectConverter))>
    Public Class UltraGridOverride
        Private ReadOnly layOwner As UltraGridLayout
        Private eAllowUpdate As DefaultableBoolean
        Private eRowSelectors As DefaultableBoolean
        Private intMaxSelectedRows As Integer
        Private eCellClickAction As CellClickAction
        Private eAllowRowFiltering As DefaultableBoolean
        Private eFilterUIType As FilterUIType
        Private strFilterRowPrompt As String = ""
        Private eRowSizing As RowSizing

        Friend Sub New(ByVal owner As UltraGridLayout)
            layOwner = owner
        End Sub

        ''' <summary>
        ''' AllowAddNew and AllowDelete, like the other auto-properties of this class, only store
        ''' their value and call no Changed, unlike the library, where setting any override takes
        ''' effect on the grid.
        ''' </summary>
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowDelete As DefaultableBoolean

        Public Property AllowUpdate As DefaultableBoolean
            Get
                Return eAllowUpdate
            End Get
            Set(ByVal value As DefaultableBoolean)
                eAllowUpdate = value : Changed()
            End Set
        End Property

        Public Property RowSelectors As DefaultableBoolean
            Get
                Return eRowSelectors
            End Get
            Set(ByVal value As DefaultableBoolean)
                eRowSelectors = value : Changed()
            End Set
        End Property

        ''' <summary>0 sets no limit.</summary>
        Public Property MaxSelectedRows As Integer
            Get
                Return intMaxSelectedRows
            End Get
            Set(ByVal value As Integer)
                intMaxSelectedRows = value : Changed()
            End Set
        End Property

        Public Property CellClickAction As CellClickAction
            Get
                Return eCellClickAction
            End Get
            Set(ByVal value As CellClickAction)
                eCellClickAction = value : Changed()
            End Set
        End Property

        Public Property AllowRowFiltering As DefaultableBoolean
            Get
                Return eAllowRowFiltering
            End Get
            Set(ByVal value As DefaultableBoolean)
                eAllowRowFiltering = value : Changed()
            End Set
        End Property

        Public Property FilterUIType As FilterUIType
            Get
                Return eFilterUIType
            End Get
            Set(ByVal value As FilterUIType)
                eFilterUIType = value : Changed()
            End Set
        End Property

        ''' <summary>Text shown in the empty filter row.</summary>
        Public Property FilterRowPrompt As String
            Get
                Return strFilterRowPrompt
            End Get
            Set(ByVal value As String)
                strFilterRowPrompt = If(value, "") : Changed()
            End Set
        End Property

        Public Property HeaderClickAction As HeaderClickAction
        Public Property SelectTypeCol As SelectType
        Public Property FixedHeaderIndicator As FixedHeaderIndicator
        Public Property FilterEvaluationTrigger As FilterEvaluationTrigger
        Public Property FilterOperatorDefaultValue As FilterOperatorDefaultValue
        Public Property FilterOperandStyle As FilterOperandStyle
        Public Property FilterOperatorLocation As FilterOperatorLocation
        Public Property FilterOperatorDropDownItems As FilterOperatorDropDownItems
        Public Property FilterClearButtonLocation As FilterClearButtonLocation
        Public Property BorderStyleFilterCell As UIElementBorderStyle
        Public Property BorderStyleFilterRow As UIElementBorderStyle
        Public Property BorderStyleFilterOperator As UIElementBorderStyle
        Public Property SpecialRowSeparator As SpecialRowSeparator
        Public Property RowSizing As RowSizing
            Get
                Return eRowSizing
            End Get
            Set(ByVal value As RowSizing)
                eRowSizing = value : Changed()
            End Set
        End Property

        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public Property AllowColMoving As AllowColMoving
        Public Property AllowColSwapping As AllowColSwapping
        Public Property AllowGroupBy As DefaultableBoolean
        Public Property WrapHeaderText As DefaultableBoolean

        Public Property RowAppearance As New Appearance
        Public Property RowAlternateAppearance As New Appearance
        Public Property SelectedRowAppearance As New Appearance
        Public Property HotTrackRowCellAppearance As New Appearance
        Public Property RowSelectorAppearance As New Appearance
        Public Property HeaderAppearance As New Appearance
        Public Property CardAreaAppearance As New Appearance
        Public Property FilterRowAppearance As New Appearance
        Public Property FilterRowAppearanceActive As New Appearance
        Public Property FilterRowSelectorAppearance As New Appearance
        Public Property FilterCellAppearance As New Appearance
        Public Property FilterCellAppearanceActive As New Appearance
        Public Property FilterRowPromptAppearance As New Appearance
        Public Property FilterOperatorAppearance As New Appearance
        Public Property SpecialRowSeparatorAppearance As New Appearance

        Private Sub Changed()
            If layOwner IsNot Nothing Then layOwner.Changed()
        End Sub
    End Class

    Public Class BandsCollection
        Implements IEnumerable(Of UltraGridBand)

        Private ReadOnly lstBands As New List(Of UltraGridBand)

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridBand
            Get
                Return lstBands(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return lstBands.Count
            End Get
        End Property

        ''' <summary>
        ''' Keeps at most one band, unlike the library, whose BandsCollection holds a band for each
        ''' level of hierarchical data.
        ''' </summary>
        Friend Sub SetBand(ByVal band As UltraGridBand)
            lstBands.Clear()
            If band IsNot Nothing Then lstBands.Add(band)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridBand) Implements IEnumerable(Of UltraGridBand).GetEnumerator
            Return lstBands.GetEnumerator()
        End Function

        Private Function GetEnumeratorAlt() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lstBands.GetEnumerator()
        End Function
    End Class

    ''' <summary>The rows' structure: the bound list's columns (one band, the grid shows SingleBand).</summary>
    Public Class UltraGridBand
        Friend ReadOnly Layout As UltraGridLayout

        Friend Sub New(ByVal layout As UltraGridLayout, ByVal key As String)
            Me.Layout = layout
            Me.Key = key
            Override = New UltraGridOverride(layout)
            Columns = New ColumnsCollection()
            ColumnFilters = New ColumnFiltersCollection(Me)
        End Sub

        Public ReadOnly Property Key As String
        ''' <summary>
        ''' Always 0 here, since SetBand leaves only one band; in the library a child band's index
        ''' is its position in Bands.
        ''' </summary>
        Public ReadOnly Property Index As Integer = 0
        Public ReadOnly Property Override As UltraGridOverride
        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property ColumnFilters As ColumnFiltersCollection

        ''' <summary>Key of the column in which the filter row shows its prompt.</summary>
        Public Property SpecialRowPromptField As String = ""

        Friend Function GetHeaderClickAction() As HeaderClickAction
            If Override.HeaderClickAction <> HeaderClickAction.Default Then Return Override.HeaderClickAction
            Return Layout.Override.HeaderClickAction
        End Function

        Friend Function GetSelectTypeCol() As SelectType
            If Override.SelectTypeCol <> SelectType.Default Then Return Override.SelectTypeCol
            Return Layout.Override.SelectTypeCol
        End Function

        Friend Function GetColumnAutoSizeMode() As ColumnAutoSizeMode
            If Override.ColumnAutoSizeMode <> ColumnAutoSizeMode.Default Then Return Override.ColumnAutoSizeMode
            Return Layout.Override.ColumnAutoSizeMode
        End Function
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable(Of UltraGridColumn)

        Private ReadOnly lstColumns As New List(Of UltraGridColumn)

        ''' <summary>The column with this key; an unknown key throws.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridColumn
            Get
                For Each col As UltraGridColumn In lstColumns
                    If String.Equals(col.Key, key, StringComparison.OrdinalIgnoreCase) Then Return col
                Next
                Throw New ArgumentException("Key not found: " & key, "key")
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridColumn
            Get
                Return lstColumns(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return lstColumns.Count
            End Get
        End Property

        Friend Sub Add(ByVal col As UltraGridColumn)
            lstColumns.Add(col)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridColumn) Implements IEnumerable(Of UltraGridColumn).GetEnumerator
            Return lstColumns.GetEnumerator()
        End Function

        Private Function GetEnumeratorAlt() As IEnumerator Implements IEnumerable.GetEnumerator
            Return lstColumns.GetEnumerator()
        End Function
    End Class

    ''' <summary>One field of the bound list, shown as one column of the grid.</summary>
    Public Class UltraGridColumn
        Friend ReadOnly Descriptor As PropertyDescriptor
        Friend GridColumn As DataGridViewColumn
        Private bolHidden As Boolean
        Private intWidth As Integer = 100
        Private strFormat As String
        Private eSortIndicator As SortIndicator
        Private eMultiLine As DefaultableBoolean

        Friend Sub New(ByVal band As UltraGridBand, ByVal descriptor As PropertyDescriptor, ByVal index As Integer)
            Me.Band = band
            Me.Descriptor = descriptor
            Me.Index = index
            Key = descriptor.Name
            Header = New ColumnHeader(Me)
        End Sub

        Public ReadOnly Property Band As UltraGridBand
        Public ReadOnly Property Key As String
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Header As ColumnHeader
        Public ReadOnly Property CellAppearance As New Appearance
        Public ReadOnly Property FilterCellAppearance As New Appearance
        Public ReadOnly Property FilterOperatorAppearance As New Appearance

        Public ReadOnly Property DataType As Type
            Get
                Return Descriptor.PropertyType
            End Get
        End Property

        Public Property Hidden As Boolean
            Get
                Return bolHidden
            End Get
            Set(ByVal value As Boolean)
                bolHidden = value
                If GridColumn IsNot Nothing Then GridColumn.Visible = Not value
            End Set
        End Property

        Public ReadOnly Property IsVisibleInLayout As Boolean
            Get
                Return Not bolHidden
            End Get
        End Property

        Public Property Width As Integer
            Get
                If GridColumn IsNot Nothing Then Return GridColumn.Width
                Return intWidth
            End Get
            Set(ByVal value As Integer)
                intWidth = value
                If GridColumn IsNot Nothing Then GridColumn.Width = Math.Max(value, GridColumn.MinimumWidth)
            End Set
        End Property

        ''' <summary>True wraps long cell texts onto more lines (the rows grow with RowSizing AutoFree).</summary>
        Public Property CellMultiLine As DefaultableBoolean
            Get
                Return eMultiLine
            End Get
            Set(ByVal value As DefaultableBoolean)
                eMultiLine = value
                If GridColumn IsNot Nothing Then GridColumn.DefaultCellStyle.WrapMode = If(value = DefaultableBoolean.True, DataGridViewTriState.True, DataGridViewTriState.NotSet)
            End Set
        End Property

        ''' <summary>.NET format string for the cells' text (e.g. "00").</summary>
        Public Property Format As String
            Get
                Return strFormat
            End Get
            Set(ByVal value As String)
                strFormat = value
                Band.Layout.Grid.InvalidateView()
            End Set
        End Property

        ''' <summary>Setting it sorts the rows by this column (with any other sorted columns).</summary>
        Public Property SortIndicator As SortIndicator
            Get
                Return eSortIndicator
            End Get
            Set(ByVal value As SortIndicator)
                Band.Layout.Grid.SortBy(Me, value, True)
            End Set
        End Property

        Friend Sub SetSortIndicator(ByVal value As SortIndicator)
            eSortIndicator = value
            If GridColumn IsNot Nothing Then
                GridColumn.HeaderCell.SortGlyphDirection = If(value = SortIndicator.Ascending, SortOrder.Ascending, If(value = SortIndicator.Descending, SortOrder.Descending, SortOrder.None))
            End If
        End Sub

        ''' <summary>Widens or narrows the column to fit its caption and cell texts.</summary>
        Public Sub PerformAutoResize()
            Band.Layout.Grid.AutoResizeColumn(Me)
        End Sub

        ''' <summary>The text a cell of this column shows for a value.</summary>
        Friend Function FormatValue(ByVal value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            If Not String.IsNullOrEmpty(strFormat) AndAlso TypeOf value Is IFormattable Then
                Return DirectCast(value, IFormattable).ToString(strFormat, Nothing)
            End If
            If TypeOf value Is Date Then
                Dim datWert As Date = CDate(value)
                If datWert.TimeOfDay = TimeSpan.Zero Then Return datWert.ToShortDateString()
            End If
            Return value.ToString()
        End Function
    End Class

    Public Class ColumnHeader
        Private strCaption As String

        Friend Sub New(ByVal column As UltraGridColumn)
            Me.Column = column
            strCaption = column.Key
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
        Public ReadOnly Property Appearance As New Appearance
        Public Property FixedHeaderIndicator As FixedHeaderIndicator

        Public Property Caption As String
            Get
                Return strCaption
            End Get
            Set(ByVal value As String)
                strCaption = value
                If Column.GridColumn IsNot Nothing Then Column.GridColumn.HeaderText = value
            End Set
        End Property
    End Class

    ''' <summary>The band's filters, one a column, set through the filter row.</summary>
    Public Class ColumnFiltersCollection
        Private ReadOnly bndOwner As UltraGridBand
        Private ReadOnly dicFilter As New Dictionary(Of UltraGridColumn, ColumnFilter)

        Friend Sub New(ByVal band As UltraGridBand)
            bndOwner = band
        End Sub

        Default Public ReadOnly Property Item(ByVal key As String) As ColumnFilter
            Get
                Return Item(bndOwner.Columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal column As UltraGridColumn) As ColumnFilter
            Get
                Dim cf As ColumnFilter = Nothing
                If Not dicFilter.TryGetValue(column, cf) Then
                    cf = New ColumnFilter(column)
                    dicFilter(column) = cf
                End If
                Return cf
            End Get
        End Property

        Friend ReadOnly Property ActiveFilters As IEnumerable(Of ColumnFilter)
            Get
                Return dicFilter.Values.Where(Function(cf) cf.Operand <> "").ToList()
            End Get
        End Property

        ''' <summary>Removes every column's filter; all rows are filtered in again.</summary>
        Public Sub ClearAllFilters()
            For Each cf As ColumnFilter In dicFilter.Values
                cf.Operand = ""
            Next
            bndOwner.Layout.Grid.FiltersChanged(Nothing, False)
        End Sub
    End Class

    ''' <summary>A column's filter: rows whose cell text doesn't contain the operand are filtered out.</summary>
    Public Class ColumnFilter
        Friend Sub New(ByVal column As UltraGridColumn)
            Me.Column = column
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
        Friend Property Operand As String = ""

        ''' <summary>
        ''' Only a case-insensitive substring test on the cell text in the current culture; the
        ''' library's ColumnFilter instead evaluates its FilterConditions with their operators, and
        ''' Operand here is not public as those are.
        ''' </summary>
        Friend Function Passes(ByVal row As UltraGridRow) As Boolean
            If Operand = "" Then Return True
            Return row.Cells(Column).Text.IndexOf(Operand, StringComparison.CurrentCultureIgnoreCase) >= 0
        End Function
    End Class

End Namespace
