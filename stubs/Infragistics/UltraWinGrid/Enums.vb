' Stand-in for the Infragistics WinForms grid (Infragistics.Win.UltraWinGrid), which can't be had
' here: the settings the project's forms and designers give the grid. [Default] leaves a band's
' setting to the layout's.

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>
    ''' Each enum here holds only the members listed, with values fixed from zero; an unset property
    ''' of these types reads as its zero member, which is [Default] in all but SortIndicator, where
    ''' it is None.
    ''' </summary>
    Public Enum ViewStyle
        [Default] = 0
        SingleBand = 1
        MultiBand = 2
    End Enum

    Public Enum AllowAddNew
        [Default] = 0
        No = 1
        Yes = 2
    End Enum

    Public Enum CellClickAction
        [Default] = 0
        Edit = 1
        RowSelect = 2
        CellSelect = 3
    End Enum

    Public Enum HeaderClickAction
        [Default] = 0
        [Select] = 1
        SortSingle = 2
        SortMulti = 3
    End Enum

    Public Enum SelectType
        [Default] = 0
        None = 1
        [Single] = 2
        Extended = 3
    End Enum

    Public Enum SortIndicator
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum FilterUIType
        [Default] = 0
        HeaderIcons = 1
        FilterRow = 2
    End Enum

    Public Enum FilterEvaluationTrigger
        [Default] = 0
        OnCellValueChange = 1
        OnLeaveCell = 2
    End Enum

    Public Enum FilterOperatorDefaultValue
        [Default] = 0
        Equals = 1
        Contains = 2
        StartsWith = 3
    End Enum

    Public Enum FilterOperandStyle
        [Default] = 0
        None = 1
        Edit = 2
        DropDownList = 3
    End Enum

    Public Enum FilterOperatorLocation
        [Default] = 0
        WithOperand = 1
        Hidden = 2
    End Enum

    Public Enum FilterOperatorDropDownItems
        [Default] = 0
        All = 1
    End Enum

    Public Enum FilterClearButtonLocation
        [Default] = 0
        Row = 1
        Cell = 2
        RowAndCell = 3
        Hidden = 4
    End Enum

    Public Enum SpecialRowSeparator
        [Default] = 0
        None = 1
        FilterRow = 2
    End Enum

    Public Enum FixedHeaderIndicator
        [Default] = 0
        Button = 1
        None = 2
    End Enum

    Public Enum AllowColMoving
        [Default] = 0
        NotAllowed = 1
        WithinBand = 2
    End Enum

    Public Enum AllowColSwapping
        [Default] = 0
        NotAllowed = 1
        WithinBand = 2
    End Enum

    Public Enum ColumnAutoSizeMode
        [Default] = 0
        None = 1
        VisibleRows = 2
        AllRowsInBand = 3
    End Enum

    Public Enum RowSizing
        [Default] = 0
        Fixed = 1
        Free = 2
        AutoFixed = 3
        AutoFree = 4
    End Enum

    Public Enum RowConnectorStyle
        [Default] = 0
        None = 1
        Dotted = 2
        Solid = 3
    End Enum

    Public Enum ScrollBounds
        [Default] = 0
        ScrollToLastItem = 1
        ScrollToFill = 2
    End Enum

    Public Enum ScrollStyle
        [Default] = 0
        Deferred = 1
        Immediate = 2
    End Enum

End Namespace
