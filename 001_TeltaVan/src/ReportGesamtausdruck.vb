''' <summary>
''' Combines the settlement, itemised-cost, wage-tax and activity subreports in one nested detail
''' report, so the header, footer and "Seite {0} von {1}" numbering run across all four.
''' </summary>
Public Class ReportGesamtausdruck

    Inherits DevExpress.XtraReports.UI.XtraReport

#Region " Component Designer generated code "

    ''' <summary>
    ''' Builds the whole band tree through InitializeComponent, including one instance of each of
    ''' the four embedded report classes, each constructed with the components container; every
    ''' field is Nothing until that call returns, so any extra setup must come after it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'XtraReport overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed parts are released only on an explicit dispose; the container disposed here is
        ' the one the four embedded report instances were constructed with.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class always runs, whether or not disposing is true, and after the container,
        ' so the bands are torn down either way.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel
        Me.lab_firma = New DevExpress.XtraReports.UI.XRLabel
        Me.Logo = New DevExpress.XtraReports.UI.XRPictureBox
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.lbVersion = New DevExpress.XtraReports.UI.XRLabel
        Me.LogoFuß = New DevExpress.XtraReports.UI.XRPictureBox
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.gedruckt = New DevExpress.XtraReports.UI.XRLabel
        Me.DetailReport = New DevExpress.XtraReports.UI.DetailReportBand
        Me.Detail1 = New DevExpress.XtraReports.UI.DetailBand
        Me.DetailReport1 = New DevExpress.XtraReports.UI.DetailReportBand
        Me.Detail2 = New DevExpress.XtraReports.UI.DetailBand
        Me.DetailReport2 = New DevExpress.XtraReports.UI.DetailReportBand
        Me.Detail3 = New DevExpress.XtraReports.UI.DetailBand
        Me.DetailReport3 = New DevExpress.XtraReports.UI.DetailReportBand
        Me.Detail4 = New DevExpress.XtraReports.UI.DetailBand
        Me.AbrechnungSubreport = New DevExpress.XtraReports.UI.Subreport
        Me.ReportAbrechnung1 = New TeltaVan.ReportAbrechnung(Me.components)
        Me.EinzelaufstellungSubreport = New DevExpress.XtraReports.UI.Subreport
        Me.ReportEinzelaufstellung1 = New TeltaVan.ReportEinzelaufstellung(Me.components)
        Me.LohnsteuerberichtSubreport = New DevExpress.XtraReports.UI.Subreport
        Me.ReportLohnsteuerbericht1 = New TeltaVan.ReportLohnsteuerbericht(Me.components)
        Me.TätigkeitsberichtSubreport = New DevExpress.XtraReports.UI.Subreport
        Me.ReportTätigkeitsbericht1 = New TeltaVan.ReportTätigkeitsbericht(Me.components)
        Me.XrPageBreak1 = New DevExpress.XtraReports.UI.XRPageBreak
        CType(Me.ReportAbrechnung1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportEinzelaufstellung1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportLohnsteuerbericht1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportTätigkeitsbericht1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Height = 1
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel1})
        Me.PageHeader.Height = 75
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.PageHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPanel1
        '
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lab_firma, Me.Logo, Me.XrLabel1})
        Me.XrPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.XrPanel1.Size = New System.Drawing.Size(685, 75)
        '
        'lab_firma
        '
        Me.lab_firma.Location = New System.Drawing.Point(17, 42)
        Me.lab_firma.Name = "lab_firma"
        Me.lab_firma.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100)
        Me.lab_firma.Size = New System.Drawing.Size(325, 25)
        Me.lab_firma.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Logo
        '
        Me.Logo.Location = New System.Drawing.Point(350, 8)
        Me.Logo.Name = "Logo"
        Me.Logo.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.Logo.Size = New System.Drawing.Size(330, 65)
        Me.Logo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.AutoSize
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 18.0!)
        Me.XrLabel1.Location = New System.Drawing.Point(8, 8)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100)
        Me.XrLabel1.Size = New System.Drawing.Size(283, 30)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = "Reisekostenabrechnung"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1, Me.lbVersion, Me.LogoFuß, Me.XrLine1, Me.gedruckt})
        Me.PageFooter.Height = 35
        Me.PageFooter.Name = "PageFooter"
        Me.PageFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.PageFooter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Format = "Seite {0} von {1}"
        Me.XrPageInfo1.Location = New System.Drawing.Point(567, 6)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100)
        Me.XrPageInfo1.Size = New System.Drawing.Size(116, 18)
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'lbVersion
        '
        Me.lbVersion.Location = New System.Drawing.Point(0, 6)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100)
        Me.lbVersion.Size = New System.Drawing.Size(259, 12)
        Me.lbVersion.Text = "lbVersion"
        Me.lbVersion.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'LogoFuß
        '
        Me.LogoFuß.Location = New System.Drawing.Point(295, 12)
        Me.LogoFuß.Name = "LogoFuß"
        Me.LogoFuß.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.LogoFuß.Size = New System.Drawing.Size(93, 14)
        Me.LogoFuß.Sizing = DevExpress.XtraPrinting.ImageSizeMode.AutoSize
        '
        'XrLine1
        '
        Me.XrLine1.Location = New System.Drawing.Point(0, 0)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.XrLine1.Size = New System.Drawing.Size(686, 4)
        '
        'gedruckt
        '
        Me.gedruckt.Location = New System.Drawing.Point(0, 19)
        Me.gedruckt.Name = "gedruckt"
        Me.gedruckt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100)
        Me.gedruckt.Size = New System.Drawing.Size(259, 12)
        Me.gedruckt.Text = "Version"
        Me.gedruckt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'DetailReport
        '
        Me.DetailReport.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail1, Me.DetailReport1, Me.DetailReport2, Me.DetailReport3})
        Me.DetailReport.Name = "DetailReport"
        Me.DetailReport.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.DetailReport.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.AbrechnungSubreport})
        Me.Detail1.Height = 35
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.Detail1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'DetailReport1
        '
        Me.DetailReport1.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail2})
        Me.DetailReport1.Name = "DetailReport1"
        Me.DetailReport1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.DetailReport1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Detail2
        '
        Me.Detail2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.EinzelaufstellungSubreport})
        Me.Detail2.Height = 34
        Me.Detail2.Name = "Detail2"
        Me.Detail2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.Detail2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'DetailReport2
        '
        Me.DetailReport2.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail3})
        Me.DetailReport2.Level = 1
        Me.DetailReport2.Name = "DetailReport2"
        Me.DetailReport2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.DetailReport2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Detail3
        '
        Me.Detail3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageBreak1, Me.LohnsteuerberichtSubreport})
        Me.Detail3.Height = 35
        Me.Detail3.Name = "Detail3"
        Me.Detail3.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.Detail3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'DetailReport3
        '
        Me.DetailReport3.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail4})
        Me.DetailReport3.Level = 2
        Me.DetailReport3.Name = "DetailReport3"
        Me.DetailReport3.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.DetailReport3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'Detail4
        '
        Me.Detail4.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.TätigkeitsberichtSubreport})
        Me.Detail4.Height = 35
        Me.Detail4.Name = "Detail4"
        Me.Detail4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100)
        Me.Detail4.StylePriority.UseFont = False
        Me.Detail4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'AbrechnungSubreport
        '
        Me.AbrechnungSubreport.Location = New System.Drawing.Point(0, 0)
        Me.AbrechnungSubreport.Name = "AbrechnungSubreport"
        Me.AbrechnungSubreport.ReportSource = Me.ReportAbrechnung1
        '
        'EinzelaufstellungSubreport
        '
        Me.EinzelaufstellungSubreport.Location = New System.Drawing.Point(0, 0)
        Me.EinzelaufstellungSubreport.Name = "EinzelaufstellungSubreport"
        Me.EinzelaufstellungSubreport.ReportSource = Me.ReportEinzelaufstellung1
        '
        'LohnsteuerberichtSubreport
        '
        Me.LohnsteuerberichtSubreport.Location = New System.Drawing.Point(0, 0)
        Me.LohnsteuerberichtSubreport.Name = "LohnsteuerberichtSubreport"
        Me.LohnsteuerberichtSubreport.ReportSource = Me.ReportLohnsteuerbericht1
        '
        'TätigkeitsberichtSubreport
        '
        Me.TätigkeitsberichtSubreport.Location = New System.Drawing.Point(0, 0)
        Me.TätigkeitsberichtSubreport.Name = "TätigkeitsberichtSubreport"
        Me.TätigkeitsberichtSubreport.ReportSource = Me.ReportTätigkeitsbericht1
        '
        'XrPageBreak1
        '
        Me.XrPageBreak1.Location = New System.Drawing.Point(0, 0)
        Me.XrPageBreak1.Name = "XrPageBreak1"
        '
        'ReportGesamtausdruck
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageHeader, Me.PageFooter, Me.DetailReport})
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Version = "8.2"
        CType(Me.ReportAbrechnung1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportEinzelaufstellung1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportLohnsteuerbericht1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportTätigkeitsbericht1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' Detail is one unit high and holds no controls; the printed content comes from the nested
    ''' bands of DetailReport, which is added to the report after it.
    ''' </summary>
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPanel1 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents lab_firma As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Logo As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' In the format, {0} is the current page and {1} the total page count, both counted over the
    ''' combined output.
    ''' </summary>
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lbVersion As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoFuß As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents gedruckt As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The subreport controls for Abrechnung, Einzelaufstellung and Lohnsteuerbericht are Public,
    ''' while the Tätigkeitsbericht one is Friend, so only the first three can be reached from
    ''' outside the assembly.
    ''' </summary>
    Public WithEvents AbrechnungSubreport As DevExpress.XtraReports.UI.Subreport
    Private WithEvents ReportAbrechnung1 As ReportAbrechnung
    Public WithEvents EinzelaufstellungSubreport As DevExpress.XtraReports.UI.Subreport
    Private WithEvents ReportEinzelaufstellung1 As ReportEinzelaufstellung
    Public WithEvents LohnsteuerberichtSubreport As DevExpress.XtraReports.UI.Subreport
    Private WithEvents ReportLohnsteuerbericht1 As ReportLohnsteuerbericht
    Friend WithEvents TätigkeitsberichtSubreport As DevExpress.XtraReports.UI.Subreport
    Private WithEvents ReportTätigkeitsbericht1 As ReportTätigkeitsbericht
    ''' <summary>
    ''' DetailReport lists Detail1 first and then the three nested detail reports, so the settlement
    ''' subreport prints ahead of the other three.
    ''' </summary>
    Friend WithEvents DetailReport As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail1 As DevExpress.XtraReports.UI.DetailBand
    ''' <summary>
    ''' Level fixes the print order of the nested detail reports: Einzelaufstellung (0), then
    ''' Lohnsteuerbericht (1), then Tätigkeitsbericht (2). Changing a Level reorders the sections.
    ''' </summary>
    Friend WithEvents DetailReport1 As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail2 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents DetailReport2 As DevExpress.XtraReports.UI.DetailReportBand
    ''' <summary>
    ''' Holds the page break next to the Lohnsteuerbericht subreport, so the wage-tax report always
    ''' starts on a new page.
    ''' </summary>
    Friend WithEvents Detail3 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents DetailReport3 As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail4 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrPageBreak1 As DevExpress.XtraReports.UI.XRPageBreak
#End Region

    ''' <summary>
    ''' Runs each time the footer label prints, so each page shows the time it was rendered,
    ''' formatted by the current culture, replacing the designer text "Version".
    ''' </summary>
    Private Sub gedruckt_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles gedruckt.BeforePrint


        ' Now is read on every call, so pages rendered across a minute boundary can show different
        ' times.
        gedruckt.Text = "gedruckt am " & DateTime.Now.ToString()

    End Sub
End Class
