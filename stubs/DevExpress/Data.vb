' Stand-in for DevExpress.Data: the sort, summary and unbound-column kinds the grid and reports use.
Namespace DevExpress.Data

    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        DateTime
        [String]
        [Boolean]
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

    ' A view's data controller: the rows of its data source, whether the view's filter shows them or not.
    Public Class BaseGridController
        Public ReadOnly Property ListSourceRowCount As Integer
        Public Sub New(count As Integer)
            ListSourceRowCount = count
        End Sub
    End Class

End Namespace
