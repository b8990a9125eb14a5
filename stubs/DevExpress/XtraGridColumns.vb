' Stand-in for DevExpress.XtraGrid.Columns: grid columns bound by FieldName, their options, sort and filter info.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Columns
    Public Enum FixedStyle
        None
        Left
        Right
    End Enum
    Public Enum ColumnFilterType
        None
        Custom
    End Enum

    Public Class OptionsColumn
        Friend Owner As GridColumn
        Private _edit As Boolean = True, _focus As Boolean = True, _ro As Boolean
        Public Property AllowEdit As Boolean
            Get
                Return _edit
            End Get
            Set(value As Boolean)
                _edit = value : Owner.EditChanged()
            End Set
        End Property
        Public Property AllowFocus As Boolean
            Get
                Return _focus
            End Get
            Set(value As Boolean)
                _focus = value : Owner.EditChanged()
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return _ro
            End Get
            Set(value As Boolean)
                _ro = value : Owner.EditChanged()
            End Set
        End Property
        Public Property AllowMove As Boolean = True
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowSize As Boolean = True
        Public Property AllowIncrementalSearch As Boolean = True
        Public Property FixedWidth As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
    End Class

    Public Class ColumnFilterInfo
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The type, value and display text arguments are ignored and only the filter string is
        ''' kept; DevExpress's ColumnFilterInfo stores them as its Type, Value and DisplayText.
        ''' </summary>
        Public Sub New(type As ColumnFilterType, value As Object, filterString As String, displayText As String)
            Me.FilterString = If(filterString, "")
        End Sub
        Public ReadOnly Property FilterString As String = ""
    End Class

    Public Class GridColumn
        Inherits System.ComponentModel.Component
        Friend View As ColumnView
        Private _visibleIndex As Integer = -1, _caption As String, _width As Integer = 75, _sort As ColumnSortOrder
        Private _edit As DevExpress.XtraEditors.Repository.RepositoryItem, _filter As New ColumnFilterInfo
        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property ToolTip As String = ""
        Public Property CustomizationCaption As String = ""
        Public Property ImageIndex As Integer = -1
        Public Property ImageAlignment As StringAlignment
        Public Property Fixed As FixedStyle
        Public Property FilterMode As ColumnFilterMode
        Public Property SortMode As ColumnSortMode
        Public Property UnboundType As UnboundColumnType
        ''' <summary>
        ''' Assigning GroupIndex only stores the number here and neither regroups nor refreshes the
        ''' view, whereas in DevExpress setting a column's GroupIndex groups the view by that
        ''' column. Here grouping comes only from GridView.GroupCount or from sort entries inserted
        ''' below the group count.
        ''' </summary>
        Public Property GroupIndex As Integer = -1
        Public ReadOnly Property OptionsColumn As New OptionsColumn With {.Owner = Me}
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property GroupFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property SummaryItem As New GridColumnSummaryItem

        Public Property Caption As String
            Get
                If _caption Is Nothing Then Return FieldName
                Return _caption
            End Get
            Set(value As String)
                _caption = value : Changed()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value : Changed()
            End Set
        End Property
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return _edit
            End Get
            Set(value As DevExpress.XtraEditors.Repository.RepositoryItem)
                _edit = value : Changed()
            End Set
        End Property
        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                If View IsNot Nothing Then View.MoveColumn(Me, value) Else _visibleIndex = value
            End Set
        End Property
        Friend Sub SetVisibleIndex(value As Integer)
            _visibleIndex = value
        End Sub
        Public Property Visible As Boolean
            Get
                Return _visibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                If Not value Then
                    VisibleIndex = -1
                ElseIf View IsNot Nothing Then
                    VisibleIndex = View.VisibleColumnCount
                Else
                    _visibleIndex = 0
                End If
            End Set
        End Property
        Public Property SortOrder As ColumnSortOrder
            Get
                Return _sort
            End Get
            Set(value As ColumnSortOrder)
                _sort = value
                If View IsNot Nothing Then
                    View.SortInfo.RemoveColumn(Me)
                    If value <> ColumnSortOrder.None Then View.SortInfo.Add(New GridColumnSortInfo(Me, value))
                End If
            End Set
        End Property
        Friend Sub SetSort(value As ColumnSortOrder)
            _sort = value
        End Sub
        Public Property FilterInfo As ColumnFilterInfo
            Get
                Return _filter
            End Get
            Set(value As ColumnFilterInfo)
                _filter = If(value, New ColumnFilterInfo) : If View IsNot Nothing Then View.RefreshData()
            End Set
        End Property
        Friend Sub EditChanged()
            If View IsNot Nothing Then View.ApplyReadOnly(Me)
        End Sub
        Private Sub Changed()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub
        Public Overrides Function ToString() As String
            Return Caption
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits OwnedCollection(Of GridColumn)
        Private ReadOnly _view As ColumnView
        Public Sub New(view As ColumnView)
            _view = view
        End Sub
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property
        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            For Each c In Me
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function
        Public Function ColumnByName(name As String) As GridColumn
            For Each c In Me
                If c.Name = name Then Return c
            Next
            Return Nothing
        End Function
        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName}
            Add(c)
            Return c
        End Function
        Public Function AddVisible(fieldName As String) As GridColumn
            Dim c = AddField(fieldName)
            c.Visible = True
            Return c
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = _view
            _view.LayoutChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim c = Me(index)
            MyBase.RemoveItem(index)
            c.View = Nothing
            _view.SortInfo.RemoveColumn(c)
            _view.LayoutChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.View = Nothing
            Next
            MyBase.ClearItems()
            _view.SortInfo.Clear()
            _view.LayoutChanged()
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column : Me.SortOrder = sortOrder
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits OwnedCollection(Of GridColumnSortInfo)
        Private ReadOnly _view As ColumnView
        Friend GroupCount As Integer
        Public Sub New(view As ColumnView)
            _view = view
        End Sub
        Friend Sub RemoveColumn(c As GridColumn)
            For i = Count - 1 To 0 Step -1
                If Me(i).Column Is c Then RemoveAt(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSortInfo)
            RemoveColumn(item.Column)
            MyBase.InsertItem(Math.Min(index, Count), item)
            item.Column.SetSort(item.SortOrder)
            If IndexOf(item) < GroupCount Then item.Column.GroupIndex = IndexOf(item)
            _view.RefreshData()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Column.SetSort(ColumnSortOrder.None)
            MyBase.RemoveItem(index)
            _view.RefreshData()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.Column.SetSort(ColumnSortOrder.None)
            Next
            MyBase.ClearItems()
            _view.RefreshData()
        End Sub
    End Class
End Namespace
