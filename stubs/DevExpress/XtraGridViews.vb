' Stand-in for DevExpress.XtraGrid.Views.Base: the column view that shows, edits, sorts and filters the grid's data list.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraGrid.Views.Base
    ''' <summary>
    ''' The event arguments here carry no data. DevExpress's FocusedRowChangedEventArgs gives
    ''' PrevFocusedRowHandle and FocusedRowHandle, so handlers in this stub have to read the view's
    ''' FocusedRowHandle instead.
    ''' </summary>
    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
    End Class
    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class
    ''' <summary>
    ''' This stub has only Allow. DevExpress's RowAllowEventArgs also carries the RowHandle of the
    ''' row being left.
    ''' </summary>
    Public Class RowAllowEventArgs
        Inherits EventArgs
        Public Sub New(allow As Boolean)
            Me.Allow = allow
        End Sub
        Public Property Allow As Boolean
    End Class
    ''' <summary>
    ''' This stub carries only Column and Appearance. DevExpress's RowCellCustomDrawEventArgs also
    ''' gives RowHandle, CellValue, DisplayText, Bounds, Graphics and Handled.
    ''' </summary>
    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn, appearance As AppearanceObject)
            Me.Column = column : Me.Appearance = appearance
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As AppearanceObject
    End Class
    ''' <summary>
    ''' This stub has no ListSourceRowIndex1, ListSourceRowIndex2 or SortOrder, which DevExpress's
    ''' CustomColumnSortEventArgs provides. A handler here can compare only the two values and the
    ''' column.
    ''' </summary>
    Public Class CustomColumnSortEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn, value1 As Object, value2 As Object)
            Me.Column = column : Me.Value1 = value1 : Me.Value2 = value2
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value1 As Object
        Public ReadOnly Property Value2 As Object
        Public Property Result As Integer
        Public Property Handled As Boolean
    End Class
    Public Class ViewFilter
        Private ReadOnly _view As ColumnView
        Friend Sub New(view As ColumnView)
            _view = view
        End Sub
        Public Sub Clear()
            For Each c In _view.Columns
                If c.FilterInfo.FilterString <> "" Then c.FilterInfo = Nothing
            Next
            _view.ActiveFilterString = ""
        End Sub
    End Class

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Friend _grid As GridControl
        Friend Initializing As Boolean
        Public Property Name As String = ""
        Public Event DoubleClick As EventHandler
        Public Event Click As EventHandler
        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If value Is _grid Then Return
                _grid = value
                If value IsNot Nothing AndAlso value.MainView Is Nothing Then value.MainView = Me
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            If _grid IsNot Nothing AndAlso _grid.MainView Is Me Then _grid.BindView()
        End Sub
        Friend Sub RaiseDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub
        Friend Sub RaiseClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
        Friend Overridable Sub Attach()
        End Sub
    End Class

    Public Class ColumnView
        Inherits BaseView
        Private _list As IList, _items As New List(Of Object), _focused As Integer = GridControl.InvalidRowHandle
        Private _busy, _inGrid, _fill As Integer, _refreshPending As Boolean, _filter As String = ""
        Private ReadOnly _unbound As New Dictionary(Of Object, Dictionary(Of String, Object))
        Private ReadOnly _lookups As New Dictionary(Of RepositoryItemLookUpEdit, List(Of KeyValuePair(Of Object, String)))
        Private _pushed As Object, _hasPushed As Boolean
        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection
        Public ReadOnly Property FormatConditions As New StyleFormatConditionCollection
        Public ReadOnly Property ActiveFilter As ViewFilter
        Public Event FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs)
        Public Event CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        Public Event InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs)
        Public Event ValidatingEditor(sender As Object, e As BaseContainerValidateEditorEventArgs)
        Public Event BeforeLeaveRow(sender As Object, e As RowAllowEventArgs)
        Public Event CustomColumnSort(sender As Object, e As CustomColumnSortEventArgs)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
            SortInfo = New GridColumnSortInfoCollection(Me)
            ActiveFilter = New ViewFilter(Me)
        End Sub

        Friend ReadOnly Property Grid As DataGridView
            Get
                If _grid Is Nothing OrElse _grid.MainView IsNot Me Then Return Nothing
                Return _grid.Grid
            End Get
        End Property
        Public ReadOnly Property DataSource As Object
            Get
                Return _list
            End Get
        End Property
        Public ReadOnly Property RowCount As Integer
            Get
                Return _items.Count
            End Get
        End Property
        Public ReadOnly Property DataRowCount As Integer
            Get
                Return _items.Count
            End Get
        End Property
        Public ReadOnly Property VisibleColumnCount As Integer
            Get
                Return VisibleColumns.Count
            End Get
        End Property
        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            End Get
        End Property
        Public Property ActiveFilterString As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = If(value, "") : RefreshData()
            End Set
        End Property
        ''' <summary>
        ''' This stub reports True whenever a hosted column editor is open, even if its value has
        ''' not changed. DevExpress's EditingValueModified is True only once the active editor's
        ''' value has been changed.
        ''' </summary>
        Public ReadOnly Property EditingValueModified As Boolean
            Get
                Return _host IsNot Nothing OrElse Grid IsNot Nothing AndAlso Grid.IsCurrentCellInEditMode AndAlso Grid.IsCurrentCellDirty
            End Get
        End Property
        Public ReadOnly Property ActiveEditor As Object
            Get
                Return If(_host, If(Grid Is Nothing, Nothing, Grid.EditingControl))
            End Get
        End Property

        ' ---- binding ----
        Friend Sub SetList(list As IList)
            If TypeOf _list Is IBindingList Then RemoveHandler DirectCast(_list, IBindingList).ListChanged, AddressOf OnListChanged
            ' a new data source posts the focused row's pending edit (a new row) to its table first
            Dim drv = TryCast(If(_focused >= 0 AndAlso _focused < _items.Count, _items(_focused), Nothing), DataRowView)
            If drv IsNot Nothing AndAlso (drv.IsNew OrElse drv.IsEdit) Then drv.EndEdit()
            _list = list
            _unbound.Clear()
            If TypeOf _list Is IBindingList Then AddHandler DirectCast(_list, IBindingList).ListChanged, AddressOf OnListChanged
            If Columns.Count = 0 AndAlso _list IsNot Nothing Then PopulateColumns()
            _focused = GridControl.InvalidRowHandle
            LayoutChanged()
        End Sub
        Public Sub PopulateColumns()
            Columns.Clear()
            For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(_list)
                Columns.AddVisible(p.Name)
            Next
        End Sub
        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If _busy > 0 Then Return
            If e.ListChangedType = ListChangedType.ItemChanged Then
                Dim h = If(e.NewIndex >= 0 AndAlso e.NewIndex < _list.Count, _items.IndexOf(_list(e.NewIndex)), -1)
                If h >= 0 Then UpdateGridRow(h) : Return
            End If
            If e.ListChangedType = ListChangedType.PropertyDescriptorChanged OrElse e.ListChangedType = ListChangedType.ItemMoved Then Return
            RefreshData()
        End Sub

        Public Sub RefreshData()
            If Grid IsNot Nothing AndAlso _inGrid > 0 AndAlso Grid.IsHandleCreated Then
                If Not _refreshPending Then _refreshPending = True : Grid.BeginInvoke(New MethodInvoker(AddressOf RefreshData))
                Return
            End If
            _refreshPending = False
            If Initializing Then Return
            Dim keep = GetDataRowOrItem(_focused)
            Dim oldHandle = _focused
            BuildItems()
            Dim nh = GridControl.InvalidRowHandle
            If keep IsNot Nothing Then
                For i = 0 To _items.Count - 1
                    If Object.Equals(RowKey(_items(i)), keep) Then nh = i : Exit For
                Next
            End If
            If nh < 0 AndAlso _items.Count > 0 Then nh = Math.Max(0, Math.Min(If(oldHandle < 0, 0, oldHandle), _items.Count - 1))
            FillGrid()
            ChangeFocus(nh, True)
        End Sub
        Private Function RowKey(item As Object) As Object
            If TypeOf item Is DataRowView Then Return DirectCast(item, DataRowView).Row
            Return item
        End Function
        Private Function GetDataRowOrItem(h As Integer) As Object
            If h < 0 OrElse h >= _items.Count Then Return Nothing
            Return RowKey(_items(h))
        End Function

        Private Sub BuildItems()
            _items = New List(Of Object)
            If _list Is Nothing Then Return
            Dim crit = New List(Of String)
            If _filter <> "" Then crit.Add("(" & _filter & ")")
            For Each c In Columns
                If c.FilterInfo.FilterString <> "" Then crit.Add("(" & c.FilterInfo.FilterString & ")")
            Next
            Dim keep As HashSet(Of DataRow) = Nothing
            ' In this stub, the view and column filter strings take effect only for lists backed
            ' by a DataTable, and DataTable.Select reads them as DataTable expressions. Other
            ' lists are shown unfiltered. DevExpress filters any data source and reads filters in
            ' its own criteria language.
            If crit.Count > 0 AndAlso TypeOf _list Is ITypedList Then
                Dim tbl = FindTable()
                If tbl IsNot Nothing Then keep = New HashSet(Of DataRow)(tbl.Select(String.Join(" AND ", crit)))
            End If
            For Each it In _list
                If keep IsNot Nothing AndAlso TypeOf it Is DataRowView Then
                    Dim drv = DirectCast(it, DataRowView)
                    If Not drv.IsNew AndAlso Not keep.Contains(drv.Row) Then Continue For
                End If
                _items.Add(it)
            Next
            Dim sorts = SortInfo.ToList()
            If sorts.Count = 0 Then Return
            _items = _items.OrderBy(Function(x) x, Comparer(Of Object).Create(
                Function(a, b)
                    For Each s In sorts
                        Dim r = CompareValues(s.Column, GetItemValue(a, s.Column.FieldName), GetItemValue(b, s.Column.FieldName))
                        If r <> 0 Then Return If(s.SortOrder = ColumnSortOrder.Descending, -r, r)
                    Next
                    Return 0
                End Function)).ToList()
        End Sub
        Private Function FindTable() As DataTable
            For Each it In _list
                If TypeOf it Is DataRowView Then Return DirectCast(it, DataRowView).Row.Table
            Next
            If TypeOf _list Is DataView Then Return DirectCast(_list, DataView).Table
            Return Nothing
        End Function
        Private Function CompareValues(col As GridColumn, v1 As Object, v2 As Object) As Integer
            If col.SortMode = ColumnSortMode.Custom Then
                Dim e As New CustomColumnSortEventArgs(col, v1, v2)
                RaiseEvent CustomColumnSort(Me, e)
                If e.Handled Then Return e.Result
            End If
            If col.SortMode = ColumnSortMode.DisplayText Then
                v1 = GetDisplayText(col, v1) : v2 = GetDisplayText(col, v2)
            End If
            Dim n1 = v1 Is Nothing OrElse IsDBNull(v1), n2 = v2 Is Nothing OrElse IsDBNull(v2)
            If n1 OrElse n2 Then Return If(n1 AndAlso n2, 0, If(n1, -1, 1))
            If TypeOf v1 Is String Then Return String.Compare(CStr(v1), v2.ToString(), StringComparison.CurrentCultureIgnoreCase)
            Try
                Return Comparer.Default.Compare(v1, v2)
            Catch ex As ArgumentException
                Return String.Compare(v1.ToString(), v2.ToString(), StringComparison.CurrentCulture)
            End Try
        End Function

        ' ---- item values ----
        Friend Function GetItemValue(item As Object, field As String) As Object
            If item Is Nothing OrElse String.IsNullOrEmpty(field) Then Return Nothing
            If TypeOf item Is DataRowView Then
                Dim drv = DirectCast(item, DataRowView)
                If drv.Row.Table.Columns.Contains(field) Then
                    If drv.Row.RowState = DataRowState.Deleted OrElse drv.Row.RowState = DataRowState.Detached AndAlso Not drv.IsNew Then Return Nothing
                    Return drv(field)
                End If
            Else
                Dim p = TypeDescriptor.GetProperties(item).Find(field, True)
                If p IsNot Nothing Then Return p.GetValue(item)
            End If
            Dim d As Dictionary(Of String, Object) = Nothing
            If _unbound.TryGetValue(RowKey(item), d) AndAlso d.ContainsKey(field) Then Return d(field)
            Return Nothing
        End Function
        Private Sub SetItemValue(item As Object, field As String, value As Object)
            If value Is Nothing Then value = DBNull.Value
            If TypeOf item Is DataRowView Then
                Dim drv = DirectCast(item, DataRowView)
                If drv.Row.Table.Columns.Contains(field) Then
                    Dim dc = drv.Row.Table.Columns(field)
                    If Not IsDBNull(value) AndAlso Not dc.DataType.IsInstanceOfType(value) Then
                        If TypeOf value Is String AndAlso CStr(value) = "" AndAlso dc.DataType IsNot GetType(String) Then value = DBNull.Value Else value = Convert.ChangeType(value, dc.DataType)
                    End If
                    drv(field) = value : Return
                End If
            Else
                Dim p = TypeDescriptor.GetProperties(item).Find(field, True)
                If p IsNot Nothing Then
                    If IsDBNull(value) Then value = Nothing
                    If value IsNot Nothing AndAlso Not p.PropertyType.IsInstanceOfType(value) Then value = Convert.ChangeType(value, p.PropertyType)
                    p.SetValue(item, value) : Return
                End If
            End If
            Dim k = RowKey(item)
            If Not _unbound.ContainsKey(k) Then _unbound(k) = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            _unbound(k)(field) = value
        End Sub
        Private Function FieldType(col As GridColumn) As Type
            Dim tbl = If(_list Is Nothing, Nothing, FindTable())
            If tbl IsNot Nothing AndAlso tbl.Columns.Contains(col.FieldName) Then Return tbl.Columns(col.FieldName).DataType
            If _list IsNot Nothing Then
                Dim p = ListBindingHelper.GetListItemProperties(_list).Find(col.FieldName, True)
                If p IsNot Nothing Then Return p.PropertyType
            End If
            Select Case col.UnboundType
                Case UnboundColumnType.Boolean : Return GetType(Boolean)
                Case UnboundColumnType.DateTime : Return GetType(DateTime)
                Case UnboundColumnType.Decimal : Return GetType(Decimal)
                Case UnboundColumnType.Integer : Return GetType(Integer)
                Case UnboundColumnType.String : Return GetType(String)
            End Select
            Return GetType(Object)
        End Function

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < _items.Count
        End Function
        Public Function GetRow(rowHandle As Integer) As Object
            Return If(IsValidRowHandle(rowHandle), _items(rowHandle), Nothing)
        End Function
        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim drv = TryCast(GetRow(rowHandle), DataRowView)
            Return If(drv Is Nothing, Nothing, drv.Row)
        End Function
        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(_focused)
        End Function
        Public ReadOnly Property DataController As BaseGridController
            Get
                Return New BaseGridController(If(_list Is Nothing, 0, _list.Count))
            End Get
        End Property
        Public Function GetListSourceRowCellValue(listSourceRowIndex As Integer, fieldName As String) As Object
            Return GetItemValue(_list(listSourceRowIndex), fieldName)
        End Function
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Return GetItemValue(GetRow(rowHandle), fieldName)
        End Function
        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetItemValue(GetRow(rowHandle), column.FieldName)
        End Function
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            If column Is Nothing Then Return ""
            Return GetDisplayText(column, GetRowCellValue(rowHandle, column))
        End Function
        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            SetRowCellValue(rowHandle, Columns(fieldName), value, fieldName)
        End Sub
        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column Is Nothing Then Return
            SetRowCellValue(rowHandle, column, value, column.FieldName)
        End Sub
        Private Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object, field As String)
            Dim item = GetRow(rowHandle)
            If item Is Nothing Then Return
            _busy += 1
            Try
                SetItemValue(item, field, value)
            Finally
                _busy -= 1
            End Try
            UpdateGridRow(rowHandle)
            If column IsNot Nothing Then RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        ' ---- display text ----
        Friend Function GetDisplayText(col As GridColumn, value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Dim lk = TryCast(col.ColumnEdit, RepositoryItemLookUpEdit)
            If lk IsNot Nothing Then
                For Each kv In LookupPairs(lk)
                    If ValuesEqual(kv.Key, value) Then Return kv.Value
                Next
                Return ""
            End If
            Dim fi = col.DisplayFormat
            If fi.FormatType = FormatType.None AndAlso TypeOf col.ColumnEdit Is RepositoryItemTextEdit Then fi = DirectCast(col.ColumnEdit, RepositoryItemTextEdit).DisplayFormat
            If fi.FormatType <> FormatType.None AndAlso Not String.IsNullOrEmpty(fi.FormatString) Then
                Try
                    If fi.FormatString.Contains("{") Then Return String.Format(fi.FormatString, value)
                    Return String.Format("{0:" & fi.FormatString & "}", value)
                Catch ex As FormatException
                End Try
            End If
            Return Convert.ToString(value)
        End Function
        Private Shared Function ValuesEqual(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse IsDBNull(a) Then Return b Is Nothing OrElse IsDBNull(b)
            If b Is Nothing OrElse IsDBNull(b) Then Return False
            If a.Equals(b) Then Return True
            Try
                Return Comparer.Default.Compare(a, Convert.ChangeType(b, a.GetType())) = 0
            Catch ex As Exception
                Return String.Equals(a.ToString(), b.ToString(), StringComparison.OrdinalIgnoreCase)
            End Try
        End Function
        Private Function LookupPairs(lk As RepositoryItemLookUpEdit) As List(Of KeyValuePair(Of Object, String))
            Dim res As New List(Of KeyValuePair(Of Object, String))
            If lk.DataSource Is Nothing Then Return res
            Dim l = ListBindingHelper.GetList(lk.DataSource)
            If TypeOf l Is IList Then
                Dim props = ListBindingHelper.GetListItemProperties(l)
                Dim vp = props.Find(If(lk.ValueMember, ""), True), dp = props.Find(If(lk.DisplayMember, ""), True)
                For Each it In DirectCast(l, IList)
                    Dim v = If(vp Is Nothing, it, vp.GetValue(it)), d = If(dp Is Nothing, v, dp.GetValue(it))
                    res.Add(New KeyValuePair(Of Object, String)(v, Convert.ToString(d)))
                Next
            End If
            Return res
        End Function
        Private Function ParseValue(col As GridColumn, text As Object, ByRef value As Object) As Boolean
            value = text
            If Not TypeOf text Is String Then Return True
            Dim s = CStr(text)
            Dim lk = TryCast(col.ColumnEdit, RepositoryItemLookUpEdit)
            If lk IsNot Nothing Then
                If s = "" Then value = DBNull.Value : Return True
                For Each kv In LookupPairs(lk)
                    If String.Equals(kv.Value, s, StringComparison.CurrentCultureIgnoreCase) Then value = kv.Key : Return True
                Next
                For Each kv In LookupPairs(lk)
                    If ValuesEqual(kv.Key, s) Then value = kv.Key : Return True
                Next
                Return False
            End If
            Dim t = FieldType(col)
            If t Is GetType(String) OrElse t Is GetType(Object) Then Return True
            If s.Trim() = "" Then value = DBNull.Value : Return True
            Try
                If t Is GetType(Decimal) OrElse t Is GetType(Double) OrElse t Is GetType(Single) Then
                    value = Convert.ChangeType(Decimal.Parse(s, Globalization.NumberStyles.Any), t)
                Else
                    value = Convert.ChangeType(s, t)
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ' ---- grid (DataGridView) ----
        Friend Overrides Sub Attach()
            Dim g = Grid
            If g Is Nothing Then Return
            AddHandler g.CellFormatting, AddressOf OnCellFormatting
            AddHandler g.CellValidating, AddressOf OnCellValidating
            AddHandler g.CellValueChanged, AddressOf OnGridCellValueChanged
            AddHandler g.CellBeginEdit, AddressOf OnCellBeginEdit
            AddHandler g.CurrentCellChanged, AddressOf OnCurrentCellChanged
            AddHandler g.CurrentCellDirtyStateChanged, AddressOf OnDirtyStateChanged
            ' Mono's grid raises no dirty state: a check box posts on the click that toggles it
            AddHandler g.CellContentClick, AddressOf OnDirtyStateChanged
            AddHandler g.ColumnHeaderMouseClick, AddressOf OnHeaderClick
            AddHandler g.EditingControlShowing, AddressOf OnEditingControlShowing
            AddHandler g.DataError, Sub(s, e) e.ThrowException = False
            AddHandler g.DoubleClick, Sub(s, e) RaiseDoubleClick(e)
            AddHandler g.Click, Sub(s, e) RaiseClick(e)
            AttachMore(g)
        End Sub
        Friend Overridable Sub AttachMore(g As DataGridView)
        End Sub
        Friend Overridable Sub ApplyViewOptions(g As DataGridView)
        End Sub
        Friend Overridable Sub StyleCell(rowHandle As Integer, col As GridColumn, value As Object, a As AppearanceObject)
        End Sub

        Friend Sub MoveColumn(c As GridColumn, index As Integer)
            Dim vis = VisibleColumns
            vis.Remove(c)
            If index >= 0 Then vis.Insert(Math.Min(index, vis.Count), c)
            c.SetVisibleIndex(-1)
            If Initializing Then c.SetVisibleIndex(index) : Return
            For i = 0 To vis.Count - 1
                vis(i).SetVisibleIndex(i)
            Next
            LayoutChanged()
        End Sub

        Friend Sub LayoutChanged()
            If Grid Is Nothing OrElse Initializing OrElse _grid.Initializing Then Return
            Dim g = Grid
            _fill += 1
            Try
                g.Rows.Clear()
                g.Columns.Clear()
                ApplyViewOptions(g)
                For Each c In VisibleColumns
                    Dim dc As DataGridViewColumn
                    If TypeOf c.ColumnEdit Is RepositoryItemCheckEdit OrElse (c.ColumnEdit Is Nothing AndAlso FieldType(c) Is GetType(Boolean)) Then
                        dc = New DataGridViewCheckBoxColumn()
                    Else
                        dc = New DataGridViewTextBoxColumn With {.ValueType = GetType(String)}
                    End If
                    dc.Name = If(c.Name <> "", c.Name, c.FieldName)
                    dc.HeaderText = If(c.OptionsColumn.ShowCaption, c.Caption, "")
                    dc.ToolTipText = c.ToolTip
                    dc.Tag = c
                    dc.FillWeight = Math.Max(1, c.Width)
                    dc.Width = Math.Max(5, c.Width)
                    dc.Resizable = If(c.OptionsColumn.AllowSize AndAlso Not c.OptionsColumn.FixedWidth, DataGridViewTriState.True, DataGridViewTriState.False)
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    dc.ReadOnly = IsReadOnly(c)
                    dc.Frozen = c.Fixed = FixedStyle.Left
                    Select Case c.AppearanceCell.TextOptions.HAlignment
                        Case HorzAlignment.Center : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case HorzAlignment.Far : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Case HorzAlignment.Near : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        Case Else
                            Dim ft = FieldType(c)
                            If c.ColumnEdit Is Nothing AndAlso ft IsNot GetType(String) AndAlso ft IsNot GetType(Object) AndAlso ft.IsPrimitive OrElse ft Is GetType(Decimal) Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    If c.SortOrder <> ColumnSortOrder.None Then dc.HeaderCell.SortGlyphDirection = If(c.SortOrder = ColumnSortOrder.Ascending, SortOrder.Ascending, SortOrder.Descending)
                    g.Columns.Add(dc)
                Next
            Finally
                _fill -= 1
            End Try
            RefreshData()
        End Sub
        Private Function IsReadOnly(c As GridColumn) As Boolean
            Return Not c.OptionsColumn.AllowEdit OrElse Not c.OptionsColumn.AllowFocus OrElse c.OptionsColumn.ReadOnly OrElse Not Editable
        End Function
        Friend Sub ApplyReadOnly(c As GridColumn)
            Dim ci = GridColumnIndex(c)
            If ci >= 0 Then Grid.Columns(ci).ReadOnly = IsReadOnly(c)
        End Sub
        Friend Overridable ReadOnly Property Editable As Boolean
            Get
                Return True
            End Get
        End Property

        Private Sub FillGrid()
            Dim g = Grid
            If g Is Nothing Then Return
            If g.IsCurrentCellInEditMode Then g.EndEdit()
            CloseHosted(False)
            _fill += 1
            Try
                g.Rows.Clear()
                If g.Columns.Count = 0 Then Return
                For h = 0 To _items.Count - 1
                    g.Rows.Add()
                    UpdateGridRow(h)
                Next
                For Each dc As DataGridViewColumn In g.Columns
                    Dim c = DirectCast(dc.Tag, GridColumn)
                    dc.HeaderCell.SortGlyphDirection = If(c.SortOrder = ColumnSortOrder.None, SortOrder.None, If(c.SortOrder = ColumnSortOrder.Ascending, SortOrder.Ascending, SortOrder.Descending))
                Next
            Finally
                _fill -= 1
            End Try
            RefreshSummary()
        End Sub
        Friend Overridable Sub RefreshSummary()
        End Sub
        Private Sub UpdateGridRow(h As Integer)
            Dim g = Grid
            If g Is Nothing OrElse h < 0 OrElse h >= g.Rows.Count OrElse h >= _items.Count Then Return
            _fill += 1
            Try
                For Each dc As DataGridViewColumn In g.Columns
                    Dim c = DirectCast(dc.Tag, GridColumn)
                    Dim v = GetItemValue(_items(h), c.FieldName)
                    If TypeOf dc Is DataGridViewCheckBoxColumn Then
                        If Not TypeOf v Is Boolean Then v = If(v Is Nothing OrElse IsDBNull(v), False, CBool(v))
                    Else
                        v = GetDisplayText(c, v)
                    End If
                    If Not Object.Equals(g.Rows(h).Cells(dc.Index).Value, v) Then g.Rows(h).Cells(dc.Index).Value = v
                Next
            Finally
                _fill -= 1
            End Try
            g.InvalidateRow(h)
        End Sub
        Friend Function ColumnOf(index As Integer) As GridColumn
            If Grid Is Nothing OrElse index < 0 OrElse index >= Grid.Columns.Count Then Return Nothing
            Return DirectCast(Grid.Columns(index).Tag, GridColumn)
        End Function
        Private Function GridColumnIndex(c As GridColumn) As Integer
            If Grid Is Nothing OrElse c Is Nothing Then Return -1
            For Each dc As DataGridViewColumn In Grid.Columns
                If dc.Tag Is c Then Return dc.Index
            Next
            Return -1
        End Function

        Private Shared ReadOnly BaseFont As Font = New AppearanceObject().Font
        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.RowIndex >= _items.Count Then Return
            Dim col = ColumnOf(e.ColumnIndex)
            Dim raw = GetItemValue(_items(e.RowIndex), col.FieldName)
            Dim a As New AppearanceObject
            Dim ca = col.AppearanceCell
            If ca.BackColor <> Color.Empty Then a.BackColor = ca.BackColor
            If ca.ForeColor <> Color.Empty Then a.ForeColor = ca.ForeColor
            If ca.Options.UseFont OrElse Not Object.Equals(ca.Font, BaseFont) Then a.Font = ca.Font
            StyleCell(e.RowIndex, col, raw, a)
            If a.BackColor <> Color.Empty Then e.CellStyle.BackColor = a.BackColor
            If a.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = If(a.ForeColor = Color.Transparent, e.CellStyle.BackColor, a.ForeColor)
            If a.Font IsNot Nothing AndAlso Not Object.Equals(a.Font, BaseFont) Then e.CellStyle.Font = a.Font
        End Sub
        Private Sub OnCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
            If _fill > 0 OrElse Not Grid.IsCurrentCellInEditMode Then Return
            _hasPushed = False
            Dim col = ColumnOf(e.ColumnIndex)
            Dim v As Object = Nothing
            Dim ok = ParseValue(col, e.FormattedValue, v)
            Dim a As New BaseContainerValidateEditorEventArgs(v)
            If Not ok Then a.Valid = False : a.ErrorText = "Ungültiger Wert"
            _inGrid += 1
            Try
                RaiseEvent ValidatingEditor(Me, a)
            Finally
                _inGrid -= 1
            End Try
            If Not a.Valid Then
                Grid.Rows(e.RowIndex).ErrorText = a.ErrorText
                e.Cancel = True
            Else
                Grid.Rows(e.RowIndex).ErrorText = ""
                _pushed = a.Value : _hasPushed = True
            End If
        End Sub
        Private Sub OnEditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            RemoveHandler e.Control.TextChanged, AddressOf OnEditorTextChanged
            AddHandler e.Control.TextChanged, AddressOf OnEditorTextChanged
        End Sub
        Private Sub OnEditorTextChanged(sender As Object, e As EventArgs)
            If Grid IsNot Nothing AndAlso Grid.IsCurrentCellInEditMode AndAlso Not Grid.IsCurrentCellDirty Then Grid.NotifyCurrentCellDirty(True)
        End Sub
        Private Sub OnDirtyStateChanged(sender As Object, e As EventArgs)
            If _fill > 0 OrElse Grid.CurrentCell Is Nothing Then Return
            Dim col = ColumnOf(Grid.CurrentCell.ColumnIndex)
            If TypeOf Grid.CurrentCell Is DataGridViewCheckBoxCell AndAlso Grid.IsCurrentCellInEditMode Then
                ' a check editor posts at once: its value is validated before the cell takes it
                Dim a As New BaseContainerValidateEditorEventArgs(Grid.CurrentCell.EditedFormattedValue)
                RaiseEvent ValidatingEditor(Me, a)
                If Not a.Valid Then Grid.CancelEdit() : Return
                _pushed = a.Value : _hasPushed = True
                Grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub
        Private Sub OnGridCellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If _fill > 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= _items.Count Then Return
            Dim col = ColumnOf(e.ColumnIndex)
            Dim v = Grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            If _hasPushed Then
                v = _pushed
            ElseIf Not ParseValue(col, v, v) Then
                UpdateGridRow(e.RowIndex) : Return
            End If
            _hasPushed = False
            Dim was = GetItemValue(_items(e.RowIndex), col.FieldName)
            _inGrid += 1
            Try
                _busy += 1
                Try
                    SetItemValue(_items(e.RowIndex), col.FieldName, v)
                Catch ex As Exception
                    Grid.Rows(e.RowIndex).ErrorText = ex.Message
                Finally
                    _busy -= 1
                End Try
                RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(e.RowIndex, col, v))
                ' the check editor's events come once per change of the value (the grid commits the same value again)
                If TypeOf col.ColumnEdit Is RepositoryItemCheckEdit AndAlso Not ValuesEqual(was, v) Then
                    Dim ed = col.ColumnEdit.CreateEditor()
                    SetSilently(ed, col, Not CBool(If(IsDBNull(v) OrElse v Is Nothing, False, v)))
                    ed.EditValue = v
                End If
            Finally
                _inGrid -= 1
            End Try
            If Grid.IsHandleCreated AndAlso e.RowIndex < _items.Count AndAlso Grid.Rows.Count > e.RowIndex Then Grid.BeginInvoke(New Action(Of Integer)(AddressOf UpdateGridRow), e.RowIndex)
        End Sub
        Private Sub OnCellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            If _fill > 0 Then Return
            If ColumnOf(e.ColumnIndex).ColumnEdit Is Nothing OrElse TypeOf ColumnOf(e.ColumnIndex).ColumnEdit Is RepositoryItemCheckEdit Then Return
            e.Cancel = True
            ' ShowEditor has the editor at once (ActiveEditor), the grid's own edit start after its event
            If _showNow Then ShowHosted(e.RowIndex, ColumnOf(e.ColumnIndex)) Else Grid.BeginInvoke(New Action(Of Integer, GridColumn)(AddressOf ShowHosted), e.RowIndex, ColumnOf(e.ColumnIndex))
        End Sub

        ' The column's own editor (ColumnEdit.CreateEditor()) edits the cell, so its events reach the program;
        ' check columns keep the grid's check box and raise the item's events through an editor when toggled.
        Private _host As Global.DevExpress.XtraEditors.BaseEdit
        Private _hostRow As Integer
        Private _hostCol As GridColumn
        Private _showNow As Boolean
        Private _validatingCol As GridColumn
        Private Sub SetSilently(ed As Global.DevExpress.XtraEditors.BaseEdit, col As GridColumn, v As Object)
            col.ColumnEdit.BeginInit()
            Try
                ed.EditValue = v
            Finally
                col.ColumnEdit.EndInit()
            End Try
        End Sub
        Private Sub ShowHosted(row As Integer, col As GridColumn)
            CloseHosted(True)
            If row >= _items.Count OrElse GridColumnIndex(col) < 0 Then Return
            Dim ed = col.ColumnEdit.CreateEditor()
            SetSilently(ed, col, GetItemValue(_items(row), col.FieldName))
            _host = ed : _hostRow = row : _hostCol = col
            ed.Bounds = Grid.GetCellDisplayRectangle(GridColumnIndex(col), row, False)
            AddHandler ed.Leave, Sub()
                                     If _host Is ed Then CloseHosted(True)
                                 End Sub
            AddHandler ed.KeyDown, Sub(s, k)
                                       If k.KeyCode = Keys.Enter OrElse k.KeyCode = Keys.Escape Then CloseHosted(k.KeyCode = Keys.Enter) : Grid.Focus()
                                   End Sub
            Grid.Controls.Add(ed)
            ed.Focus()
        End Sub
        Private Sub CloseHosted(commit As Boolean)
            Dim ed = _host
            If ed Is Nothing Then Return
            _host = Nothing
            ' a posted editor loses the focus first: it takes its typed text, and its Leave handlers run (as RepKurs_Leave)
            If commit AndAlso ed.ContainsFocus AndAlso Grid IsNot Nothing AndAlso Grid.CanFocus Then Grid.Focus()
            If commit Then PostHosted(ed)
            ed.Visible = False
            If Grid IsNot Nothing AndAlso Grid.IsHandleCreated Then Grid.BeginInvoke(New MethodInvoker(Sub() ed.Dispose())) Else ed.Dispose()
        End Sub
        Private Sub PostHosted(ed As Global.DevExpress.XtraEditors.BaseEdit)
            If _hostRow >= _items.Count OrElse Object.Equals(ed.EditValue, GetItemValue(_items(_hostRow), _hostCol.FieldName)) Then Return
            Dim a As New BaseContainerValidateEditorEventArgs(ed.EditValue)
            ' while it is validated, the editor's column is the focused one (the grid's cell may have moved on)
            _validatingCol = _hostCol
            Try
                RaiseEvent ValidatingEditor(Me, a)
            Finally
                _validatingCol = Nothing
            End Try
            If a.Valid Then SetRowCellValue(_hostRow, _hostCol, a.Value)
        End Sub
        Private Sub OnCurrentCellChanged(sender As Object, e As EventArgs)
            If _fill > 0 OrElse Grid.CurrentCell Is Nothing OrElse Grid.CurrentCell.RowIndex = _focused Then Return
            Dim nr = Grid.CurrentCell.RowIndex
            _inGrid += 1
            Try
                If _focused >= 0 AndAlso _focused < _items.Count Then
                    Dim a As New RowAllowEventArgs(True)
                    RaiseEvent BeforeLeaveRow(Me, a)
                    If Not a.Allow OrElse Not CommitRow(_focused) Then
                        Grid.BeginInvoke(New Action(Of Integer)(AddressOf RevertFocus), _focused)
                        Return
                    End If
                End If
                ChangeFocus(nr, False)
            Finally
                _inGrid -= 1
            End Try
        End Sub
        Private Sub RevertFocus(h As Integer)
            If h < 0 OrElse h >= Grid.Rows.Count Then Return
            _fill += 1
            Try
                Grid.CurrentCell = Grid.Rows(h).Cells(If(Grid.CurrentCell Is Nothing, FirstVisibleGridColumn(Grid), Grid.CurrentCell.ColumnIndex))
            Finally
                _fill -= 1
            End Try
        End Sub
        Private Sub OnHeaderClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            Dim col = ColumnOf(e.ColumnIndex)
            If col Is Nothing OrElse e.Button <> MouseButtons.Left OrElse Not AllowSort(col) Then Return
            Dim order = If(col.SortOrder = ColumnSortOrder.Ascending, ColumnSortOrder.Descending, ColumnSortOrder.Ascending)
            If (Control.ModifierKeys And Keys.Shift) = 0 Then
                For Each c In Columns
                    If c IsNot col AndAlso c.SortOrder <> ColumnSortOrder.None Then SortInfo.RemoveColumn(c)
                Next
            End If
            col.SortOrder = order
        End Sub
        Friend Overridable Function AllowSort(col As GridColumn) As Boolean
            Return col.OptionsColumn.AllowSort <> DefaultBoolean.False
        End Function

        ' ---- focus and rows ----
        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                If value = _focused OrElse value < 0 AndAlso value <> GridControl.InvalidRowHandle Then Return
                If value >= _items.Count Then value = _items.Count - 1
                If _focused >= 0 AndAlso _focused <> value Then
                    Dim a As New RowAllowEventArgs(True)
                    RaiseEvent BeforeLeaveRow(Me, a)
                    If Not a.Allow Then Return
                    Dim item = GetRow(value)
                    If Not CommitRow(_focused) Then Return
                    If item IsNot Nothing Then value = _items.IndexOf(item)
                End If
                ChangeFocus(value, True)
            End Set
        End Property
        Private Sub ChangeFocus(value As Integer, syncGrid As Boolean)
            If value >= _items.Count Then value = _items.Count - 1
            If value < 0 Then value = GridControl.InvalidRowHandle
            Dim g = Grid
            If (syncGrid OrElse _inGrid = 0) AndAlso g IsNot Nothing AndAlso value >= 0 AndAlso value < g.Rows.Count AndAlso g.Columns.Count > 0 Then
                Dim ci = If(g.CurrentCell IsNot Nothing, g.CurrentCell.ColumnIndex, FirstVisibleGridColumn(g))
                If g.CurrentCell Is Nothing OrElse g.CurrentCell.RowIndex <> value Then
                    _fill += 1
                    Try
                        g.CurrentCell = g.Rows(value).Cells(ci)
                        If Not g.MultiSelect Then g.ClearSelection()
                        g.Rows(value).Selected = True
                    Catch ex As InvalidOperationException
                    Finally
                        _fill -= 1
                    End Try
                End If
            End If
            If value = _focused Then Return
            _focused = value
            SyncPosition()
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs())
        End Sub
        ' As DevExpress: the focused row is the position of the form's CurrencyManager, so editors bound to the same source show it.
        Private Sub SyncPosition()
            Dim cm = FormPosition()
            If cm Is Nothing OrElse _focused < 0 Then Return
            Dim i = cm.List.IndexOf(_items(_focused))
            If i >= 0 AndAlso cm.Position <> i Then cm.Position = i
        End Sub
        Private Function FormPosition() As CurrencyManager
            Dim gc = GridControl
            If gc Is Nothing OrElse gc.DataSource Is Nothing OrElse gc.BindingContext Is Nothing Then Return Nothing
            Return TryCast(gc.BindingContext(gc.DataSource, gc.DataMember), CurrencyManager)
        End Function
        Private Shared Function FirstVisibleGridColumn(g As DataGridView) As Integer
            For Each dc As DataGridViewColumn In g.Columns
                If dc.Visible Then Return dc.Index
            Next
            Return 0
        End Function
        Private Function CommitRow(h As Integer) As Boolean
            Dim drv = TryCast(GetRow(h), DataRowView)
            ' the form's editors bound to this row hand in their values first (EndCurrentEdit)
            Dim cm = FormPosition()
            If drv IsNot Nothing AndAlso cm IsNot Nothing AndAlso cm.Position = cm.List.IndexOf(drv) Then
                For Each b As Binding In cm.Bindings
                    b.WriteValue()
                Next
            End If
            If drv Is Nothing OrElse Not (drv.IsNew OrElse drv.IsEdit) Then Return True
            Try
                _busy += 1
                Try
                    drv.EndEdit()
                Finally
                    _busy -= 1
                End Try
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
            RefreshData()
            Return True
        End Function
        Public Function GetVisibleRowHandle(rowVisibleIndex As Integer) As Integer
            Return If(IsValidRowHandle(rowVisibleIndex), rowVisibleIndex, GridControl.InvalidRowHandle)
        End Function
        Public Function GetRowHandle(listSourceRowIndex As Integer) As Integer
            If _list Is Nothing OrElse listSourceRowIndex < 0 OrElse listSourceRowIndex >= _list.Count Then Return GridControl.InvalidRowHandle
            Dim h = _items.IndexOf(_list(listSourceRowIndex))
            Return If(h < 0, GridControl.InvalidRowHandle, h)
        End Function
        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            Return rowHandle < 0 AndAlso rowHandle > GridControl.AutoFilterRowHandle
        End Function

        Public Sub AddNewRow()
            Dim bl = TryCast(_list, IBindingList)
            If bl Is Nothing OrElse Not bl.AllowNew Then Return
            PostEditor()
            If _focused >= 0 AndAlso Not CommitRow(_focused) Then Return
            Dim item As Object
            _busy += 1
            Try
                item = bl.AddNew()
            Finally
                _busy -= 1
            End Try
            _items.Add(item)
            Dim h = _items.Count - 1
            Dim g = Grid
            If g IsNot Nothing AndAlso g.Columns.Count > 0 Then
                _fill += 1
                Try
                    g.Rows.Add()
                Finally
                    _fill -= 1
                End Try
                UpdateGridRow(h)
            End If
            ChangeFocus(h, True)
            RaiseEvent InitNewRow(Me, New DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs())
            UpdateGridRow(h)
            ' the form's editors show the values the new row was given
            Dim cm = FormPosition()
            If cm IsNot Nothing AndAlso cm.Position = cm.List.IndexOf(item) Then
                For Each b As Binding In cm.Bindings
                    b.ReadValue()
                Next
            End If
        End Sub
        Public Sub DeleteRow(rowHandle As Integer)
            Dim item = GetRow(rowHandle)
            If item Is Nothing Then Return
            If Grid IsNot Nothing AndAlso Grid.IsCurrentCellInEditMode Then Grid.CancelEdit() : Grid.EndEdit()
            Dim drv = TryCast(item, DataRowView)
            If drv IsNot Nothing Then
                If drv.IsNew Then drv.CancelEdit() Else drv.Delete()
            ElseIf _list IsNot Nothing AndAlso Not _list.IsReadOnly Then
                _list.Remove(item)
            End If
            If TypeOf _list Is IBindingList = False OrElse _items.Contains(item) Then RefreshData()
        End Sub
        Public Sub DeleteSelectedRows()
            Dim items = GetSelectedRows().Select(Function(h) GetRow(h)).ToList()
            For Each it In items
                DeleteRow(_items.IndexOf(it))
            Next
        End Sub
        ' the open editor's value goes into the row; the editor stays open (CloseEditor closes it)
        Public Function PostEditor() As Boolean
            ' In this stub, with a hosted editor open this returns True even when ValidatingEditor
            ' rejects the value and nothing is written to the row. DevExpress's PostEditor returns
            ' False when the value could not be saved.
            If _host IsNot Nothing Then PostHosted(_host) : Return True
            Return CloseGridEditor()
        End Function
        Public Sub CloseEditor()
            CloseHosted(True)
            CloseGridEditor()
        End Sub
        Private Function CloseGridEditor() As Boolean
            Dim g = Grid
            If g Is Nothing OrElse Not g.IsCurrentCellInEditMode Then Return True
            Return g.EndEdit()
        End Function
        Public Sub HideEditor()
            CloseHosted(False)
            If Grid IsNot Nothing AndAlso Grid.IsCurrentCellInEditMode Then Grid.CancelEdit() : Grid.EndEdit()
        End Sub
        Public Sub ShowEditor()
            Dim g = Grid
            If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return
            If Not g.Focused AndAlso g.CanFocus Then g.Focus()
            _showNow = True
            Try
                g.BeginEdit(True)
            Finally
                _showNow = False
            End Try
        End Sub
        Public Function UpdateCurrentRow() As Boolean
            If Not PostEditor() Then Return False
            Return CommitRow(_focused)
        End Function
        Public Sub CancelUpdateCurrentRow()
            HideEditor()
            Dim drv = TryCast(GetRow(_focused), DataRowView)
            If drv IsNot Nothing AndAlso (drv.IsNew OrElse drv.IsEdit) Then drv.CancelEdit() : RefreshData()
        End Sub

        Public Property FocusedColumn As GridColumn
            Get
                If _validatingCol IsNot Nothing Then Return _validatingCol
                If Grid Is Nothing OrElse Grid.CurrentCell Is Nothing Then Return Nothing
                Return ColumnOf(Grid.CurrentCell.ColumnIndex)
            End Get
            Set(value As GridColumn)
                Dim ci = GridColumnIndex(value)
                If ci < 0 OrElse _focused < 0 OrElse _focused >= Grid.Rows.Count Then Return
                _fill += 1
                Try
                    Grid.CurrentCell = Grid.Rows(_focused).Cells(ci)
                Catch ex As InvalidOperationException
                Finally
                    _fill -= 1
                End Try
            End Set
        End Property
        Public Sub SelectCell(rowHandle As Integer, column As GridColumn)
            FocusedRowHandle = rowHandle
            FocusedColumn = column
            SelectRow(rowHandle)
        End Sub
        Public Sub SelectRow(rowHandle As Integer)
            If Grid IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < Grid.Rows.Count Then Grid.Rows(rowHandle).Selected = True
        End Sub
        Public Sub UnselectRow(rowHandle As Integer)
            If Grid IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < Grid.Rows.Count Then Grid.Rows(rowHandle).Selected = False
        End Sub
        Public Sub SelectAll()
            If Grid IsNot Nothing Then Grid.SelectAll()
        End Sub
        Public Function GetSelectedRows() As Integer()
            If Grid Is Nothing Then Return If(_focused >= 0, {_focused}, New Integer() {})
            Dim l As New List(Of Integer)
            For Each r As DataGridViewRow In Grid.SelectedRows
                l.Add(r.Index)
            Next
            If l.Count = 0 AndAlso Not Grid.MultiSelect AndAlso _focused >= 0 Then l.Add(_focused)
            l.Sort()
            Return l.ToArray()
        End Function
        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        ' ---- export and layout ----
        Private Sub ExportText(path As String, sep As String, header As Boolean)
            Dim vis = VisibleColumns
            Using w As New IO.StreamWriter(path, False, New Text.UTF8Encoding(False))
                If header Then w.WriteLine(String.Join(sep, vis.Select(Function(c) c.Caption)))
                For h = 0 To _items.Count - 1
                    Dim hh = h
                    w.WriteLine(String.Join(sep, vis.Select(Function(c) GetRowCellDisplayText(hh, c))))
                Next
            End Using
        End Sub
        Public Sub ExportToText(filePath As String, separator As String)
            ExportText(filePath, separator, True)
        End Sub
        ''' <summary>
        ''' This stub writes UTF-8 tab-separated text with a caption header line, not an Excel
        ''' workbook as DevExpress's ExportToXls does. The file only carries the .xls name it is
        ''' given.
        ''' </summary>
        Public Sub ExportToXls(filePath As String)
            ExportText(filePath, vbTab, True)
        End Sub
        ''' <summary>
        ''' This stub writes the same tab-separated text as ExportToXls, not a PDF document as
        ''' DevExpress's ExportToPdf does.
        ''' </summary>
        Public Sub ExportToPdf(filePath As String)
            ExportText(filePath, vbTab, True)
        End Sub

        ''' <summary>
        ''' This stub writes a DataTable with schema, holding one row per column plus a "#view:" row
        ''' for the view filter. This is not DevExpress's layout XML, so files saved here and by
        ''' DevExpress cannot be restored by the other.
        ''' </summary>
        Public Sub SaveLayoutToXml(xmlFile As String)
            Dim t As New DataTable("Column")
            For Each n In {"Name", "FieldName", "VisibleIndex", "Width", "SortOrder", "SortIndex", "Filter"}
                t.Columns.Add(n)
            Next
            Dim sorts = SortInfo.Select(Function(s) s.Column).ToList()
            For Each c In Columns
                t.Rows.Add(c.Name, c.FieldName, c.VisibleIndex, c.Width, CInt(c.SortOrder), sorts.IndexOf(c), c.FilterInfo.FilterString)
            Next
            t.Rows.Add("", "", -1, 0, 0, -1, "#view:" & _filter)
            t.WriteXml(xmlFile, XmlWriteMode.WriteSchema)
        End Sub
        Public Sub RestoreLayoutFromXml(xmlFile As String)
            Dim t As New DataTable
            t.ReadXml(xmlFile)
            Dim sorts As New SortedList(Of Integer, GridColumnSortInfo)
            Initializing = True
            Try
                For Each r As DataRow In t.Rows
                    Dim f = r("Filter").ToString()
                    If r("FieldName").ToString() = "" AndAlso f.StartsWith("#view:") Then _filter = f.Substring(6) : Continue For
                    Dim c = If(Columns.ColumnByName(r("Name").ToString()), Columns(r("FieldName").ToString()))
                    If c Is Nothing Then Continue For
                    c.SetVisibleIndex(CInt(r("VisibleIndex"))) : c.Width = CInt(r("Width"))
                    c.FilterInfo = If(f = "", Nothing, New ColumnFilterInfo(ColumnFilterType.Custom, Nothing, f, f))
                    If CInt(r("SortIndex")) >= 0 Then sorts(CInt(r("SortIndex"))) = New GridColumnSortInfo(c, CType(CInt(r("SortOrder")), ColumnSortOrder))
                Next
                SortInfo.Clear()
                SortInfo.AddRange(sorts.Values.ToArray())
            Finally
                Initializing = False
            End Try
            Dim vis = VisibleColumns
            For i = 0 To vis.Count - 1
                vis(i).SetVisibleIndex(i)
            Next
            LayoutChanged()
        End Sub
    End Class
End Namespace
