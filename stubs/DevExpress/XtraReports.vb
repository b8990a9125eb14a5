' Stand-in for DevExpress.XtraReports (report, bands, XR controls): a report renderer that writes plain text.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports

    Public Enum ScriptLanguage
        CSharp
        VisualBasic
    End Enum

End Namespace

Namespace DevExpress.XtraReports.UI

    Public Enum SummaryRunning
        None
        Group
        Page
        Report
    End Enum

    Public Enum SummaryFunc
        Sum
        Avg
        Count
        Max
        Min
    End Enum

    Public Enum XRColumnSortOrder
        None
        Ascending
    End Enum

    Public Class XRControlCollection
        Inherits List(Of XRControl)
    End Class

    Public Class BandCollection
        Inherits List(Of Band)
    End Class

    Public Class XRControlStyleCollection
        Inherits List(Of XRControlStyle)
    End Class

    Public Class GroupFieldCollection
        Inherits List(Of GroupField)
    End Class

    ' The ParentStyleUsing / StylePriority flags the designers set.
    Public Class StyleUsing
        Public Property UseFont As Boolean = True
        Public Property UseForeColor As Boolean = True
        Public Property UseBackColor As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UseBorderColor As Boolean = True
        Public Property UseBorderWidth As Boolean = True
        Public Property UseTextAlignment As Boolean = True
    End Class

    Public Class XRControlStyle
        Public Property Name As String = ""
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property BorderWidth As Single
        Public Property Borders As BorderSide
    End Class

    Public Class XRBinding
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Me.PropertyName = propertyName
            Me.DataSource = dataSource
            Me.DataMember = dataMember
            Me.FormatString = formatString
        End Sub
        Public Property PropertyName As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property FormatString As String
    End Class

    Public Class XRBindingCollection
        Inherits List(Of XRBinding)
        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String, formatString As String) As XRBinding
            Dim b As New XRBinding(propertyName, dataSource, dataMember, formatString)
            Add(b)
            Return b
        End Function
        Default Public Overloads ReadOnly Property Item(propertyName As String) As XRBinding
            Get
                Return Find(Function(b) String.Equals(b.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class XRSummary
        Public Property Running As SummaryRunning = SummaryRunning.None
        Public Property Func As SummaryFunc = SummaryFunc.Sum
        Public Property FormatString As String = ""
        Public Property IgnoreNullValues As Boolean

        Private ReadOnly _values As New List(Of Object)

        Friend Sub Reset()
            _values.Clear()
        End Sub

        Friend Sub AddValue(value As Object)
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                If IgnoreNullValues Then Return
                value = Nothing
            End If
            _values.Add(value)
        End Sub

        Friend Function GetResult() As Object
            Select Case Func
                Case SummaryFunc.Count
                    Return _values.Count
                Case SummaryFunc.Max, SummaryFunc.Min
                    Dim best As Object = Nothing
                    For Each v As Object In _values
                        If v Is Nothing Then Continue For
                        If best Is Nothing OrElse (Comparer.Default.Compare(v, best) > 0) = (Func = SummaryFunc.Max) Then best = v
                    Next
                    Return best
                Case Else
                    Dim sum As Decimal = 0
                    For Each v As Object In _values
                        If v IsNot Nothing AndAlso IsNumeric(v) Then sum += CDec(v)
                    Next
                    If Func = SummaryFunc.Avg Then Return If(_values.Count = 0, 0D, sum / _values.Count)
                    Return sum
            End Select
        End Function
    End Class

    Public Class XRControl
        Inherits Component
        Implements ISupportInitialize

        Public Event BeforePrint As PrintEventHandler

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Location As Point
        Public Property Size As Size
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property BorderWidth As Single
        Public Property Borders As BorderSide
        Public Property Padding As PaddingInfo
        Public Property TextAlignment As TextAlignment
        Public Property KeepTogether As Boolean
        Public Property CanShrink As Boolean
        Public Property WordWrap As Boolean = True
        Public Property OddStyleName As String = ""
        Public Property EvenStyleName As String = ""
        Public ReadOnly Property ParentStyleUsing As New StyleUsing
        Public ReadOnly Property StylePriority As New StyleUsing
        Public ReadOnly Property DataBindings As New XRBindingCollection
        Public ReadOnly Property Controls As New XRControlCollection

        Public Property Width As Integer
            Get
                Return Size.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, Size.Height)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return Size.Height
            End Get
            Set(value As Integer)
                Size = New Size(Size.Width, value)
            End Set
        End Property

        Public ReadOnly Property Left As Integer
            Get
                Return Location.X
            End Get
        End Property

        Public ReadOnly Property Top As Integer
            Get
                Return Location.Y
            End Get
        End Property

        ' Children for the search and the renderer: controls, and bands of a report or detail report.
        Friend Overridable Function Children() As IEnumerable(Of XRControl)
            Return Controls
        End Function

        ' Searches this control's children at every depth; the second argument is ignoreCase, as in DevExpress.
        Public Function FindControl(name As String, ignoreCase As Boolean) As XRControl
            For Each c As XRControl In Children()
                If String.Equals(c.Name, name, If(ignoreCase, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)) Then Return c
                Dim found As XRControl = c.FindControl(name, ignoreCase)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        Friend Function RaiseBeforePrint() As Boolean
            Dim e As New PrintEventArgs()
            RaiseEvent BeforePrint(Me, e)
            Return Not e.Cancel
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XRLabel
        Inherits XRControl
        Public Property Summary As XRSummary
        Public Property Multiline As Boolean
    End Class

    Public Class XRTableCell
        Inherits XRLabel
        Public Property Weight As Double = 1
    End Class

    Public Class XRTableRow
        Inherits XRControl
        Public Property Weight As Double = 1
        Public ReadOnly Property Cells As XRControlCollection
            Get
                Return Controls
            End Get
        End Property
    End Class

    Public Class XRTable
        Inherits XRControl
        Public ReadOnly Property Rows As XRControlCollection
            Get
                Return Controls
            End Get
        End Property
    End Class

    Public Class XRPanel
        Inherits XRControl
    End Class

    Public Class XRLine
        Inherits XRControl
        Public Property LineStyle As System.Drawing.Drawing2D.DashStyle
    End Class

    Public Class XRPictureBox
        Inherits XRControl
        Public Property Image As Image
        Public Property ImageUrl As String = ""
        Public Property Sizing As ImageSizeMode
    End Class

    Public Class XRPageInfo
        Inherits XRControl
        Public Property Format As String = ""
        Public Property PageInfo As PageInfo = PageInfo.NumberOfTotal
    End Class

    ' The renderer starts a new page at a visible page break.
    Public Class XRPageBreak
        Inherits XRControl
    End Class

    Public Class Subreport
        Inherits XRControl
        Public Property ReportSource As XtraReport
    End Class

    Public Class GroupField
        Public Sub New(fieldName As String)
            Me.New(fieldName, XRColumnSortOrder.Ascending)
        End Sub
        Public Sub New(fieldName As String, sortOrder As XRColumnSortOrder)
            Me.FieldName = fieldName
            Me.SortOrder = sortOrder
        End Sub
        Public Property FieldName As String = ""
        Public Property SortOrder As XRColumnSortOrder = XRColumnSortOrder.Ascending
    End Class

    Public Class Band
        Inherits XRControl
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class DetailBand
        Inherits Band
        Public ReadOnly Property SortFields As New GroupFieldCollection
        Public Property PrintOnEmptyDataSource As Boolean = True
    End Class

    Public Class GroupHeaderBand
        Inherits Band
        Public ReadOnly Property GroupFields As New GroupFieldCollection
        Public Property Level As Integer
    End Class

    Public Class GroupFooterBand
        Inherits Band
        Public Property Level As Integer
    End Class

    ' What XtraReport and DetailReportBand share: their own bands and data.
    Public Class XtraReportBase
        Inherits Band
        Public ReadOnly Property Bands As New BandCollection
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property DataAdapter As Object
        Public Property FilterString As String = ""

        Friend Overrides Function Children() As IEnumerable(Of XRControl)
            Dim all As New List(Of XRControl)(Controls)
            all.AddRange(Bands)
            Return all
        End Function

        Friend Function BandOf(Of T As Band)() As T
            For Each b As Band In Bands
                If TypeOf b Is T Then Return DirectCast(b, T)
            Next
            Return Nothing
        End Function
    End Class

    Public Class DetailReportBand
        Inherits XtraReportBase
        Public Property Level As Integer
    End Class

    Public Class XtraReport
        Inherits XtraReportBase

        Private _printingSystem As PrintingSystem
        Private _document As String

        Public Property PaperKind As PaperKind = PaperKind.A4
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property Landscape As Boolean
        Public Property PageWidth As Integer = 827
        Public Property PageHeight As Integer = 1169
        Public Property PageColor As Color = Color.White
        Public Property Version As String = ""
        Public Property ScriptLanguage As ScriptLanguage
        Public ReadOnly Property StyleSheet As New XRControlStyleCollection
        Public ReadOnly Property Watermark As New DevExpress.XtraPrinting.Drawing.Watermark

        Public ReadOnly Property PrintingSystem As PrintingSystem
            Get
                If _printingSystem Is Nothing Then _printingSystem = New PrintingSystem(Me)
                Return _printingSystem
            End Get
        End Property

        Friend Function DocumentName() As String
            If Not String.IsNullOrEmpty(Name) Then Return Name
            Return Me.GetType().Name
        End Function

        ' Runs the report (data, events, summaries) and keeps its text as the document.
        Public Sub CreateDocument()
            _document = New ReportRenderer().Render(Me)
        End Sub

        Friend Function DocumentText() As String
            If _document Is Nothing Then CreateDocument()
            Return _document
        End Function

        Public Function PrintDialog() As DialogResult
            Return PrintingSystem.PrintDlg()
        End Function

        Public Sub ShowDesigner()
            PreviewForm().Show()
        End Sub

        Private Function PreviewForm() As DevExpress.XtraPrinting.Preview.PrintPreviewFormEx
            Dim f As DevExpress.XtraPrinting.Preview.PrintPreviewFormEx = PrintingSystem.PreviewFormEx
            f.Text = DocumentName()
            f.DocumentText = DocumentText()
            Return f
        End Function

        Public Sub ExportToPdf(path As String)
            PrintingSystem.ExportToPdf(path)
        End Sub
    End Class

End Namespace
