Option Strict Off
Option Explicit On
Imports DevExpress.XtraReports.UI
Public Class ReportMonatsübersicht
    Inherits DevExpress.XtraReports.UI.XtraReport
    ''' <summary>
    ''' Switches both the receipts sub-report and the page break before it.
    ''' </summary>
    Public _PrintEA As Boolean = False


#Region " Vom Designer generierter Code "

    ''' <summary>
    ''' ZahlOffen holds the per-row open amount written by summe_BeforePrint. The totals-row cell
    ''' sum_ZahlOffen is rewritten from ZahlOffen_BeforePrint each time a row prints.
    ''' </summary>
    Friend WithEvents ZahlOffen As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents sum_ZahlOffen As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' Status and lbStatus form the optional status column in the rows and in the header, and the
    ''' report's BeforePrint shows or collapses both according to StatusDruck.
    ''' </summary>
    Friend WithEvents Status As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents lbStatus As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell22 As DevExpress.XtraReports.UI.XRTableCell
    Private _isfooterprint As Boolean = True
    ''' <summary>
    ''' Chains to the parameterless constructor first, so the components and the connection string
    ''' exist before the report joins the container.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Erforderlich für die Unterstützung des Windows Forms-Designers.
        Container.Add(Me)
    End Sub

    ''' <summary>
    ''' Each instance copies Daten.ConnReisen when it is built, so a later change to that value does
    ''' not reach a report that already exists.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Erforderlich für die Designerunterstützung
        InitializeComponent()
        ' Set after InitializeComponent, because the connection object is created there.
        Me.OleDbConnection1.ConnectionString = Daten.ConnReisen
    End Sub

    'UserControl überschreibt Dispose, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call releases the designer components; a call from the
        ' finalizer passes False and skips them.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Forms-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Forms-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    ''' <summary>
    ''' The page header holds the title panel, the section bar and the column header row, and
    ''' PageHeader_BeforePrint cancels it after its second printing.
    ''' </summary>
    Private WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Private WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    ''' <summary>
    ''' The report footer prints once after all detail rows: totals row, benefit labels, key line
    ''' for the Art codes, then the optional receipts attachment.
    ''' </summary>
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Logo As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrPanel1 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents Zeitraum As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Reisender As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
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
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents ReiseID As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell26 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TabEven As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents TabOdd As DevExpress.XtraReports.UI.XRControlStyle
    ''' <summary>
    ''' The report uses this adapter as its DataAdapter for the Reisen table of
    ''' DataSetMonatsübersicht1, and its select command gets only a connection in this class, no
    ''' command text.
    ''' </summary>
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents DataSetMonatsübersicht1 As TeltaVan.DataSetMonatsübersicht
    Friend WithEvents person As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents art As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents start As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ende As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents zielort As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents km As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents kmpauschale As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents verpflegung As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents übernachtung As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents belege As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents summe As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents abzüge As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell21 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' sum_kmpauschale, sum_verpflegung and sum_übernachtung are XRSummary totals over the whole
    ''' report that ignore nulls. sum_belege and sum_summe take their text from running fields
    ''' filled by the row handlers.
    ''' </summary>
    Friend WithEvents sum_kmpauschale As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents sum_verpflegung As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents sum_übernachtung As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents sum_belege As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents sum_summe As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell28 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' Both labels are filled from _sSachbezüge and _sGwf, which the report's BeforePrint adds up
    ''' over the loaded rows.
    ''' </summary>
    Friend WithEvents _verrsachebzüge As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents _gwvorteil As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lbVersion As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoFuß As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents gedruckt As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents NameBez As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The page break and Subreport1 sit at the bottom of the report footer and are switched
    ''' together by _PrintEA.
    ''' </summary>
    Friend WithEvents XrPageBreak1 As DevExpress.XtraReports.UI.XRPageBreak
    Friend WithEvents Subreport1 As DevExpress.XtraReports.UI.Subreport
    ''' <summary>
    ''' Like this report, the sub-report uses the Reisen data member and landscape A4 page settings
    ''' with the same margins.
    ''' </summary>
    Private WithEvents ReportMonatsübersichtAnlagen1 As TeltaVan.ReportMonatsübersichtAnlagen
    Friend WithEvents lab_firma As DevExpress.XtraReports.UI.XRLabel
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows-Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportMonatsübersicht))
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary
        Dim XrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow
        Me.ReiseID = New DevExpress.XtraReports.UI.XRTableCell
        Me.person = New DevExpress.XtraReports.UI.XRTableCell
        Me.art = New DevExpress.XtraReports.UI.XRTableCell
        Me.start = New DevExpress.XtraReports.UI.XRTableCell
        Me.ende = New DevExpress.XtraReports.UI.XRTableCell
        Me.zielort = New DevExpress.XtraReports.UI.XRTableCell
        Me.km = New DevExpress.XtraReports.UI.XRTableCell
        Me.kmpauschale = New DevExpress.XtraReports.UI.XRTableCell
        Me.verpflegung = New DevExpress.XtraReports.UI.XRTableCell
        Me.übernachtung = New DevExpress.XtraReports.UI.XRTableCell
        Me.belege = New DevExpress.XtraReports.UI.XRTableCell
        Me.summe = New DevExpress.XtraReports.UI.XRTableCell
        Me.ZahlOffen = New DevExpress.XtraReports.UI.XRTableCell
        Me.Status = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell
        Me.abzüge = New DevExpress.XtraReports.UI.XRTableCell
        Me.DataSetMonatsübersicht1 = New TeltaVan.DataSetMonatsübersicht
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell
        Me.lbStatus = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel
        Me.lab_firma = New DevExpress.XtraReports.UI.XRLabel
        Me.Zeitraum = New DevExpress.XtraReports.UI.XRLabel
        Me.Reisender = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.NameBez = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel
        Me.Logo = New DevExpress.XtraReports.UI.XRPictureBox
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.gedruckt = New DevExpress.XtraReports.UI.XRLabel
        Me.LogoFuß = New DevExpress.XtraReports.UI.XRPictureBox
        Me.lbVersion = New DevExpress.XtraReports.UI.XRLabel
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrPageBreak1 = New DevExpress.XtraReports.UI.XRPageBreak
        Me.Subreport1 = New DevExpress.XtraReports.UI.Subreport
        Me.ReportMonatsübersichtAnlagen1 = New TeltaVan.ReportMonatsübersichtAnlagen(Me.components)
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel
        Me._gwvorteil = New DevExpress.XtraReports.UI.XRLabel
        Me._verrsachebzüge = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell
        Me.sum_kmpauschale = New DevExpress.XtraReports.UI.XRTableCell
        Me.sum_verpflegung = New DevExpress.XtraReports.UI.XRTableCell
        Me.sum_übernachtung = New DevExpress.XtraReports.UI.XRTableCell
        Me.sum_belege = New DevExpress.XtraReports.UI.XRTableCell
        Me.sum_summe = New DevExpress.XtraReports.UI.XRTableCell
        Me.sum_ZahlOffen = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell
        Me.TabEven = New DevExpress.XtraReports.UI.XRControlStyle
        Me.TabOdd = New DevExpress.XtraReports.UI.XRControlStyle
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetMonatsübersicht1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportMonatsübersichtAnlagen1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.BorderWidth = 0
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.Detail.Height = 19
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable2
        '
        Me.XrTable2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XrTable2.BorderWidth = 0
        Me.XrTable2.EvenStyleName = "TabEven"
        Me.XrTable2.Location = New System.Drawing.Point(0, 0)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.OddStyleName = "TabOdd"
        Me.XrTable2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.Size = New System.Drawing.Size(1029, 19)
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.ReiseID, Me.person, Me.art, Me.start, Me.ende, Me.zielort, Me.km, Me.kmpauschale, Me.verpflegung, Me.übernachtung, Me.belege, Me.summe, Me.ZahlOffen, Me.Status, Me.XrTableCell26, Me.abzüge})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow2.Weight = 1
        '
        'ReiseID
        '
        Me.ReiseID.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.ReiseID", "")})
        Me.ReiseID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReiseID.Name = "ReiseID"
        Me.ReiseID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReiseID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.ReiseID.Weight = 0.0184645286686103
        '
        'person
        '
        Me.person.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Kürzel", "")})
        Me.person.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.person.Name = "person"
        Me.person.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.person.Text = "Pers."
        Me.person.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.person.Weight = 0.046647230320699715
        '
        'art
        '
        Me.art.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Art", "")})
        Me.art.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.art.Name = "art"
        Me.art.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.art.Text = "Art 1)"
        Me.art.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.art.Weight = 0.04081632653061225
        '
        'start
        '
        Me.start.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.BeginnDatum", "")})
        Me.start.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.start.Name = "start"
        Me.start.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.start.Text = "Start"
        Me.start.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.start.Weight = 0.07191448007774538
        '
        'ende
        '
        Me.ende.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.EndeDatum", "")})
        Me.ende.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ende.Name = "ende"
        Me.ende.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ende.Text = "Ende"
        Me.ende.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.ende.Weight = 0.0728862973760933
        '
        'zielort
        '
        Me.zielort.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Zielort", "")})
        Me.zielort.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zielort.Name = "zielort"
        Me.zielort.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.zielort.Text = "Zielort"
        Me.zielort.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.zielort.Weight = 0.10495626822157436
        '
        'km
        '
        Me.km.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.kmGesamt", "")})
        Me.km.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.km.Name = "km"
        Me.km.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.km.Text = "KM"
        Me.km.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.km.Weight = 0.04956268221574344
        '
        'kmpauschale
        '
        Me.kmpauschale.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Kilometergeld", "")})
        Me.kmpauschale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kmpauschale.Name = "kmpauschale"
        Me.kmpauschale.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.kmpauschale.Text = "KM-Pauschale"
        Me.kmpauschale.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.kmpauschale.Weight = 0.08940719144800778
        '
        'verpflegung
        '
        Me.verpflegung.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Verpflegung", "")})
        Me.verpflegung.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.verpflegung.Name = "verpflegung"
        Me.verpflegung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.verpflegung.Text = "Verpflegungsp."
        Me.verpflegung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.verpflegung.Weight = 0.08843537414965988
        '
        'übernachtung
        '
        Me.übernachtung.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Übernachtung", "")})
        Me.übernachtung.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.übernachtung.Name = "übernachtung"
        Me.übernachtung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.übernachtung.Text = "Übernachtungsp."
        Me.übernachtung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.übernachtung.Weight = 0.10495626822157435
        '
        'belege
        '
        Me.belege.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Belege", "")})
        Me.belege.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.belege.Name = "belege"
        Me.belege.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.belege.Text = "Belege"
        Me.belege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.belege.Weight = 0.09718172983479106
        '
        'summe
        '
        Me.summe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.summe.Name = "summe"
        Me.summe.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.summe.Text = "Summe"
        Me.summe.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.summe.Weight = 0.08066083576287657
        '
        'ZahlOffen
        '
        Me.ZahlOffen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZahlOffen.Name = "ZahlOffen"
        Me.ZahlOffen.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ZahlOffen.StylePriority.UseFont = False
        Me.ZahlOffen.StylePriority.UseTextAlignment = False
        Me.ZahlOffen.Text = "ZahlOffen"
        Me.ZahlOffen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.ZahlOffen.Weight = 0.06608357628765793
        '
        'Status
        '
        Me.Status.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.gesperrt", "")})
        Me.Status.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.Name = "Status"
        Me.Status.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Status.StylePriority.UseFont = False
        Me.Status.StylePriority.UseTextAlignment = False
        Me.Status.Text = "Status"
        Me.Status.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.Status.Weight = 0.054421768707483
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell26.Weight = 0.0019436345966958105
        '
        'abzüge
        '
        Me.abzüge.CanShrink = True
        Me.abzüge.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Abzüge", "")})
        Me.abzüge.ForeColor = System.Drawing.Color.Transparent
        Me.abzüge.KeepTogether = True
        Me.abzüge.Name = "abzüge"
        Me.abzüge.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.abzüge.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.abzüge.Weight = 0.011661807580174927
        Me.abzüge.WordWrap = False
        '
        'DataSetMonatsübersicht1
        '
        Me.DataSetMonatsübersicht1.DataSetName = "DataSetMonatsübersicht"
        Me.DataSetMonatsübersicht1.Locale = New System.Globalization.CultureInfo("de-DE")
        Me.DataSetMonatsübersicht1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel5, Me.XrTable1, Me.XrPanel1})
        Me.PageHeader.Height = 209
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.PageHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel5
        '
        Me.XrLabel5.BackColor = System.Drawing.Color.Black
        Me.XrLabel5.BorderWidth = 0
        Me.XrLabel5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.ForeColor = System.Drawing.Color.White
        Me.XrLabel5.Location = New System.Drawing.Point(0, 166)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.Size = New System.Drawing.Size(1029, 20)
        Me.XrLabel5.Text = " 2. Reisekosten des Zeitraums  (in EUR)"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTable1
        '
        Me.XrTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrTable1.BorderWidth = 0
        Me.XrTable1.Location = New System.Drawing.Point(0, 190)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.Size = New System.Drawing.Size(1029, 19)
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell13, Me.XrTableCell14, Me.lbStatus, Me.XrTableCell12})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow1.Weight = 1
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell1.Weight = 0.0184645286686103
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell2.Text = "Pers."
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell2.Weight = 0.046647230320699715
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell3.Text = "Art 1)"
        Me.XrTableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell3.Weight = 0.04081632653061225
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell4.Text = "Start"
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell4.Weight = 0.07191448007774538
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell5.Text = "Ende"
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell5.Weight = 0.0728862973760933
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell6.Text = "Zielort"
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell6.Weight = 0.10495626822157436
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell7.Text = "KM"
        Me.XrTableCell7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell7.Weight = 0.04956268221574344
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell8.Text = "KM-Pauschale"
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell8.Weight = 0.08940719144800778
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell9.Text = "Verpflegungsp."
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell9.Weight = 0.08843537414965985
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell10.Text = "Übernachtungsp."
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell10.Weight = 0.10495626822157438
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell11.Text = "Belege"
        Me.XrTableCell11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell11.Weight = 0.09718172983479104
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell13.Text = "Summe"
        Me.XrTableCell13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell13.Weight = 0.08066083576287658
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell14.StylePriority.UseFont = False
        Me.XrTableCell14.StylePriority.UseTextAlignment = False
        Me.XrTableCell14.Text = "Offen"
        Me.XrTableCell14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell14.Weight = 0.06608357628765792
        '
        'lbStatus
        '
        Me.lbStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.lbStatus.StylePriority.UseFont = False
        Me.lbStatus.StylePriority.UseTextAlignment = False
        Me.lbStatus.Text = "Status"
        Me.lbStatus.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.lbStatus.Weight = 0.0553935860058309
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell12.Weight = 0.012633624878522829
        '
        'XrPanel1
        '
        Me.XrPanel1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lab_firma, Me.Zeitraum, Me.Reisender, Me.XrLabel3, Me.NameBez, Me.XrLabel4, Me.Logo, Me.XrLabel1})
        Me.XrPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrPanel1.Size = New System.Drawing.Size(1029, 166)
        '
        'lab_firma
        '
        Me.lab_firma.BorderWidth = 0
        Me.lab_firma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_firma.Location = New System.Drawing.Point(12, 50)
        Me.lab_firma.Name = "lab_firma"
        Me.lab_firma.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lab_firma.Size = New System.Drawing.Size(475, 17)
        Me.lab_firma.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Zeitraum
        '
        Me.Zeitraum.BorderWidth = 0
        Me.Zeitraum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zeitraum.Location = New System.Drawing.Point(167, 133)
        Me.Zeitraum.Name = "Zeitraum"
        Me.Zeitraum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Zeitraum.Size = New System.Drawing.Size(350, 17)
        Me.Zeitraum.Text = "Zeitraum"
        Me.Zeitraum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Reisender
        '
        Me.Reisender.BorderWidth = 0
        Me.Reisender.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reisender.Location = New System.Drawing.Point(167, 108)
        Me.Reisender.Name = "Reisender"
        Me.Reisender.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Reisender.Size = New System.Drawing.Size(350, 17)
        Me.Reisender.Text = "Reisender"
        Me.Reisender.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderWidth = 0
        Me.XrLabel3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel3.Location = New System.Drawing.Point(17, 133)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel3.Text = "Zeitraum:"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'NameBez
        '
        Me.NameBez.BorderWidth = 0
        Me.NameBez.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameBez.Location = New System.Drawing.Point(17, 108)
        Me.NameBez.Name = "NameBez"
        Me.NameBez.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.NameBez.Size = New System.Drawing.Size(133, 17)
        Me.NameBez.Text = "Reisender:"
        Me.NameBez.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.BackColor = System.Drawing.Color.Black
        Me.XrLabel4.BorderWidth = 0
        Me.XrLabel4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel4.ForeColor = System.Drawing.Color.White
        Me.XrLabel4.Location = New System.Drawing.Point(0, 75)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.Size = New System.Drawing.Size(1028, 20)
        Me.XrLabel4.Text = " 1. Angaben zur Reise"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Logo
        '
        Me.Logo.BorderWidth = 0
        Me.Logo.Location = New System.Drawing.Point(693, 5)
        Me.Logo.Name = "Logo"
        Me.Logo.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Logo.Size = New System.Drawing.Size(330, 65)
        Me.Logo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrLabel1
        '
        Me.XrLabel1.BorderWidth = 0
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.Location = New System.Drawing.Point(8, 8)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.Size = New System.Drawing.Size(475, 42)
        Me.XrLabel1.Text = "Reisekosten - Monatsübersicht"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine1, Me.gedruckt, Me.LogoFuß, Me.lbVersion, Me.XrPageInfo1})
        Me.PageFooter.Height = 38
        Me.PageFooter.Name = "PageFooter"
        Me.PageFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.PageFooter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLine1
        '
        Me.XrLine1.BorderColor = System.Drawing.Color.Transparent
        Me.XrLine1.ForeColor = System.Drawing.Color.Silver
        Me.XrLine1.Location = New System.Drawing.Point(0, 0)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrLine1.Size = New System.Drawing.Size(1029, 4)
        '
        'gedruckt
        '
        Me.gedruckt.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gedruckt.ForeColor = System.Drawing.Color.DimGray
        Me.gedruckt.Location = New System.Drawing.Point(0, 19)
        Me.gedruckt.Name = "gedruckt"
        Me.gedruckt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.gedruckt.Size = New System.Drawing.Size(367, 12)
        Me.gedruckt.Text = "Version"
        Me.gedruckt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LogoFuß
        '
        Me.LogoFuß.Location = New System.Drawing.Point(469, 12)
        Me.LogoFuß.Name = "LogoFuß"
        Me.LogoFuß.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.LogoFuß.Size = New System.Drawing.Size(93, 14)
        Me.LogoFuß.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'lbVersion
        '
        Me.lbVersion.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVersion.ForeColor = System.Drawing.Color.DimGray
        Me.lbVersion.Location = New System.Drawing.Point(0, 6)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbVersion.Size = New System.Drawing.Size(367, 12)
        Me.lbVersion.Text = "lbVersion"
        Me.lbVersion.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo1.ForeColor = System.Drawing.Color.DimGray
        Me.XrPageInfo1.Format = "Seite {0} von {1}"
        Me.XrPageInfo1.Location = New System.Drawing.Point(908, 6)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.Size = New System.Drawing.Size(116, 18)
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageBreak1, Me.Subreport1, Me.XrLabel8, Me._gwvorteil, Me._verrsachebzüge, Me.XrLabel7, Me.XrLabel6, Me.XrTable3})
        Me.ReportFooter.Height = 131
        Me.ReportFooter.Name = "ReportFooter"
        Me.ReportFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.ReportFooter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPageBreak1
        '
        Me.XrPageBreak1.Location = New System.Drawing.Point(0, 97)
        Me.XrPageBreak1.Name = "XrPageBreak1"
        '
        'Subreport1
        '
        Me.Subreport1.Location = New System.Drawing.Point(0, 98)
        Me.Subreport1.Name = "Subreport1"
        Me.Subreport1.ReportSource = Me.ReportMonatsübersichtAnlagen1
        '
        'ReportMonatsübersichtAnlagen1
        '
        Me.ReportMonatsübersichtAnlagen1.DataMember = "Reisen"
        Me.ReportMonatsübersichtAnlagen1.Landscape = True
        Me.ReportMonatsübersichtAnlagen1.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
        Me.ReportMonatsübersichtAnlagen1.Name = "ReportMonatsübersichtAnlagen1"
        Me.ReportMonatsübersichtAnlagen1.PageColor = System.Drawing.Color.White
        Me.ReportMonatsübersichtAnlagen1.PageHeight = 827
        Me.ReportMonatsübersichtAnlagen1.PageWidth = 1169
        Me.ReportMonatsübersichtAnlagen1.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ReportMonatsübersichtAnlagen1.Version = "9.2"
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel8.Location = New System.Drawing.Point(17, 75)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.Size = New System.Drawing.Size(625, 17)
        Me.XrLabel8.Text = "1)  IL = Inlandsreise, AL=Auslandsreise, B=Belege ohne Reise"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        '_gwvorteil
        '
        Me._gwvorteil.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gwvorteil.Location = New System.Drawing.Point(168, 52)
        Me._gwvorteil.Name = "_gwvorteil"
        Me._gwvorteil.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me._gwvorteil.Size = New System.Drawing.Size(100, 17)
        Me._gwvorteil.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        '_verrsachebzüge
        '
        Me._verrsachebzüge.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._verrsachebzüge.Location = New System.Drawing.Point(168, 33)
        Me._verrsachebzüge.Name = "_verrsachebzüge"
        Me._verrsachebzüge.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me._verrsachebzüge.Size = New System.Drawing.Size(100, 17)
        Me._verrsachebzüge.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel7
        '
        Me.XrLabel7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel7.Location = New System.Drawing.Point(17, 52)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.Size = New System.Drawing.Size(150, 17)
        Me.XrLabel7.Text = "geldwerter Vorteil:"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel6.Location = New System.Drawing.Point(17, 33)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.Size = New System.Drawing.Size(150, 17)
        Me.XrLabel6.Text = "verrechnete Sachbezüge:"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTable3
        '
        Me.XrTable3.BackColor = System.Drawing.Color.Black
        Me.XrTable3.BorderColor = System.Drawing.Color.Black
        Me.XrTable3.BorderWidth = 0
        Me.XrTable3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTable3.ForeColor = System.Drawing.Color.White
        Me.XrTable3.Location = New System.Drawing.Point(0, 5)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.XrTable3.Size = New System.Drawing.Size(1029, 19)
        Me.XrTable3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow3
        '
        Me.XrTableRow3.BackColor = System.Drawing.Color.Black
        Me.XrTableRow3.BorderColor = System.Drawing.Color.Black
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell15, Me.XrTableCell16, Me.XrTableCell17, Me.XrTableCell18, Me.XrTableCell19, Me.XrTableCell20, Me.XrTableCell21, Me.sum_kmpauschale, Me.sum_verpflegung, Me.sum_übernachtung, Me.sum_belege, Me.sum_summe, Me.sum_ZahlOffen, Me.XrTableCell22, Me.XrTableCell28})
        Me.XrTableRow3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableRow3.ForeColor = System.Drawing.Color.White
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow3.Weight = 1
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell15.Weight = 0.0184645286686103
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell16.ForeColor = System.Drawing.Color.White
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell16.Text = "Summe (in EUR)"
        Me.XrTableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell16.Weight = 0.1467444120505345
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell17.Weight = 0.008746355685131196
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell18.Weight = 0.07774538386783285
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell19.Weight = 0.04470359572400389
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell20.Weight = 0.06025267249757046
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell21.Weight = 0.04956268221574344
        '
        'sum_kmpauschale
        '
        Me.sum_kmpauschale.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Kilometergeld", "")})
        Me.sum_kmpauschale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sum_kmpauschale.ForeColor = System.Drawing.Color.White
        Me.sum_kmpauschale.Name = "sum_kmpauschale"
        Me.sum_kmpauschale.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        XrSummary1.FormatString = "{0:c}"
        XrSummary1.IgnoreNullValues = True
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.sum_kmpauschale.Summary = XrSummary1
        Me.sum_kmpauschale.Text = "sum_kmpauschale"
        Me.sum_kmpauschale.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.sum_kmpauschale.Weight = 0.08843537414965985
        '
        'sum_verpflegung
        '
        Me.sum_verpflegung.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Verpflegung", "")})
        Me.sum_verpflegung.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sum_verpflegung.ForeColor = System.Drawing.Color.White
        Me.sum_verpflegung.Name = "sum_verpflegung"
        Me.sum_verpflegung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        XrSummary2.FormatString = "{0:c}"
        XrSummary2.IgnoreNullValues = True
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.sum_verpflegung.Summary = XrSummary2
        Me.sum_verpflegung.Text = "sum_verpflegung"
        Me.sum_verpflegung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.sum_verpflegung.Weight = 0.08843537414965989
        '
        'sum_übernachtung
        '
        Me.sum_übernachtung.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Übernachtung", "")})
        Me.sum_übernachtung.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sum_übernachtung.ForeColor = System.Drawing.Color.White
        Me.sum_übernachtung.Name = "sum_übernachtung"
        Me.sum_übernachtung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        XrSummary3.FormatString = "{0:c}"
        XrSummary3.IgnoreNullValues = True
        XrSummary3.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.sum_übernachtung.Summary = XrSummary3
        Me.sum_übernachtung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.sum_übernachtung.Weight = 0.10495626822157435
        '
        'sum_belege
        '
        Me.sum_belege.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sum_belege.ForeColor = System.Drawing.Color.White
        Me.sum_belege.Name = "sum_belege"
        Me.sum_belege.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.sum_belege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.sum_belege.Weight = 0.09718172983479106
        '
        'sum_summe
        '
        Me.sum_summe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sum_summe.ForeColor = System.Drawing.Color.White
        Me.sum_summe.Name = "sum_summe"
        Me.sum_summe.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.sum_summe.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.sum_summe.Weight = 0.08066083576287658
        '
        'sum_ZahlOffen
        '
        Me.sum_ZahlOffen.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sum_ZahlOffen.Name = "sum_ZahlOffen"
        Me.sum_ZahlOffen.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.sum_ZahlOffen.StylePriority.UseFont = False
        Me.sum_ZahlOffen.StylePriority.UseTextAlignment = False
        Me.sum_ZahlOffen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.sum_ZahlOffen.Weight = 0.06608357628765792
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell22.Weight = 0.05636540330417881
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell28.Weight = 0.011661807580174918
        '
        'TabEven
        '
        Me.TabEven.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabEven.BorderColor = System.Drawing.SystemColors.ControlText
        Me.TabEven.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.TabEven.BorderWidth = 1
        Me.TabEven.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabEven.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabEven.Name = "TabEven"
        '
        'TabOdd
        '
        Me.TabOdd.BackColor = System.Drawing.Color.Transparent
        Me.TabOdd.BorderColor = System.Drawing.SystemColors.ControlText
        Me.TabOdd.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.TabOdd.BorderWidth = 1
        Me.TabOdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabOdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabOdd.Name = "TabOdd"
        '
        'OleDbDataAdapter1
        '
        Me.OleDbDataAdapter1.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Reisen", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Kürzel", "Kürzel"), New System.Data.Common.DataColumnMapping("Abzüge", "Abzüge"), New System.Data.Common.DataColumnMapping("Art", "Art"), New System.Data.Common.DataColumnMapping("Auszahlungskonto", "Auszahlungskonto"), New System.Data.Common.DataColumnMapping("BeginnDatum", "BeginnDatum"), New System.Data.Common.DataColumnMapping("BeginnUhrzeit", "BeginnUhrzeit"), New System.Data.Common.DataColumnMapping("Belege", "Belege"), New System.Data.Common.DataColumnMapping("BelegeDienstlich", "BelegeDienstlich"), New System.Data.Common.DataColumnMapping("Belegnummer", "Belegnummer"), New System.Data.Common.DataColumnMapping("EndeDatum", "EndeDatum"), New System.Data.Common.DataColumnMapping("EndeUhrzeit", "EndeUhrzeit"), New System.Data.Common.DataColumnMapping("exportiert", "exportiert"), New System.Data.Common.DataColumnMapping("Fahrzeugart", "Fahrzeugart"), New System.Data.Common.DataColumnMapping("Fahrzeugnutzung", "Fahrzeugnutzung"), New System.Data.Common.DataColumnMapping("FibuExport", "FibuExport"), New System.Data.Common.DataColumnMapping("gebucht", "gebucht"), New System.Data.Common.DataColumnMapping("Gegenkonto", "Gegenkonto"), New System.Data.Common.DataColumnMapping("geldwerterVorteil", "geldwerterVorteil"), New System.Data.Common.DataColumnMapping("gesperrt", "gesperrt"), New System.Data.Common.DataColumnMapping("ID", "ID"), New System.Data.Common.DataColumnMapping("KFZKennzeichen", "KFZKennzeichen"), New System.Data.Common.DataColumnMapping("Kilometergeld", "Kilometergeld"), New System.Data.Common.DataColumnMapping("KilometergeldOffiziell", "KilometergeldOffiziell"), New System.Data.Common.DataColumnMapping("kmDienstlich", "kmDienstlich"), New System.Data.Common.DataColumnMapping("kmGesamt", "kmGesamt"), New System.Data.Common.DataColumnMapping("kmPrivat", "kmPrivat"), New System.Data.Common.DataColumnMapping("ReiseID", "ReiseID"), New System.Data.Common.DataColumnMapping("Reisender", "Reisender"), New System.Data.Common.DataColumnMapping("ReisenderArt", "ReisenderArt"), New System.Data.Common.DataColumnMapping("Sachbezüge", "Sachbezüge"), New System.Data.Common.DataColumnMapping("Startort", "Startort"), New System.Data.Common.DataColumnMapping("Steuerschlüssel", "Steuerschlüssel"), New System.Data.Common.DataColumnMapping("Tachoanfang", "Tachoanfang"), New System.Data.Common.DataColumnMapping("Tachoende", "Tachoende"), New System.Data.Common.DataColumnMapping("Tätigkeitsbericht", "Tätigkeitsbericht"), New System.Data.Common.DataColumnMapping("Übernachtung", "Übernachtung"), New System.Data.Common.DataColumnMapping("ÜbernachtungOffiziell", "ÜbernachtungOffiziell"), New System.Data.Common.DataColumnMapping("Verpflegung", "Verpflegung"), New System.Data.Common.DataColumnMapping("VerpflegungDirektbesteuert", "VerpflegungDirektbesteuert"), New System.Data.Common.DataColumnMapping("VerpflegungPauschalbesteuert", "VerpflegungPauschalbesteuert"), New System.Data.Common.DataColumnMapping("Vorschuss", "Vorschuss"), New System.Data.Common.DataColumnMapping("Zielort", "Zielort"), New System.Data.Common.DataColumnMapping("Zweck", "Zweck")})})
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'ReportMonatsübersicht
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageHeader, Me.PageFooter, Me.ReportFooter})
        Me.DataAdapter = Me.OleDbDataAdapter1
        Me.DataMember = "Reisen"
        Me.DataSource = Me.DataSetMonatsübersicht1
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.TabEven, Me.TabOdd})
        Me.Version = "8.2"
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetMonatsübersicht1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportMonatsübersichtAnlagen1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region
    ''' <summary>
    ''' Defaults to False, so the status column stays collapsed unless StatusDruck is set to True.
    ''' </summary>
    Private bStatus As Boolean = False
    ''' <summary>
    ''' Must be set before printing, because the report's BeforePrint reads it to show or hide the
    ''' status column.
    ''' </summary>
    Public WriteOnly Property StatusDruck() As Boolean
        Set(ByVal Value As Boolean)
            bStatus = Value

        End Set
    End Property
    ' Belege dienstlich korrigiert um Abzüge
    Dim _sBelege As Decimal = 0
    ''' <summary>
    ''' Replaces the bound receipts value with receipts minus deductions. For example, 100 and 20
    ''' print as 80. An empty or unreadable value counts as 0 on either side.
    ''' </summary>
    Private Sub belege_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles belege.BeforePrint
        Dim dC, derA As Double
        Try
            ' With Option Strict Off, CDbl parses the bound text with the current culture, and
            ' anything it rejects, including an empty cell, falls to 0.
            dC = CDbl(belege.Text)
        Catch ex As Exception
            dC = 0
        End Try
        ' abzüge is a transparent, non-wrapping cell in the same row, so its bound deduction is
        ' read here without appearing on paper.
        Try
            derA = CDbl(abzüge.Text)
        Catch ex As Exception
            derA = 0
        End Try
        belege.Text = Format((dC - derA), "Currency")
        ' Adds the net value of each printed row, and sum_belege in the report footer reads it
        ' after all rows have printed.
        _sBelege = _sBelege + CDec(dC - derA)
    End Sub
    Private Sub art_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles art.BeforePrint
        ' Maps 1 and 4 to IL, 2 to AL and 3 to B. An index outside 1 to 4 makes Choose return
        ' Nothing, so the cell prints empty. Text that is not numeric throws.
        art.Text = Choose(CDbl(art.Text), "IL", "AL", "B", "IL")
    End Sub

    Private Sub start_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles start.BeforePrint
        ' Text must hold a convertible date. It prints as day.month.year.
        start.Text = Format(CDate(start.Text), "dd.MM.yyyy")
    End Sub

    ''' <summary>
    ''' Uses the same conversion as the start cell: the bound end date prints as day.month.year, and
    ''' text that is not a date throws.
    ''' </summary>
    Private Sub ende_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles ende.BeforePrint
        ende.Text = Format(CDate(ende.Text), "dd.MM.yyyy")
    End Sub


    ''' <summary>
    ''' Rewrites the bound text with the culture's named Currency format, and summe_BeforePrint
    ''' later converts this formatted text back to a number.
    ''' </summary>
    Private Sub kmpauschale_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles kmpauschale.BeforePrint
        kmpauschale.Text = Format(kmpauschale.Text, "Currency")
    End Sub

    ''' <summary>
    ''' Uses the same named Currency format, and summe_BeforePrint reads the result back as the
    ''' lodging amount.
    ''' </summary>
    Private Sub übernachtung_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles übernachtung.BeforePrint
        übernachtung.Text = Format(übernachtung.Text, "Currency")
    End Sub

    ''' <summary>
    ''' Uses the same Currency formatting, and summe_BeforePrint reads the result back as the meal
    ''' allowance.
    ''' </summary>
    Private Sub verpflegung_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles verpflegung.BeforePrint
        verpflegung.Text = Format(verpflegung.Text, "Currency")
    End Sub

    ''' <summary>
    ''' _sSumme collects the row totals for sum_summe, and sSumOffen collects the open amounts for
    ''' sum_ZahlOffen.
    ''' </summary>
    Dim _sSumme As Decimal = 0
    Private sSumOffen As Decimal = 0
    ''' <summary>
    ''' This reads the Text of the belege, übernachtung, verpflegung and kmpauschale cells after
    ''' their own BeforePrint handlers have run. It relies on those cells printing before summe in
    ''' the row. Text that cannot be converted counts as 0.
    ''' </summary>
    Private Sub summe_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles summe.BeforePrint
        ' Here dC holds the mileage allowance, not the receipts as it does in belege_BeforePrint.
        Dim dB, dC, dP, dÜ As Double
        Try
            dB = CDbl(belege.Text)
        Catch ex As Exception
            dB = 0
        End Try
        Try
            dÜ = CDbl(übernachtung.Text)
        Catch ex As Exception
            dÜ = 0
        End Try
        Try
            dP = CDbl(verpflegung.Text)
        Catch ex As Exception
            dP = 0
        End Try
        Try
            dC = CDbl(kmpauschale.Text)
        Catch ex As Exception
            dC = 0
        End Try

        ' The receipts value used here is already reduced by the deductions, so the row total
        ' includes the net receipts.
        summe.Text = Format((dC + dP + dÜ + dB), "Currency") ' für die Formatierung von Zahlen siehe http://www.devexpress.com/Support/Center/p/A1197.aspx
        ' For example, 30 mileage, 24 meals, 60 lodging and 80 net receipts give 194 for the row
        ' and add 194 to _sSumme.
        _sSumme = _sSumme + CDec(dC + dP + dÜ + dB)

        Try
            ' The ReiseID cell is printed in the row background colour, so it stays invisible and
            ' only carries the key for these lookups. If its text is empty or not numeric, the
            ' filter fails and the catch below prints 0 as the open amount.
            dBez = Hilfsfunktionen.toDec(DBDaten.DSReisen_Auszahlung.Tables(0).Compute("Sum(BetragBrutto)", "ReiseID=" & ReiseID.Text))
            ' These two lookups use Tables(0) of DBDaten.DSReisen_Auszahlung and
            ' DBDaten.DSReisen_Vorschüsse, which must already hold BetragBrutto and ReiseID
            ' columns when the report prints.
            dVors = Hilfsfunktionen.toDec(DBDaten.DSReisen_Vorschüsse.Tables(0).Compute("Sum(BetragBrutto)", "ReiseID=" & ReiseID.Text))
            ' Benefits in kind and business receipts come from this report's own data set, summed
            ' over all of its rows with the same ReiseID.
            dSachb = Hilfsfunktionen.toDec(DataSetMonatsübersicht1.Tables(0).Compute("Sum(Sachbezüge)", "ReiseID=" & ReiseID.Text))
            dDientl = Hilfsfunktionen.toDec(DataSetMonatsübersicht1.Tables(0).Compute("Sum(BelegeDienstlich)", "ReiseID=" & ReiseID.Text))
            ' Open amount = row total minus payouts, advances, benefits in kind and business
            ' receipts of the same trip. For example, 200 - 50 - 100 - 10 - 0 gives 40.
            dZO = Hilfsfunktionen.toDec(summe.Text) - dBez - dVors - dSachb - dDientl
            ' dZO starts from summe.Text, so the open amount builds on the total this handler
            ' formatted a few lines above.
            ZahlOffen.Text = Format(dZO, "Currency")
            ' Only rows whose lookups succeed add to the footer total of open amounts. A failed
            ' row shows 0 and adds nothing.
            sSumOffen += dZO
        Catch ex As Exception
            ' A failing lookup leaves dBez, dVors, dSachb, dDientl and dZO at the values of an
            ' earlier row, but none of them is printed or added for this row.
            ZahlOffen.Text = Format(0, "Currency")
        End Try

    End Sub

    Private Sub sum_belege_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles sum_belege.BeforePrint
        ' The report footer prints after the last detail row, so _sBelege then holds the net
        ' receipts of every printed row.
        sum_belege.Text = Format(IIf(Not IsDBNull(_sBelege), _sBelege, 0), "Currency")
    End Sub

    Private Sub sum_summe_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles sum_summe.BeforePrint
        ' Follows the same pattern for the row totals gathered in summe_BeforePrint.
        sum_summe.Text = Format(IIf(Not IsDBNull(_sSumme), _sSumme, 0), "Currency")
    End Sub

    ''' <summary>
    ''' Runs once before the report prints and sums benefits in kind and taxable benefits over all
    ''' loaded rows for the footer. Rows with a null or unreadable value count as 0.
    ''' </summary>
    Private Sub ReportMonatsübersicht_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint
        ' Visibility follows StatusDruck each time the report prints.
        Status.Visible = bStatus
        lbStatus.Visible = bStatus

        ' Hiding alone keeps the column space, so width 0 is set as well to collapse the status
        ' column in both the header and the rows.
        If bStatus = False Then
            Status.Width = 0
            lbStatus.Width = 0
        End If

        ' Summieren für den Gesamtdruck
        Dim dr As DataRow
        ' The loop covers every row of Tables(0), whether or not that row prints, and it runs
        ' before any footer label reads the totals.
        For Each dr In Me.DataSetMonatsübersicht1.Tables(0).Rows
            Try
                ' A DBNull value makes CDec throw, so the catch adds 0 and the loop goes on with
                ' the next field.
                _sSachbezüge += CDec(dr("Sachbezüge"))
            Catch ex As Exception
                _sSachbezüge += 0
            End Try
            Try
                _sGwf += CDec(dr("geldwerterVorteil"))
            Catch ex As Exception
                _sGwf += 0
            End Try

        Next
    End Sub

    ''' <summary>
    ''' Prints the benefits-in-kind total summed in the report's BeforePrint.
    ''' </summary>
    Private Sub _verrsachebzüge_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _verrsachebzüge.BeforePrint
        Me._verrsachebzüge.Text = Format(IIf(Not IsDBNull(_sSachbezüge), _sSachbezüge, 0), "Currency")
    End Sub

    ''' <summary>
    ''' Prints the taxable-benefit total from the same loop.
    ''' </summary>
    Private Sub _gwvorteil_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _gwvorteil.BeforePrint
        Me._gwvorteil.Text = Format(IIf(Not IsDBNull(_sGwf), _sGwf, 0), "Currency")
    End Sub

    Private Sub gedruckt_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles gedruckt.BeforePrint
        ' Now is read each time the page footer prints and is shown in the current culture's
        ' default date and time format.
        gedruckt.Text = "gedruckt am " & System.DateTime.Now.ToString
    End Sub

    Private Sub Subreport1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Subreport1.BeforePrint

        ' The receipts sub-report prints only when _PrintEA is set. It is then reloaded with the
        ' query in ModuleMain.RepMonatSQL before printing.
        If _PrintEA = False Then
            ' Nothing in this class sets Visible back to True, so once hidden the sub-report stays
            ' hidden for this instance.
            Subreport1.Visible = False
        Else
            Dim ReportAnlagen As ReportMonatsübersichtAnlagen
            ' ReportSource is the ReportMonatsübersichtAnlagen1 instance set in
            ' InitializeComponent, and Option Strict Off lets this assignment convert it without
            ' an explicit cast.
            ReportAnlagen = Me.Subreport1.ReportSource
            ReportAnlagen.FillAdapter(ModuleMain.RepMonatSQL.ToString) ' mit SQL Refreschen

        End If

    End Sub

    Private Sub XrPageBreak1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles XrPageBreak1.BeforePrint
        ' Hidden together with the sub-report, so no empty page follows the totals when no
        ' receipts are appended.
        If _PrintEA = False Then
            ' Stays hidden for the rest of this instance, the same as the sub-report.
            Me.XrPageBreak1.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Counts page header printings over the whole life of this report instance.
    ''' </summary>
    Private ix As Integer = 0
    ''' <summary>
    ''' Counts page header printings. From the third one on, the header is cancelled, so only the
    ''' first two printings show it.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PageHeader.BeforePrint
        ix = ix + 1
        If ix > 2 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' dZO and the four lookup results are class fields that each summe_BeforePrint call overwrites
    ''' for its row.
    ''' </summary>
    Private dZO As Decimal = 0
    Private dBez, dVors, dSachb, dDientl As Decimal
    ''' <summary>
    ''' These are the totals for the two benefit labels, built in a single pass in the report's
    ''' BeforePrint.
    ''' </summary>
    Private _sSachbezüge As Decimal = 0
    Private _sGwf As Decimal = 0
    ''' <summary>
    ''' Runs for every row and rewrites the footer cell each time. Because ZahlOffen follows summe
    ''' in the row, sSumOffen already holds the current row, and the footer shows the total after
    ''' the last row.
    ''' </summary>
    Private Sub ZahlOffen_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles ZahlOffen.BeforePrint
        ' Spalte ZahlOffen
        sum_ZahlOffen.Text = Format(IIf(Not IsDBNull(sSumOffen), sSumOffen, 0), "Currency")
    End Sub
    Private Sub Status_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Status.BeforePrint
        Dim i As Integer = 0
        ' The bound value is the gesperrt flag. True prints as "fertig", False as "Entwurf". Text
        ' that cannot be converted to Boolean throws.
        If CBool(Status.Text) Then
            Status.Text = "fertig"
        Else
            Status.Text = "Entwurf"
        End If
    End Sub
End Class
