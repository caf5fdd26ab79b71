' Stand-in for the DevExpress data library (DevExpress.Data, not available here): the sort order
' and summary kinds the grid and lookup columns use.
Namespace DevExpress.Data

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

End Namespace
