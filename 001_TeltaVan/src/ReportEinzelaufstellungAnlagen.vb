Imports System.Data.OleDb

''' <summary>
''' Report that lists one trip's cost lines as a table, one Detail row per line in ascending ID
''' order, with the trip total and the company-paid part in the report footer. FillAdapter must run
''' before printing, because it rebuilds the data the report reads.
''' </summary>
Public Class ReportEinzelaufstellungAnlagen
    Inherits DevExpress.XtraReports.UI.XtraReport
    ''' <summary>
    ''' Set only by PassParameters; while True, XrLabel1_BeforePrint replaces the page header title
    ''' with "Reisedetails".
    ''' </summary>
    Public _mo As Boolean = False


#Region " Designer generated code "

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Wird zur Unterstützung des Windows.Forms-Klassenkompositions-Designers benötigt.
        Container.Add(Me)
    End Sub

    ''' <summary>
    ''' The connection string is assigned after InitializeComponent because that call is what
    ''' creates OleDbConnection1.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Wird vom Windows.Forms-Klassenkompositions-Designer benötigt.
        InitializeComponent()

        'Das Hinzufügen von Initialisierungen nach dem Aufruf von InitializeComponent() ist erforderlich.
        OleDbConnection1.ConnectionString = ConnReisen
    End Sub

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows.Forms-Klassenkompositions-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Private WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell31 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell33 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell34 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell36 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents DataSetEinzelaufstellung11 As DataSetEinzelaufstellung
    Friend WithEvents SummeReisekosten As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents FirmenIntern As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents _Datum As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents _Kosten As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents _VoSt As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents XrPanel1 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents XrPanel2 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TabEven As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents XrPageBreak1 As DevExpress.XtraReports.UI.XRPageBreak
    Friend WithEvents TabOdd As DevExpress.XtraReports.UI.XRControlStyle

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.XrPanel2 = New DevExpress.XtraReports.UI.XRPanel
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell
        Me._Datum = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell
        Me._Kosten = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell
        Me._VoSt = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell
        Me.DataSetEinzelaufstellung11 = New TeltaVan.DataSetEinzelaufstellung
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell31 = New DevExpress.XtraReports.UI.XRTableCell
        Me.SummeReisekosten = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell33 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell34 = New DevExpress.XtraReports.UI.XRTableCell
        Me.FirmenIntern = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell36 = New DevExpress.XtraReports.UI.XRTableCell
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrPageBreak1 = New DevExpress.XtraReports.UI.XRPageBreak
        Me.TabEven = New DevExpress.XtraReports.UI.XRControlStyle
        Me.TabOdd = New DevExpress.XtraReports.UI.XRControlStyle
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetEinzelaufstellung11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.Detail.BorderWidth = 1
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel2})
        Me.Detail.Height = 21
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.SortFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("ID", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPanel2
        '
        Me.XrPanel2.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrPanel2.BorderWidth = 1
        Me.XrPanel2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.XrPanel2.Location = New System.Drawing.Point(0, 0)
        Me.XrPanel2.Name = "XrPanel2"
        Me.XrPanel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrPanel2.Size = New System.Drawing.Size(686, 19)
        '
        'XrTable2
        '
        Me.XrTable2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XrTable2.BorderWidth = 0
        Me.XrTable2.EvenStyleName = "TabEven"
        Me.XrTable2.Location = New System.Drawing.Point(0, 0)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.OddStyleName = "TabOdd"
        Me.XrTable2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 96.0!)
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.Size = New System.Drawing.Size(686, 19)
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow2
        '
        Me.XrTableRow2.BorderWidth = 0
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell11, Me._Datum, Me.XrTableCell13, Me.XrTableCell15, Me.XrTableCell14, Me._Kosten, Me.XrTableCell16, Me.XrTableCell17, Me._VoSt, Me.XrTableCell19, Me.XrTableCell20})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 96.0!)
        Me.XrTableRow2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow2.Weight = 1
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell11.Weight = 0.026239067055393587
        '
        '_Datum
        '
        Me._Datum.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Einzelaufstellung.Datum", "")})
        Me._Datum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Datum.Name = "_Datum"
        Me._Datum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me._Datum.Text = "Datum"
        Me._Datum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me._Datum.Weight = 0.10495626822157435
        '
        'XrTableCell13
        '
        Me.XrTableCell13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Einzelaufstellung.Landname", "")})
        Me.XrTableCell13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell13.Text = "Land"
        Me.XrTableCell13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell13.Weight = 0.1457725947521866
        '
        'XrTableCell15
        '
        Me.XrTableCell15.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Einzelaufstellung.Zusatztext", "")})
        Me.XrTableCell15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell15.Text = "Bemerkung"
        Me.XrTableCell15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell15.Weight = 0.1370262390670554
        '
        'XrTableCell14
        '
        Me.XrTableCell14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Einzelaufstellung.Kostenart", "")})
        Me.XrTableCell14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell14.Text = "Kostenart"
        Me.XrTableCell14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell14.Weight = 0.19387755102040816
        '
        '_Kosten
        '
        Me._Kosten.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Einzelaufstellung.Kosten", "")})
        Me._Kosten.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Kosten.Name = "_Kosten"
        Me._Kosten.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me._Kosten.Text = "Kosten"
        Me._Kosten.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me._Kosten.Weight = 0.1151603498542274
        '
        'XrTableCell16
        '
        Me.XrTableCell16.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Einzelaufstellung.Beleg", "")})
        Me.XrTableCell16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell16.Text = "Beleg"
        Me.XrTableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell16.Weight = 0.07871720116618076
        '
        'XrTableCell17
        '
        Me.XrTableCell17.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Einzelaufstellung.Z", "")})
        Me.XrTableCell17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell17.Text = "Z"
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell17.Weight = 0.026239067055393587
        '
        '_VoSt
        '
        Me._VoSt.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Einzelaufstellung.VoSt", "")})
        Me._VoSt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._VoSt.Name = "_VoSt"
        Me._VoSt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me._VoSt.Text = "VoSt"
        Me._VoSt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me._VoSt.Weight = 0.07871720116618076
        '
        'XrTableCell19
        '
        Me.XrTableCell19.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Einzelaufstellung.Konto", "")})
        Me.XrTableCell19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell19.Text = "Konto"
        Me.XrTableCell19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell19.Weight = 0.06705539358600583
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell20.Weight = 0.026239067055393587
        '
        'DataSetEinzelaufstellung11
        '
        Me.DataSetEinzelaufstellung11.DataSetName = "DSEinzelaufstellung"
        Me.DataSetEinzelaufstellung11.Locale = New System.Globalization.CultureInfo("de-DE")
        Me.DataSetEinzelaufstellung11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel1})
        Me.PageHeader.Height = 56
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.PageHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPanel1
        '
        Me.XrPanel1.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel4, Me.XrLabel5, Me.XrTable1, Me.XrLabel1})
        Me.XrPanel1.Location = New System.Drawing.Point(0, 4)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrPanel1.Size = New System.Drawing.Size(686, 50)
        '
        'XrLabel4
        '
        Me.XrLabel4.BorderWidth = 0
        Me.XrLabel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel4.Location = New System.Drawing.Point(542, 17)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.Size = New System.Drawing.Size(17, 17)
        Me.XrLabel4.Text = "1)"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel5
        '
        Me.XrLabel5.BorderWidth = 0
        Me.XrLabel5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.Location = New System.Drawing.Point(562, 17)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.Size = New System.Drawing.Size(17, 17)
        Me.XrLabel5.Text = "2)"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTable1
        '
        Me.XrTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrTable1.BorderWidth = 0
        Me.XrTable1.Location = New System.Drawing.Point(0, 25)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 96.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.Size = New System.Drawing.Size(686, 20)
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell9, Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell12, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell10})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 96.0!)
        Me.XrTableRow1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow1.Weight = 1
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell9.Weight = 0.026239067055393587
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell1.Text = "Datum"
        Me.XrTableCell1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell1.Weight = 0.10495626822157435
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell2.Text = "Land"
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell2.Weight = 0.1457725947521866
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell12.Text = "Bemerkung"
        Me.XrTableCell12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell12.Weight = 0.1370262390670554
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell3.Text = "Kostenart"
        Me.XrTableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell3.Weight = 0.19387755102040816
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell4.Text = "Kosten"
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell4.Weight = 0.1151603498542274
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell5.Text = "Beleg"
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell5.Weight = 0.07871720116618076
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell6.Text = "Z"
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell6.Weight = 0.026239067055393587
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell7.Text = "VoSt"
        Me.XrTableCell7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell7.Weight = 0.07871720116618076
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell8.Text = "Konto"
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell8.Weight = 0.06705539358600583
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell10.Weight = 0.026239067055393587
        '
        'XrLabel1
        '
        Me.XrLabel1.BackColor = System.Drawing.Color.Black
        Me.XrLabel1.BorderWidth = 0
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.ForeColor = System.Drawing.Color.White
        Me.XrLabel1.Location = New System.Drawing.Point(0, 0)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.Size = New System.Drawing.Size(686, 20)
        Me.XrLabel1.Text = " 4. Einzeldarstellung der Reisekosten"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderWidth = 0
        Me.XrLabel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel3.Location = New System.Drawing.Point(212, 75)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.Size = New System.Drawing.Size(375, 17)
        Me.XrLabel3.Text = "2) Zahlung durch F=Firma, P=Privat (Arbeitnehmer)"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel2
        '
        Me.XrLabel2.BorderWidth = 0
        Me.XrLabel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel2.Location = New System.Drawing.Point(212, 58)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.Size = New System.Drawing.Size(375, 17)
        Me.XrLabel2.Text = "1) P = Pauschale "
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable3
        '
        Me.XrTable3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrTable3.BorderWidth = 0
        Me.XrTable3.Location = New System.Drawing.Point(215, 8)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 96.0!)
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4, Me.XrTableRow5})
        Me.XrTable3.Size = New System.Drawing.Size(471, 40)
        Me.XrTable3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell31, Me.SummeReisekosten, Me.XrTableCell33})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 96.0!)
        Me.XrTableRow4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow4.Weight = 0.5
        '
        'XrTableCell31
        '
        Me.XrTableCell31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell31.Name = "XrTableCell31"
        Me.XrTableCell31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell31.Text = "Summe"
        Me.XrTableCell31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell31.Weight = 0.43524416135881105
        '
        'SummeReisekosten
        '
        Me.SummeReisekosten.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummeReisekosten.Name = "SummeReisekosten"
        Me.SummeReisekosten.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.SummeReisekosten.Text = "summ"
        Me.SummeReisekosten.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.SummeReisekosten.Weight = 0.16772823779193205
        '
        'XrTableCell33
        '
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell33.Weight = 0.3970276008492569
        '
        'XrTableRow5
        '
        Me.XrTableRow5.BackColor = System.Drawing.Color.Transparent
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell34, Me.FirmenIntern, Me.XrTableCell36})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 96.0!)
        Me.XrTableRow5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow5.Weight = 0.5
        '
        'XrTableCell34
        '
        Me.XrTableCell34.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell34.Text = "davon direkt durch die Firma gezahlt:"
        Me.XrTableCell34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell34.Weight = 0.43524416135881105
        '
        'FirmenIntern
        '
        Me.FirmenIntern.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirmenIntern.Name = "FirmenIntern"
        Me.FirmenIntern.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.FirmenIntern.Text = "sum"
        Me.FirmenIntern.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.FirmenIntern.Weight = 0.16772823779193205
        '
        'XrTableCell36
        '
        Me.XrTableCell36.Name = "XrTableCell36"
        Me.XrTableCell36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell36.Weight = 0.40552016985138006
        '
        'OleDbDataAdapter1
        '
        Me.OleDbDataAdapter1.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Einzelaufstellung", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Beleg", "Beleg"), New System.Data.Common.DataColumnMapping("Datum", "Datum"), New System.Data.Common.DataColumnMapping("ID", "ID"), New System.Data.Common.DataColumnMapping("Konto", "Konto"), New System.Data.Common.DataColumnMapping("Kosten", "Kosten"), New System.Data.Common.DataColumnMapping("Kostenart", "Kostenart"), New System.Data.Common.DataColumnMapping("Kürzung", "Kürzung"), New System.Data.Common.DataColumnMapping("LandID", "LandID"), New System.Data.Common.DataColumnMapping("Landname", "Landname"), New System.Data.Common.DataColumnMapping("VoSt", "VoSt"), New System.Data.Common.DataColumnMapping("Z", "Z"), New System.Data.Common.DataColumnMapping("Zusatztext", "Zusatztext")})})
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT Beleg, Datum, ID, Konto, Kosten, Kostenart, Kürzung, LandID, Landname, VoS" & _
        "t, Z, Zusatztext FROM Einzelaufstellung"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageBreak1, Me.XrLabel3, Me.XrLabel2, Me.XrTable3})
        Me.ReportFooter.Height = 104
        Me.ReportFooter.Name = "ReportFooter"
        Me.ReportFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.ReportFooter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPageBreak1
        '
        Me.XrPageBreak1.Location = New System.Drawing.Point(0, 100)
        Me.XrPageBreak1.Name = "XrPageBreak1"
        '
        'TabEven
        '
        Me.TabEven.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabEven.BorderColor = System.Drawing.SystemColors.ControlText
        Me.TabEven.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.TabEven.BorderWidth = 1
        Me.TabEven.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabEven.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabEven.Name = "TabEven"
        '
        'TabOdd
        '
        Me.TabOdd.BackColor = System.Drawing.Color.Transparent
        Me.TabOdd.BorderColor = System.Drawing.SystemColors.ControlText
        Me.TabOdd.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.TabOdd.BorderWidth = 1
        Me.TabOdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabOdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabOdd.Name = "TabOdd"
        '
        'ReportEinzelaufstellungAnlagen
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageHeader, Me.ReportFooter})
        Me.DataAdapter = Me.OleDbDataAdapter1
        Me.DataMember = "Einzelaufstellung"
        Me.DataSource = Me.DataSetEinzelaufstellung11
        Me.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.TabEven, Me.TabOdd})
        Me.Version = "9.2"
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetEinzelaufstellung11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

    ''' <summary>
    ''' Sets _mo first, so the title change applies to this fill. Returns True only when FillAdapter
    ''' returns True; otherwise the function falls through with the default False.
    ''' </summary>
    Public Function PassParameters(ByVal _ReiseDS As DataSet) As Boolean
        _mo = True

        If FillAdapter(_ReiseDS) Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Runs each time the header label prints, so the title follows _mo at print time rather than
    ''' at construction.
    ''' </summary>
    Private Sub XrLabel1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles XrLabel1.BeforePrint
        If _mo Then
            Me.XrLabel1.Text = "Reisedetails"
        End If
    End Sub
    ''' <summary>
    ''' Empties tmpAbrechnungDruck and refills it for one trip from the allowance, receipt and trip
    ''' tables, reorders it by date, then fills DataSetEinzelaufstellung11 through OleDbDataAdapter1
    ''' and sets the two footer totals. In the shown code it either returns True or throws.
    ''' </summary>
    Public Function FillAdapter(ByVal ReiseDS As DataSet) As Boolean
        Dim MitfahrerListe As String
        Dim Reisemitaufstellung As Boolean
        Dim MitfahrerDS As DataSet
        Dim MaxIdDS As DataSet
        Dim lastID As Integer
        ' Only row 0 of table 0 supplies the trip, so an empty table throws here.
        Dim ReiseID As Integer = ReiseDS.Tables(0).Rows(0)("ReiseID")
        Dim ReiseRow As DataRow
        Dim MitfahrerRow As DataRow
        Dim _BeginnDatum As Date = ReiseDS.Tables(0).Rows(0)("BeginnDatum")
        ' A trip beginning in 2013 gives True and gets only the meal-allowance rows; one beginning
        ' in 2014 or later also gets the negative reduction rows.
        Reisemitaufstellung = (_BeginnDatum.Year < 2014)
        ' Clears the temp table first so lines from a previously printed trip do not mix into this
        ' one.
        sqlExecute("DELETE * FROM tmpAbrechnungDruck", ConnReisen)
        If Reisemitaufstellung Then
            sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Kosten, Beleg, Z, VoSt, Konto) SELECT Datum, LandID, 'Verpflegung', Verpflegungspauschale, 'P', Null,Null,VPGegenkonto FROM [ReisenPauschalen] where ReiseID = " & ReiseID, ConnReisen)
        Else
            sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Kosten, Beleg, Z, VoSt, Konto) SELECT Datum, LandID, 'Verpflegung', Verpflegungspauschale, 'P', Null,Null,VPGegenkonto FROM [ReisenPauschalen] where ReiseID = " & ReiseID, ConnReisen)
            ' Adds a reduction only for days with a reduction above 0, negated so it subtracts in
            ' the list: a reduction of 4.80 becomes a Kosten of -4.80.
            sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Kosten, Beleg, Z, VoSt, Konto) SELECT Datum, LandID, 'Kürzung Verpfl. Pausch.', VerpflPauschKuerzung * -1, 'P', NULL, NULL, VPGegenkonto FROM [ReisenPauschalen] where VerpflPauschKuerzung > 0 AND ReiseID = " & ReiseID, ConnReisen)
        End If
        ' Adds overnight allowances only for active days with an amount above 0.
        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Kosten, Beleg, Z, VoSt, Konto) SELECT Datum, LandID, 'Übernachtung', Übernachtungspauschale, 'P', Null,Null,ÜPGegenkonto FROM [ReisenPauschalen] WHERE inaktiv=False AND Übernachtungspauschale>0 and ReiseID = " & ReiseID, ConnReisen)
        ' The RIGHT JOIN keeps receipts that have no matching Zahlungsarten row. Z becomes 'F'
        ' when dienstlich is True and 'P' otherwise, and Kürzung holds both deductions added
        ' together.
        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto, Kürzung) SELECT Datum, LandID, Art, Bemerkung, BetragBrutto, Belegnummer, IIf(dienstlich=True,'F','P'), VorsteuerProzent, Gegenkonto, AbzugSonstiges+AbzugFrühstück FROM Zahlungsarten RIGHT JOIN [ReisenBelege] ON Zahlungsarten.Zahlungsart = [ReisenBelege].Zahlung where [ReisenBelege].ReiseID = " & ReiseID, ConnReisen)
        ' Adds a second, negative row for each receipt that has a deduction. For example,
        ' AbzugSonstiges 0 and AbzugFrühstück 5.60 give -5.60 under the same receipt number.
        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto) SELECT Datum, LandID, './. Kürzung', Null, (AbzugSonstiges+AbzugFrühstück)*-1, Belegnummer, Null, VorsteuerProzent, Gegenkonto FROM [ReisenBelege] WHERE reiseid = " & ReiseID & " and (AbzugSonstiges>0 OR AbzugFrühstück>0)", ConnReisen)
        MitfahrerDS = New DataSet
        MitfahrerDS = CreateDS(ConnReisen, "SELECT * FROM [ReisenMitfahrer] where reiseid = " & ReiseID)
        ' MitfahrerListe starts as Nothing and each row appends to it. With kmDienstlich 350 and
        ' one row of 2 passengers over 120 km, the text in the next insert reads "(350 km, 2
        ' Mitfahrer 120 km)"; with no rows it reads "(350 km)".
        For Each MitfahrerRow In MitfahrerDS.Tables(0).Rows
            MitfahrerListe &= ", " & MitfahrerRow("AnzahlMitfahrer") & " Mitfahrer " & MitfahrerRow("AnzahlKM") & " km"
        Next
        ' The mileage row is dated by EndeDatum, has no country, and appears only when
        ' Kilometergeld is above 0.
        sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto) SELECT EndeDatum, Null, 'Fahrtkosten', '(' & kmDienstlich & ' km" & MitfahrerListe & ")', Kilometergeld, 'P', Null, Null, Gegenkonto FROM Reisen WHERE Kilometergeld > 0 and reiseid = " & ReiseID, ConnReisen)
        MaxIdDS = New DataSet
        ' Reorders the temp table by copying it. The highest existing ID is noted, all rows are
        ' copied in Datum, ID order, and then the rows with ID up to lastID are deleted. When the
        ' table numbers new rows above lastID, the remaining copies carry IDs in date order, which
        ' the Detail band's ID sort then follows.
        MaxIdDS = CreateDS(ConnReisen, "SELECT Max(ID) AS maxID FROM tmpAbrechnungDruck")
        If MaxIdDS.Tables(0).Rows.Count > 0 Then
            ' On an empty table Max returns DBNull, so lastID becomes 0 and the delete removes
            ' nothing.
            lastID = IIf(IsDBNull(MaxIdDS.Tables(0).Rows(0)("maxID")), 0, MaxIdDS.Tables(0).Rows(0)("maxID"))
            sqlExecute("INSERT INTO tmpAbrechnungDruck (Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto, Kürzung) SELECT Datum, LandID, Kostenart, Zusatztext, Kosten, Beleg, Z, VoSt, Konto, Kürzung FROM tmpAbrechnungDruck ORDER BY Datum, ID", ConnReisen)
            System.Windows.Forms.Application.DoEvents()
            sqlExecute("DELETE * FROM tmpAbrechnungDruck WHERE ID<=" & lastID, ConnReisen)
            System.Windows.Forms.Application.DoEvents()
        End If
        ' Clears the dataset before Fill so that calling FillAdapter again does not append
        ' duplicate rows.
        DataSetEinzelaufstellung11.Clear()
        OleDbDataAdapter1.Fill(DataSetEinzelaufstellung11)
        ' Every row overwrites both footer texts, so the last row of the table decides them.
        ' Missing values count as 0. For example, Kilometergeld 90, Verpflegung 24,
        ' VerpflPauschKuerzung 4.80, Übernachtung 0, Belege 50 and Abzüge null give 159.20,
        ' formatted as currency.
        For Each ReiseRow In ReiseDS.Tables(0).Rows
            'formulasumme 
            SummeReisekosten.Text = Format(IIf(IsDBNull(ReiseRow("Kilometergeld")), 0, ReiseRow("Kilometergeld")) + IIf(IsDBNull(ReiseRow("Verpflegung")), 0, ReiseRow("Verpflegung")) - IIf(IsDBNull(ReiseRow("VerpflPauschKuerzung")), 0, ReiseRow("VerpflPauschKuerzung")) + IIf(IsDBNull(ReiseRow("Übernachtung")), 0, ReiseRow("Übernachtung")) + IIf(IsDBNull(ReiseRow("Belege")), 0, ReiseRow("Belege")) + IIf(IsDBNull(ReiseRow("Abzüge")), 0, ReiseRow("Abzüge")), "Currency")
            'firmenIntern
            FirmenIntern.Text = Format(IIf(IsDBNull(ReiseRow("belegeDienstlich")), 0, ReiseRow("belegeDienstlich")), "Currency")
        Next
        Return True
    End Function

    ''' <summary>
    ''' Text is a String and so is never DBNull; the empty check decides the branch, and both sides
    ''' are evaluated because And does not short-circuit. Non-empty text must be a valid date, or
    ''' CDate throws.
    ''' </summary>
    Private Sub _Datum_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _Datum.BeforePrint
        If Not IsDBNull(Me._Datum.Text()) And Me._Datum.Text <> "" Then
            Me._Datum.Text() = Format(CDate(Me._Datum.Text), "dd.MM.yyyy")
        Else
            Me._Datum.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Non-empty bound text is reformatted as currency on each print of the cell; empty text stays
    ''' blank.
    ''' </summary>
    Private Sub _Kosten_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _Kosten.BeforePrint
        If Not IsDBNull(Me._Kosten.Text) And Me._Kosten.Text <> "" Then
            Me._Kosten.Text() = Format(Me._Kosten.Text(), "Currency")
        Else
            Me._Kosten.Text() = ""
        End If
    End Sub

    ''' <summary>
    ''' Appends a percent sign to the bound rate, so "19" prints as "19%"; an empty rate, as on the
    ''' allowance and mileage rows whose VoSt is inserted as Null, prints "0%".
    ''' </summary>
    Private Sub _VoSt_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _VoSt.BeforePrint
        If Me._VoSt.Text() <> "" Then
            Me._VoSt.Text = Me._VoSt.Text() & "%"
        Else
            Me._VoSt.Text = "0%"
        End If
    End Sub

End Class
