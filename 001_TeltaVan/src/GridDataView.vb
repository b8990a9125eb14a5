' Class GridDataView: DataView used as grid data source; InternalRowFilter is the filter the program sets itself.
Public Class GridDataView
    Inherits DataView

    Public Sub New(ByVal table As DataTable)
        MyBase.New(table)
    End Sub

    Public Property InternalRowFilter() As String
        Get
            Return RowFilter
        End Get
        Set(ByVal value As String)
            RowFilter = value
        End Set
    End Property

End Class
