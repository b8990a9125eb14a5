' Stand-in for DevExpress.XtraGrid.Views.Grid (GridView, its options, styles, menus and hit info) and Views.BandedGrid.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
    End Enum
    Public Class InitNewRowEventArgs
        Inherits EventArgs
    End Class
    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
    End Class
    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As AppearanceObject
    End Class
    ''' <summary>
    ''' Only the click point is carried. DevExpress's GridMenuEventArgs also exposes the menu, its
    ''' menu type, the hit info and an Allow flag.
    ''' </summary>
    Public Class GridMenuEventArgs
        Inherits EventArgs
        Public Sub New(point As Point)
            Me.Point = point
        End Sub
        Public ReadOnly Property Point As Point
    End Class

    Public Class GridOptionsBase
        Friend Changed As Action
        Protected Sub SetValue(ByRef field As Boolean, value As Boolean)
            If field = value Then Return
            field = value
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class
    Public Class GridOptionsView
        Inherits GridOptionsBase
        Private _group As Boolean = True, _odd As Boolean, _autoHeight As Boolean, _indicator As Boolean = True, _footer As Boolean, _autoWidth As Boolean = True, _headers As Boolean = True
        Public Property ShowGroupedColumns As Boolean
        Public Property ShowGroupPanel As Boolean
            Get
                Return _group
            End Get
            Set(value As Boolean)
                SetValue(_group, value)
            End Set
        End Property
        Public Property EnableAppearanceOddRow As Boolean
            Get
                Return _odd
            End Get
            Set(value As Boolean)
                SetValue(_odd, value)
            End Set
        End Property
        Public Property RowAutoHeight As Boolean
            Get
                Return _autoHeight
            End Get
            Set(value As Boolean)
                SetValue(_autoHeight, value)
            End Set
        End Property
        Public Property ShowIndicator As Boolean
            Get
                Return _indicator
            End Get
            Set(value As Boolean)
                SetValue(_indicator, value)
            End Set
        End Property
        Public Property ShowFooter As Boolean
            Get
                Return _footer
            End Get
            Set(value As Boolean)
                SetValue(_footer, value)
            End Set
        End Property
        ''' <summary>
        ''' ColumnAutoWidth and ShowColumnHeaders have no setter here, so they always stay True,
        ''' whereas both can be set in DevExpress.
        ''' </summary>
        Public ReadOnly Property ColumnAutoWidth As Boolean
            Get
                Return _autoWidth
            End Get
        End Property
        Public ReadOnly Property ShowColumnHeaders As Boolean
            Get
                Return _headers
            End Get
        End Property
    End Class
    Public Class GridOptionsSelection
        Inherits GridOptionsBase
        Private _multi As Boolean
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property MultiSelect As Boolean
            Get
                Return _multi
            End Get
            Set(value As Boolean)
                SetValue(_multi, value)
            End Set
        End Property
    End Class
    Public Class GridOptionsCustomization
        Inherits GridOptionsBase
        Private _moving As Boolean = True, _resizing As Boolean = True, _rowSizing As Boolean
        Public Property AllowGroup As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowColumnMoving As Boolean
            Get
                Return _moving
            End Get
            Set(value As Boolean)
                SetValue(_moving, value)
            End Set
        End Property
        Public Property AllowColumnResizing As Boolean
            Get
                Return _resizing
            End Get
            Set(value As Boolean)
                SetValue(_resizing, value)
            End Set
        End Property
        Public Property AllowRowSizing As Boolean
            Get
                Return _rowSizing
            End Get
            Set(value As Boolean)
                SetValue(_rowSizing, value)
            End Set
        End Property
    End Class
    Public Class GridOptionsBehavior
        Inherits GridOptionsBase
        Private _editable As Boolean = True
        Public Property AllowIncrementalSearch As Boolean
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                SetValue(_editable, value)
            End Set
        End Property
    End Class
    Public Class OptionsColumnLayout
        Public Property StoreAppearance As Boolean
        Public Property StoreAllOptions As Boolean
    End Class
    Public Class OptionsLayoutGrid
        Public Property StoreAppearance As Boolean
        Public Property StoreAllOptions As Boolean
        Public ReadOnly Property Columns As New OptionsColumnLayout
    End Class
    Public Class GridViewAppearances
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
    End Class

    Public Class GridView
        Inherits ColumnView
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsLayout As New OptionsLayoutGrid
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property GroupPanelText As String = "Ziehen Sie eine Spaltenüberschrift hierher, um nach dieser Spalte zu gruppieren"
        Public Property Images As Object
        Public Event RowStyle(sender As Object, e As RowStyleEventArgs)
        Public Event RowCellStyle(sender As Object, e As RowCellStyleEventArgs)
        Public Event CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs)
        Public Event ShowGridMenu(sender As Object, e As GridMenuEventArgs)

        Public Sub New()
            Dim a As Action = AddressOf LayoutChanged
            OptionsView.Changed = a : OptionsSelection.Changed = a : OptionsCustomization.Changed = a : OptionsBehavior.Changed = a
        End Sub

        Public Property GroupCount As Integer
            Get
                Return Columns.Where(Function(c) c.GroupIndex >= 0).Count()
            End Get
            Set(value As Integer)
                SortInfo.GroupCount = value
                For i = 0 To SortInfo.Count - 1
                    SortInfo(i).Column.GroupIndex = If(i < value, i, -1)
                Next
                RefreshData()
            End Set
        End Property
        ''' <summary>
        ''' Nothing is expanded in this stub, unlike DevExpress, which expands every group row. With
        ''' groups it only posts the editor and refreshes the data. Without groups it does nothing.
        ''' </summary>
        Public Sub ExpandAllGroups()
            ' ohne Gruppen bleibt das offene Feld stehen (CloseEditor folgt); sonst wird sein Wert vor dem Neuaufbau übernommen
            If GroupCount > 0 Then PostEditor() : RefreshData()
        End Sub
        Public Sub ClearGrouping()
            For Each c In Columns
                c.GroupIndex = -1
            Next
            RefreshData()
        End Sub
        Friend Overrides ReadOnly Property Editable As Boolean
            Get
                Return OptionsBehavior.Editable
            End Get
        End Property
        Friend Overrides Function AllowSort(col As GridColumn) As Boolean
            Return If(col.OptionsColumn.AllowSort = DefaultBoolean.Default, OptionsCustomization.AllowSort, col.OptionsColumn.AllowSort = DefaultBoolean.True)
        End Function

        Friend Overrides Sub ApplyViewOptions(g As DataGridView)
            g.MultiSelect = OptionsSelection.MultiSelect
            g.RowHeadersVisible = OptionsView.ShowIndicator
            g.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            g.AllowUserToResizeColumns = OptionsCustomization.AllowColumnResizing
            g.AllowUserToOrderColumns = OptionsCustomization.AllowColumnMoving
            g.AllowUserToResizeRows = OptionsCustomization.AllowRowSizing
            g.AutoSizeRowsMode = If(OptionsView.RowAutoHeight, DataGridViewAutoSizeRowsMode.AllCells, DataGridViewAutoSizeRowsMode.None)
            g.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            g.ReadOnly = Not OptionsBehavior.Editable
            Dim odd = If(Appearance.OddRow.BackColor = Color.Empty, Color.FromArgb(245, 245, 250), Appearance.OddRow.BackColor)
            g.AlternatingRowsDefaultCellStyle.BackColor = If(OptionsView.EnableAppearanceOddRow, odd, Color.Empty)
            If _grid IsNot Nothing Then _grid.ShowPanels(OptionsView.ShowGroupPanel, GroupPanelText, OptionsView.ShowFooter)
        End Sub

        Friend Overrides Sub RefreshSummary()
            If _grid Is Nothing OrElse Not OptionsView.ShowFooter Then Return
            Dim parts As New List(Of String)
            For Each c In VisibleColumns
                Dim si = c.SummaryItem
                ' Custom summaries are skipped and get no footer text here, whereas DevExpress
                ' computes them through its custom summary event.
                If si.SummaryType = SummaryItemType.None OrElse si.SummaryType = SummaryItemType.Custom Then Continue For
                Dim vals = Enumerable.Range(0, RowCount).Select(Function(h) GetRowCellValue(h, c)).Where(Function(v) v IsNot Nothing AndAlso Not IsDBNull(v)).ToList()
                Dim r As Object = Nothing
                Select Case si.SummaryType
                    Case SummaryItemType.Count : r = vals.Count
                    Case SummaryItemType.Sum : r = vals.Sum(Function(v) Convert.ToDecimal(v))
                    Case SummaryItemType.Average : r = If(vals.Count = 0, 0D, vals.Average(Function(v) Convert.ToDecimal(v)))
                    Case SummaryItemType.Min : r = If(vals.Count = 0, Nothing, vals.Min())
                    Case SummaryItemType.Max : r = If(vals.Count = 0, Nothing, vals.Max())
                End Select
                parts.Add(String.Format(If(String.IsNullOrEmpty(si.DisplayFormat), "{0}", si.DisplayFormat), r))
            Next
            _grid.SetFooter(String.Join("     ", parts))
        End Sub

        Friend Overrides Sub StyleCell(rowHandle As Integer, col As GridColumn, value As Object, a As AppearanceObject)
            For Each fc In FormatConditions
                If fc.Column Is Nothing OrElse (fc.Column IsNot col AndAlso Not fc.ApplyToRow) Then Continue For
                If fc.Matches(GetRowCellValue(rowHandle, fc.Column)) Then CopyAppearance(fc.Appearance, a)
            Next
            RaiseEvent RowStyle(Me, New RowStyleEventArgs(rowHandle, a))
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(rowHandle, col, a))
            RaiseEvent CustomDrawCell(Me, New RowCellCustomDrawEventArgs(col, a))
        End Sub
        Private Shared Sub CopyAppearance(src As AppearanceObject, dst As AppearanceObject)
            If src.BackColor <> Color.Empty Then dst.BackColor = src.BackColor
            If src.ForeColor <> Color.Empty Then dst.ForeColor = src.ForeColor
            If src.Options.UseFont Then dst.Font = src.Font
        End Sub

        Friend Overrides Sub AttachMore(g As DataGridView)
            AddHandler g.MouseDown, AddressOf OnGridMouseDown
        End Sub
        Private Sub OnGridMouseDown(sender As Object, e As MouseEventArgs)
            If e.Button <> MouseButtons.Right Then Return
            Dim pt = _grid.PointToClient(_grid.Grid.PointToScreen(e.Location))
            RaiseEvent ShowGridMenu(Me, New GridMenuEventArgs(pt))
        End Sub
        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            Dim hi As New GridHitInfo
            If _grid Is Nothing OrElse _grid.MainView IsNot Me Then Return hi
            Dim g = _grid.Grid
            Dim p = g.PointToClient(_grid.PointToScreen(pt))
            Dim ht = g.HitTest(p.X, p.Y)
            hi.HitPoint = pt
            Select Case ht.Type
                Case DataGridViewHitTestType.Cell
                    hi.HitTest = GridHitTest.RowCell : hi.RowHandle = ht.RowIndex : hi.Column = ColumnOf(ht.ColumnIndex)
                Case DataGridViewHitTestType.RowHeader
                    hi.HitTest = GridHitTest.RowIndicator : hi.RowHandle = ht.RowIndex
                Case DataGridViewHitTestType.ColumnHeader
                    hi.HitTest = GridHitTest.Column : hi.Column = ColumnOf(ht.ColumnIndex)
                Case DataGridViewHitTestType.TopLeftHeader
                    hi.HitTest = GridHitTest.ColumnPanel
                Case Else
                    hi.HitTest = If(p.Y >= 0 AndAlso p.Y < g.Height, GridHitTest.EmptyRow, GridHitTest.None)
            End Select
            Return hi
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    ''' <summary>
    ''' Only six hit kinds exist here, while DevExpress's GridHitTest has many more, such as group
    ''' panel, footer and row edge areas. CalcHitInfo reports clicks on such areas as EmptyRow or
    ''' None.
    ''' </summary>
    Public Enum GridHitTest
        None
        EmptyRow
        RowCell
        RowIndicator
        Column
        ColumnPanel
    End Enum
    Public Class GridHitInfo
        Public Property HitTest As GridHitTest
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Public Property HitPoint As Point
        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid
    ''' <summary>
    ''' Without any members this adds nothing to GridView, so it has none of the bands that
    ''' DevExpress's BandedGridView arranges its columns under.
    ''' </summary>
    Public Class BandedGridView
        Inherits DevExpress.XtraGrid.Views.Grid.GridView
    End Class
End Namespace
