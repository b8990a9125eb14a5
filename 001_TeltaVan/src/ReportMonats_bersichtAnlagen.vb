Imports DevExpress.XtraReports.UI

Public Class ReportMonatsübersichtAnlagen
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Chains to the parameterless constructor so designer setup and the connection string run
    ''' first, then registers the report with the container so it is disposed along with it.
    ''' </summary>
    Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    Sub New()
        MyBase.New()
        InitializeComponent()
        ' Set after InitializeComponent, because that is where the connection object is created.
        OleDbConnection1.ConnectionString = ConnReisen
    End Sub
    ''' <summary>
    ''' Designer components are released only on an explicit dispose; that container also owns the
    ''' nested detail report created in InitializeComponent.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' Holds the row table at the top and the subreport below it at y 22, so each trip row is
    ''' followed by its detail listing.
    ''' </summary>
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Private WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    ''' <summary>
    ''' Its text colour matches the row background, so it stays invisible. It supplies the key for
    ''' the detail sub-report query.
    ''' </summary>
    Friend WithEvents ReiseID As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell26 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' Both styles set the same pale yellow background and font, so alternating rows look alike;
    ''' ReiseID's text uses that same colour.
    ''' </summary>
    Friend WithEvents TabEven As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents TabOdd As DevExpress.XtraReports.UI.XRControlStyle
    ''' <summary>
    ''' The select command gets no text at design time; FillAdapter supplies it, and the report uses
    ''' this adapter as its DataAdapter.
    ''' </summary>
    Friend WithEvents OleDbDataAdapter1 As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbSelectCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Serves as DataSource with DataMember Reisen, so every bound cell reads Reisen columns from
    ''' the row being printed.
    ''' </summary>
    Friend WithEvents DataSetMonatsübersicht11 As DataSetMonatsübersicht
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
    ''' <summary>
    ''' Bound to Reisen.Abzüge but drawn in a transparent colour, so it only supplies the deduction
    ''' for belege.
    ''' </summary>
    Friend WithEvents abzüge As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Subreport1 As DevExpress.XtraReports.UI.Subreport
    ''' <summary>
    ''' Created with this report's components container, and the same instance is reused as
    ''' ReportSource for every detail row.
    ''' </summary>
    Private WithEvents ReportEinzelaufstellungAnlagen1 As TeltaVan.ReportEinzelaufstellungAnlagen
    ''' <summary>
    ''' These running totals live as long as this report instance and are never reset here.
    ''' </summary>
    Private _sBelege, _sSumme, _sSachbezüge, _sGwf As Decimal

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportMonatsübersichtAnlagen))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.Subreport1 = New DevExpress.XtraReports.UI.Subreport
        Me.ReportEinzelaufstellungAnlagen1 = New TeltaVan.ReportEinzelaufstellungAnlagen(Me.components)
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
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell
        Me.abzüge = New DevExpress.XtraReports.UI.XRTableCell
        Me.DataSetMonatsübersicht11 = New TeltaVan.DataSetMonatsübersicht
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.TabEven = New DevExpress.XtraReports.UI.XRControlStyle
        Me.TabOdd = New DevExpress.XtraReports.UI.XRControlStyle
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        CType(Me.ReportEinzelaufstellungAnlagen1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetMonatsübersicht11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.BorderWidth = 0
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Subreport1, Me.XrTable2})
        Me.Detail.Height = 55
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Subreport1
        '
        Me.Subreport1.Location = New System.Drawing.Point(343, 22)
        Me.Subreport1.Name = "Subreport1"
        Me.Subreport1.ReportSource = Me.ReportEinzelaufstellungAnlagen1
        '
        'ReportEinzelaufstellungAnlagen1
        '
        Me.ReportEinzelaufstellungAnlagen1.DataMember = "Einzelaufstellung"
        Me.ReportEinzelaufstellungAnlagen1.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
        Me.ReportEinzelaufstellungAnlagen1.Name = "ReportEinzelaufstellungAnlagen1"
        Me.ReportEinzelaufstellungAnlagen1.PageColor = System.Drawing.Color.White
        Me.ReportEinzelaufstellungAnlagen1.PageHeight = 1169
        Me.ReportEinzelaufstellungAnlagen1.PageWidth = 827
        Me.ReportEinzelaufstellungAnlagen1.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ReportEinzelaufstellungAnlagen1.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.ReportEinzelaufstellungAnlagen1.Version = "9.2"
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
        Me.XrTable2.Size = New System.Drawing.Size(1029, 19)
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.ReiseID, Me.person, Me.art, Me.start, Me.ende, Me.zielort, Me.km, Me.kmpauschale, Me.verpflegung, Me.übernachtung, Me.belege, Me.summe, Me.XrTableCell26, Me.abzüge})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 96.0!)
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
        Me.zielort.Weight = 0.10495626822157433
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
        Me.kmpauschale.Weight = 0.08940719144800777
        '
        'verpflegung
        '
        Me.verpflegung.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Reisen.Verpflegung", "")})
        Me.verpflegung.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.verpflegung.Name = "verpflegung"
        Me.verpflegung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.verpflegung.Text = "Verpflegungsp."
        Me.verpflegung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.verpflegung.Weight = 0.08843537414965986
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
        'XrTableCell26
        '
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell26.Weight = 0.12244897959183673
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
        'DataSetMonatsübersicht11
        '
        Me.DataSetMonatsübersicht11.DataSetName = "DataSetMonatsübersicht1"
        Me.DataSetMonatsübersicht11.Locale = New System.Globalization.CultureInfo("de-DE")
        Me.DataSetMonatsübersicht11.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel5})
        Me.PageHeader.Height = 24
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
        Me.XrLabel5.Location = New System.Drawing.Point(0, 0)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.Size = New System.Drawing.Size(1029, 20)
        Me.XrLabel5.Text = " 3. Anlage zu den Reisekosten des Zeitraums  (in EUR)"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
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
        Me.TabOdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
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
        'ReportMonatsübersichtAnlagen
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageHeader})
        Me.DataAdapter = Me.OleDbDataAdapter1
        Me.DataMember = "Reisen"
        Me.DataSource = Me.DataSetMonatsübersicht11
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.TabEven, Me.TabOdd})
        Me.Version = "9.2"
        CType(Me.ReportEinzelaufstellungAnlagen1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetMonatsübersicht11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Must run before printing, since the select command has no text until it is set here.
    ''' </summary>
    Sub FillAdapter(ByVal _strSQL As String)
        OleDbSelectCommand1.CommandText = _strSQL
        ' Clearing first stops rows from an earlier fill from mixing into this one. Result columns
        ' land in the Reisen table through the adapter's Table mapping.
        DataSetMonatsübersicht11.Clear()
        ' Fill opens the connection itself when it is closed and closes it again afterwards.
        OleDbDataAdapter1.Fill(DataSetMonatsübersicht11)
    End Sub

    ''' <summary>
    ''' Shows receipts net of the hidden abzüge cell, e.g. 120 - 20 = 120,00 - 20,00 → 100,00. A
    ''' cell that cannot be read counts as 0.
    ''' </summary>
    Private Sub belege_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles belege.BeforePrint
        Dim _zahl, _zahl1 As Double
        Try
            ' Empty or non-numeric text makes CDbl throw, so the receipts then count as 0.
            _zahl = CDbl(belege.Text)
        Catch ex As Exception
            _zahl = 0
        End Try
        Try
            _zahl1 = CDbl(abzüge.Text)
        Catch ex As Exception
            _zahl1 = 0
        End Try
        ' The result is currency text in the current culture, which summe_BeforePrint parses back
        ' with CDbl.
        belege.Text = Format(_zahl - _zahl1, "Currency")
        ' Adds the gross receipts (_zahl) to the running total, not the net amount shown in the
        ' cell.
        _sBelege = _sBelege + CDec(_zahl)
    End Sub
    Private Sub art_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles art.BeforePrint
        ' Maps code 1 → IL, 2 → AL, 3 → B and 4 → IL. Choose gives Nothing for any other index,
        ' which leaves the cell empty.
        art.Text = Choose(art.Text, "IL", "AL", "B", "IL")
    End Sub

    Private Sub start_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles start.BeforePrint
        ' Parses the bound text as a date and rewrites it as a two-digit day and month with a
        ' four-digit year, dropping any time of day.
        start.Text = Format(CDate(start.Text), "dd.MM.yyyy")
    End Sub

    Private Sub ende_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles ende.BeforePrint
        ende.Text = Format(CDate(ende.Text), "dd.MM.yyyy")
    End Sub

    Private Sub kmpauschale_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles kmpauschale.BeforePrint
        ' Turns the bound value into currency text; summe_BeforePrint parses this text back, so
        ' the row total depends on what this handler leaves in the cell.
        kmpauschale.Text = Format(kmpauschale.Text, "Currency")
    End Sub

    Private Sub übernachtung_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles übernachtung.BeforePrint
        übernachtung.Text = Format(übernachtung.Text, "Currency")
    End Sub

    ''' <summary>
    ''' Uses the same currency formatting as kmpauschale and übernachtung, and feeds the same row
    ''' total.
    ''' </summary>
    Private Sub verpflegung_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles verpflegung.BeforePrint
        verpflegung.Text = Format(verpflegung.Text, "Currency")
    End Sub
    ''' <summary>
    ''' Reads belege.Text after belege_BeforePrint has replaced it with the net amount, so the row
    ''' total counts receipts minus deductions. This relies on belege being earlier in the row than
    ''' summe. Any field that cannot be read counts as 0.
    ''' </summary>
    Private Sub summe_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles summe.BeforePrint
        ' Sums the four cells as printed. For example, kmpauschale 30, verpflegung 24,
        ' übernachtung 0 and net belege 100 give 30 + 24 + 0 + 100 = 154, shown as currency.
        Dim _belege, _übernachtung, _verpflegung, _kmpauschale As Double
        Try
            _belege = CDbl(belege.Text)
        Catch ex As Exception
            _belege = 0
        End Try
        Try
            _übernachtung = CDbl(übernachtung.Text)
        Catch ex As Exception
            _übernachtung = 0
        End Try
        Try
            _verpflegung = CDbl(verpflegung.Text)
        Catch ex As Exception
            _verpflegung = 0
        End Try
        Try
            _kmpauschale = CDbl(kmpauschale.Text)
        Catch ex As Exception
            _kmpauschale = 0
        End Try
        summe.Text = Format(_kmpauschale + _verpflegung + _übernachtung + _belege, "Currency")
        ' The running total receives the same row sum shown in the cell, so it includes net
        ' receipts, whereas _sBelege takes gross ones.
        _sSumme = _sSumme + CDec(_kmpauschale + _verpflegung + _übernachtung + _belege)
    End Sub

    ''' <summary>
    ''' Adds Sachbezüge and geldwerterVorteil over every loaded row before any detail prints. A
    ''' DBNull or non-numeric value makes CDec throw, and that row is then skipped.
    ''' </summary>
    Private Sub ReportMonatsübersicht_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint

        ' Runs once per report print before the detail band, walking the first table of the
        ' dataset, which FillAdapter loads.
        For Each mydatarow As DataRow In Me.DataSetMonatsübersicht11.Tables(0).Rows
            Try
                _sSachbezüge = _sSachbezüge + CDec(mydatarow.Item("Sachbezüge"))
            Catch ex As Exception
                _sSachbezüge = _sSachbezüge + 0
            End Try
            Try
                _sGwf = _sGwf + CDec(mydatarow.Item("geldwerterVorteil"))
            Catch ex As Exception
                _sGwf = _sGwf + 0
            End Try

        Next mydatarow
    End Sub

    ''' <summary>
    ''' Fires for each detail row while ReiseID still holds that row's key, so each subreport shows
    ''' only its own trip.
    ''' </summary>
    Private Sub Subreport1_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Subreport1.BeforePrint
        Try
            Dim _dataset As New DataSet
            ' Converting to Integer keeps only a number in the query text. Text that is not
            ' numeric throws and is reported through Alert.
            _dataset = CreateDS(ConnReisen, "SELECT * FROM Reisen WHERE ReiseID = " & CType(Me.ReiseID.Text, Integer))
            Dim mysubreport As ReportEinzelaufstellungAnlagen
            ' The cast succeeds because InitializeComponent set ReportSource to
            ' ReportEinzelaufstellungAnlagen1; PassParameters then hands it the freshly loaded
            ' dataset.
            mysubreport = CType(Me.Subreport1.ReportSource, ReportEinzelaufstellungAnlagen)
            mysubreport.PassParameters(_dataset)
        Catch ex As Exception
            ' Any failure, including a non-numeric ReiseID or a failed query, is shown through
            ' Alert with this report's name, and printing of the row carries on.
            Alert(ex.ToString, "Formular: " & CType(Me.Name.ToString, String))
        End Try
    End Sub
End Class
