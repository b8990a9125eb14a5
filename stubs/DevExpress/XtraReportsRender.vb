' Stand-in for the DevExpress report engine: runs a report's data, events and summaries and lays each band out as text lines.
Imports System.ComponentModel
Imports System.Linq

Namespace DevExpress.XtraReports.UI

    Friend Class ReportRenderer

        Private Const TotalPages As String = ChrW(&HE000) & "N" & ChrW(&HE001)

        Private Class Item
            Public Text As String
            Public X As Integer
            Public Y As Integer
        End Class

        ' The rows a report (or detail report band) runs through and the row it stands on.
        Private Class DataScope
            Public Owner As XtraReportBase
            Public Report As XtraReport
            Public Source As Object
            Public Member As String = ""
            Public Rows As New List(Of Object)
            Public Index As Integer
            Public Parent As DataScope
            Public Summaries As New List(Of XRLabel)
            Public ReadOnly Property Current As Object
                Get
                    If Index < 0 OrElse Index >= Rows.Count Then Return Nothing
                    Return Rows(Index)
                End Get
            End Property
        End Class

        Private Class NullSafeComparer
            Implements IComparer(Of Object)
            Public Function Compare(a As Object, b As Object) As Integer Implements IComparer(Of Object).Compare
                Dim an As Boolean = a Is Nothing OrElse TypeOf a Is DBNull, bn As Boolean = b Is Nothing OrElse TypeOf b Is DBNull
                If an OrElse bn Then Return If(an, 0, 1) - If(bn, 0, 1)
                Try
                    Return Comparer.Default.Compare(a, b)
                Catch ex As ArgumentException
                    Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
                End Try
            End Function
        End Class

        Private ReadOnly _lines As New List(Of String)
        Private ReadOnly _scopes As New List(Of DataScope)
        Private _page As Integer
        Private _top As XtraReport
        Private _topScope As DataScope
        Private _inPageBand As Boolean
        Private _pageBodyStart As Integer
        Private _breakPending As Boolean

        ''' <summary>
        ''' Builds plain text lines, one per band row, instead of laid-out pages: band heights,
        ''' fonts, margins, CanGrow, KeepTogether and repeat-on-every-page settings are never read,
        ''' unlike DevExpress, which builds a paged document from them.
        ''' </summary>
        Public Function Render(report As XtraReport) As String
            _top = report
            _lines.Add("=== " & report.DocumentName() & " ===")
            ' The watermark is written once as a text line above the first page in this stub,
            ' unlike DevExpress, which draws it over the printed pages.
            If Not String.IsNullOrEmpty(report.Watermark.Text) Then _lines.Add("Wasserzeichen: " & report.Watermark.Text)
            RenderReport(report, Nothing)
            EndPage()
            Return String.Join(Environment.NewLine, _lines).Replace(TotalPages, _page.ToString()) & Environment.NewLine
        End Function

        ' Report header, groups and detail rows (with their detail reports), report footer.
        Private Sub RenderReport(rb As XtraReportBase, parent As DataScope)
            Dim scope As New DataScope With {.Owner = rb, .Parent = parent, .Source = rb.DataSource, .Member = If(rb.DataMember, "")}
            scope.Report = If(TryCast(rb, XtraReport), parent?.Report)
            If scope.Source Is Nothing AndAlso TypeOf rb Is DetailReportBand AndAlso scope.Member <> "" AndAlso parent IsNot Nothing Then scope.Source = parent.Source
            FillFromAdapter(rb.DataAdapter, scope.Source)
            If Not rb.Visible OrElse Not rb.RaiseBeforePrint() Then Return
            LoadRows(scope, rb.FilterString)
            Dim detail As DetailBand = rb.BandOf(Of DetailBand)()
            Dim headers As List(Of GroupHeaderBand) = rb.Bands.OfType(Of GroupHeaderBand)().OrderByDescending(Function(g) g.Level).ToList()
            Dim sortFields As New List(Of GroupField)
            For Each h As GroupHeaderBand In headers
                sortFields.AddRange(h.GroupFields)
            Next
            If detail IsNot Nothing Then sortFields.AddRange(detail.SortFields)
            SortRows(scope, sortFields)
            CollectSummaries(rb, scope.Summaries)
            ResetSummaries(scope, SummaryRunning.None)
            _scopes.Add(scope)
            If parent Is Nothing Then
                _topScope = scope
                StartPage()
            End If
            scope.Index = 0
            RenderBand(rb.BandOf(Of ReportHeaderBand)(), scope)
            Dim n As Integer = scope.Rows.Count
            For i As Integer = 0 To n - 1
                scope.Index = i
                Dim first As Integer = headers.Count
                For g As Integer = 0 To headers.Count - 1
                    If i = 0 OrElse Not SameGroup(headers(g), scope.Rows(i - 1), scope.Rows(i)) Then first = g : Exit For
                Next
                For g As Integer = first To headers.Count - 1
                    ResetSummaries(scope, SummaryRunning.Group)
                    RenderBand(headers(g), scope)
                Next
                For Each lbl As XRLabel In scope.Summaries
                    lbl.Summary.AddValue(Resolve(lbl.DataBindings("Text"), scope))
                Next
                If scope.Source IsNot Nothing OrElse detail Is Nothing OrElse detail.PrintOnEmptyDataSource Then RenderBand(detail, scope)
                For Each dr As DetailReportBand In rb.Bands.OfType(Of DetailReportBand)().OrderBy(Function(d) d.Level).ToList()
                    RenderReport(dr, scope)
                Next
                Dim last As Integer = headers.Count
                For g As Integer = 0 To headers.Count - 1
                    If i = n - 1 OrElse Not SameGroup(headers(g), scope.Rows(i), scope.Rows(i + 1)) Then last = g : Exit For
                Next
                For g As Integer = headers.Count - 1 To last Step -1
                    Dim level As Integer = headers(g).Level
                    RenderBand(rb.Bands.OfType(Of GroupFooterBand)().FirstOrDefault(Function(f) f.Level = level), scope)
                Next
            Next
            scope.Index = n - 1
            RenderBand(rb.BandOf(Of ReportFooterBand)(), scope)
            _scopes.Remove(scope)
        End Sub

        ''' <summary>
        ''' Pages begin only at the start of the top report and when an XRPageBreak is pending, so
        ''' content never moves to a new page because it is too tall, unlike DevExpress, which
        ''' starts a new page whenever the next band no longer fits.
        ''' </summary>
        Private Sub StartPage()
            _page += 1
            _lines.Add("--- Seite " & _page & " ---")
            For Each s As DataScope In _scopes
                ResetSummaries(s, SummaryRunning.Page)
            Next
            RenderPageBand(_top.BandOf(Of TopMarginBand)())
            RenderPageBand(_top.BandOf(Of PageHeaderBand)())
            _pageBodyStart = _lines.Count
        End Sub

        Private Sub EndPage()
            RenderPageBand(_top.BandOf(Of PageFooterBand)())
            RenderPageBand(_top.BandOf(Of BottomMarginBand)())
        End Sub

        Private Sub RenderPageBand(band As Band)
            _inPageBand = True
            Try
                RenderBand(band, _topScope)
            Finally
                _inPageBand = False
            End Try
        End Sub

        ' Binds every control of the band to the current row, raises BeforePrint and writes the band's lines.
        Private Sub RenderBand(band As Band, scope As DataScope)
            If band Is Nothing OrElse Not band.Visible Then Return
            BindAll(band, scope)
            If Not band.RaiseBeforePrint() Then Return
            Dim prefix As String = "[" & scope.Report.DocumentName() & "." & If(String.IsNullOrEmpty(band.Name), band.GetType().Name, band.Name) & "] "
            Dim items As New List(Of Item)
            RenderControls(band, 0, 0, scope, items, prefix)
            Flush(items, prefix)
        End Sub

        Private Sub RenderControls(parent As XRControl, ox As Integer, oy As Integer, scope As DataScope, items As List(Of Item), prefix As String)
            For Each c As XRControl In parent.Controls.OrderBy(Function(k) k.Top).ThenBy(Function(k) k.Left).ToList()
                If Not c.Visible OrElse Not c.RaiseBeforePrint() OrElse Not c.Visible Then Continue For
                Dim x As Integer = ox + c.Left, y As Integer = oy + c.Top
                If TypeOf c Is XRTable Then
                    RenderTable(DirectCast(c, XRTable), x, y, items)
                ElseIf TypeOf c Is Subreport Then
                    Flush(items, prefix)
                    Dim source As XtraReport = DirectCast(c, Subreport).ReportSource
                    If source IsNot Nothing Then RenderReport(source, scope)
                ElseIf TypeOf c Is XRPageBreak Then
                    Flush(items, prefix)
                    ' The new page starts with the next line: a break on a page with nothing below its header yet,
                    ' or at the end of the document, makes no empty page.
                    If Not _inPageBand AndAlso _lines.Count > _pageBodyStart Then _breakPending = True
                ElseIf TypeOf c Is XRLine Then
                    items.Add(New Item With {.Text = "--------", .X = x, .Y = y})
                ElseIf TypeOf c Is XRPictureBox Then
                    Dim pic As XRPictureBox = DirectCast(c, XRPictureBox)
                    If pic.Image IsNot Nothing OrElse Not String.IsNullOrEmpty(pic.ImageUrl) Then items.Add(New Item With {.Text = "[Bild " & pic.Name & "]", .X = x, .Y = y})
                ElseIf TypeOf c Is XRPageInfo Then
                    items.Add(New Item With {.Text = PageInfoText(DirectCast(c, XRPageInfo)), .X = x, .Y = y})
                Else
                    If Not String.IsNullOrEmpty(c.Text) AndAlso Not Unseen(c) Then items.Add(New Item With {.Text = c.Text, .X = x, .Y = y})
                    RenderControls(c, x, y, scope, items, prefix)
                End If
            Next
        End Sub

        ' One line per table row; every visible cell keeps its column, empty or not.
        Private Sub RenderTable(t As XRTable, x As Integer, y As Integer, items As List(Of Item))
            Dim count As Integer = t.Rows.Count
            For r As Integer = 0 To count - 1
                Dim row As XRControl = t.Rows(r)
                If Not row.Visible OrElse Not row.RaiseBeforePrint() Then Continue For
                Dim ry As Integer = y + CInt(r * t.Height / count)
                Dim total As Double = row.Controls.Sum(Function(k) CellWeight(k))
                Dim acc As Double = 0
                For Each cell As XRControl In row.Controls
                    Dim cx As Integer = x + If(total > 0, CInt(acc / total * t.Width), 0)
                    acc += CellWeight(cell)
                    If Not cell.Visible OrElse Not cell.RaiseBeforePrint() OrElse Not cell.Visible Then Continue For
                    ' A cell too narrow for one character shows nothing of its text.
                    Dim w As Double = If(total > 0, CellWeight(cell) / total * t.Width, 0)
                    items.Add(New Item With {.Text = If(w < 5 OrElse Unseen(cell), "", If(cell.Text, "")), .X = cx, .Y = ry})
                Next
            Next
        End Sub

        ' Text in a transparent colour is not seen on the page.
        Private Shared Function Unseen(c As XRControl) As Boolean
            Return c.ForeColor.A = 0 AndAlso Not c.ForeColor.IsEmpty
        End Function

        Private Shared Function CellWeight(c As XRControl) As Double
            Dim cell As XRTableCell = TryCast(c, XRTableCell)
            Return If(cell Is Nothing, 1, cell.Weight)
        End Function

        Private Function PageInfoText(pi As XRPageInfo) As String
            Select Case pi.PageInfo
                Case DevExpress.XtraPrinting.PageInfo.DateTime
                    Return String.Format(If(pi.Format = "", "{0}", pi.Format), DateTime.Now)
                Case DevExpress.XtraPrinting.PageInfo.Number
                    Return String.Format(If(pi.Format = "", "{0}", pi.Format), _page)
                Case DevExpress.XtraPrinting.PageInfo.NumberOfTotal
                    Return String.Format(If(pi.Format = "", "{0} / {1}", pi.Format), _page, TotalPages)
                Case DevExpress.XtraPrinting.PageInfo.UserName
                    Return String.Format(If(pi.Format = "", "{0}", pi.Format), Environment.UserName)
                Case Else
                    Return If(pi.Text, "")
            End Select
        End Function

        ' Items that stand at the same height make one line, left to right, cells separated by " | ".
        Private Sub Flush(items As List(Of Item), prefix As String)
            Dim line As New List(Of Item)
            For Each it As Item In items.OrderBy(Function(k) k.Y).ToList()
                If line.Count > 0 AndAlso it.Y > line(0).Y + 4 Then
                    EmitLine(line, prefix)
                    line.Clear()
                End If
                line.Add(it)
            Next
            EmitLine(line, prefix)
            items.Clear()
        End Sub

        Private Sub EmitLine(line As List(Of Item), prefix As String)
            Dim texts As List(Of String) = line.OrderBy(Function(k) k.X).Select(Function(k) k.Text.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Trim()).ToList()
            If Not texts.Any(Function(k) k <> "") Then Return
            If _breakPending AndAlso Not _inPageBand Then
                _breakPending = False
                EndPage()
                StartPage()
            End If
            _lines.Add(prefix & String.Join(" | ", texts))
        End Sub

        Private Sub BindAll(parent As XRControl, scope As DataScope)
            For Each c As XRControl In parent.Controls
                Bind(c, scope)
                BindAll(c, scope)
            Next
        End Sub

        ' A bound control shows its column of the current row; a summary label shows its summary.
        Private Sub Bind(c As XRControl, scope As DataScope)
            ' Only the "Text" data binding is read here; expression bindings and other bound
            ' properties are not evaluated in this stub, unlike DevExpress, which applies them
            ' before BeforePrint.
            Dim b As XRBinding = c.DataBindings("Text")
            Dim lbl As XRLabel = TryCast(c, XRLabel)
            If lbl IsNot Nothing AndAlso lbl.Summary IsNot Nothing AndAlso lbl.Summary.Running <> SummaryRunning.None Then
                Dim fmt As String = If(lbl.Summary.FormatString <> "", lbl.Summary.FormatString, If(b Is Nothing, "", b.FormatString))
                c.Text = FormatValue(lbl.Summary.GetResult(), fmt)
            ElseIf b IsNot Nothing Then
                c.Text = FormatValue(Resolve(b, scope), b.FormatString)
            End If
        End Sub

        Private Shared Function FormatValue(v As Object, fmt As String) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If String.IsNullOrEmpty(fmt) Then Return Convert.ToString(v)
            Try
                Return String.Format(fmt, v)
            Catch ex As FormatException
                Return Convert.ToString(v)
            End Try
        End Function

        ' "Table.Column": the current row of the scope that runs through Table, else the first row of that table.
        Private Function Resolve(b As XRBinding, scope As DataScope) As Object
            If b Is Nothing Then Return Nothing
            Dim dm As String = If(b.DataMember, "")
            Dim s As DataScope = scope
            While s IsNot Nothing
                If b.DataSource Is Nothing OrElse b.DataSource Is s.Source Then
                    If s.Member <> "" AndAlso dm.StartsWith(s.Member & ".", StringComparison.OrdinalIgnoreCase) Then Return GetValue(s.Current, dm.Substring(s.Member.Length + 1))
                    If dm.IndexOf("."c) < 0 AndAlso s.Current IsNot Nothing Then Return GetValue(s.Current, dm)
                End If
                If TypeOf s.Owner Is XtraReport Then Exit While
                s = s.Parent
            End While
            Dim src As Object = If(b.DataSource, scope.Report.DataSource)
            Dim dot As Integer = dm.IndexOf("."c)
            Dim table As DataTable = TryCast(src, DataTable)
            If TypeOf src Is DataSet AndAlso dot > 0 AndAlso DirectCast(src, DataSet).Tables.Contains(dm.Substring(0, dot)) Then
                table = DirectCast(src, DataSet).Tables(dm.Substring(0, dot))
            End If
            If table Is Nothing OrElse table.Rows.Count = 0 Then Return Nothing
            Return GetValue(table.Rows(0), dm.Substring(dot + 1))
        End Function

        Private Shared Function GetValue(item As Object, column As String) As Object
            If TypeOf item Is DataRowView Then item = DirectCast(item, DataRowView).Row
            If item Is Nothing Then Return Nothing
            Dim row As DataRow = TryCast(item, DataRow)
            If row IsNot Nothing Then
                If row.RowState = DataRowState.Deleted OrElse Not row.Table.Columns.Contains(column) Then Return Nothing
                Return row(column)
            End If
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(item).Find(column, True)
            Return If(p Is Nothing, Nothing, p.GetValue(item))
        End Function

        ' A report with a DataAdapter fills its DataSet before it prints.
        Private Shared Sub FillFromAdapter(adapter As Object, source As Object)
            Dim ds As DataSet = TryCast(source, DataSet)
            If adapter Is Nothing OrElse ds Is Nothing Then Return
            ds.Clear()
            If TypeOf adapter Is IDataAdapter Then
                DirectCast(adapter, IDataAdapter).Fill(ds)
            Else
                adapter.Fill(ds)
            End If
        End Sub

        Private Shared Sub LoadRows(scope As DataScope, filter As String)
            Dim src As Object = scope.Source
            If src Is Nothing Then
                scope.Rows.Add(Nothing)
                Return
            End If
            Dim table As DataTable = TryCast(src, DataTable)
            Dim ds As DataSet = TryCast(src, DataSet)
            If ds IsNot Nothing Then
                Dim parts As String() = scope.Member.Split("."c)
                Dim parentRow As DataRow = TryCast(scope.Parent?.Current, DataRow)
                If parts.Length > 1 AndAlso parentRow IsNot Nothing AndAlso parentRow.Table.ChildRelations.Contains(parts(parts.Length - 1)) Then
                    scope.Rows.AddRange(parentRow.GetChildRows(parts(parts.Length - 1)))
                    Return
                End If
                If scope.Member = "" AndAlso ds.Tables.Count > 0 Then
                    table = ds.Tables(0)
                    scope.Member = table.TableName
                ElseIf ds.Tables.Contains(parts(0)) Then
                    table = ds.Tables(parts(0))
                End If
            ElseIf TypeOf src Is DataView Then
                table = DirectCast(src, DataView).ToTable()
            End If
            If table IsNot Nothing Then
                For Each rv As DataRowView In New DataView(table, If(filter, ""), "", DataViewRowState.CurrentRows)
                    scope.Rows.Add(rv.Row)
                Next
            ElseIf TypeOf src Is IEnumerable Then
                For Each o As Object In DirectCast(src, IEnumerable)
                    scope.Rows.Add(o)
                Next
            End If
        End Sub

        Private Shared Sub SortRows(scope As DataScope, fields As List(Of GroupField))
            Dim ordered As IOrderedEnumerable(Of Object) = Nothing
            Dim cmp As New NullSafeComparer()
            For Each f As GroupField In fields
                If f.SortOrder = XRColumnSortOrder.None Then Continue For
                Dim name As String = f.FieldName.Substring(f.FieldName.LastIndexOf("."c) + 1)
                Dim key As Func(Of Object, Object) = Function(r) GetValue(r, name)
                Dim asc As Boolean = f.SortOrder = XRColumnSortOrder.Ascending
                If ordered Is Nothing Then
                    ordered = If(asc, scope.Rows.OrderBy(key, cmp), scope.Rows.OrderByDescending(key, cmp))
                Else
                    ordered = If(asc, ordered.ThenBy(key, cmp), ordered.ThenByDescending(key, cmp))
                End If
            Next
            If ordered IsNot Nothing Then scope.Rows = ordered.ToList()
        End Sub

        Private Shared Function SameGroup(h As GroupHeaderBand, a As Object, b As Object) As Boolean
            For Each f As GroupField In h.GroupFields
                Dim name As String = f.FieldName.Substring(f.FieldName.LastIndexOf("."c) + 1)
                If Not Object.Equals(GetValue(a, name), GetValue(b, name)) Then Return False
            Next
            Return True
        End Function

        ' The summary labels of this report's own bands (not of detail reports or subreports).
        Private Shared Sub CollectSummaries(parent As XRControl, found As List(Of XRLabel))
            Dim children As IEnumerable(Of XRControl) = If(TypeOf parent Is XtraReportBase, DirectCast(parent, XtraReportBase).Bands.Cast(Of XRControl)(), parent.Controls)
            For Each c As XRControl In children
                If TypeOf c Is XtraReportBase OrElse TypeOf c Is Subreport Then Continue For
                Dim lbl As XRLabel = TryCast(c, XRLabel)
                If lbl IsNot Nothing AndAlso lbl.Summary IsNot Nothing AndAlso lbl.Summary.Running <> SummaryRunning.None AndAlso lbl.DataBindings("Text") IsNot Nothing Then found.Add(lbl)
                CollectSummaries(c, found)
            Next
        End Sub

        ' None resets every summary (start of the report); Group and Page reset only those running so.
        Private Shared Sub ResetSummaries(scope As DataScope, running As SummaryRunning)
            For Each lbl As XRLabel In scope.Summaries
                If running = SummaryRunning.None OrElse lbl.Summary.Running = running Then lbl.Summary.Reset()
            Next
        End Sub

    End Class

End Namespace
