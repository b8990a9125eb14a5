<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportGesamtausdruck_alt
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.TätigkeitsberichtSubreport = New DevExpress.XtraReports.UI.Subreport
        Me.ReportTätigkeitsbericht1 = New ReportTätigkeitsbericht(Me.components)
        Me.LohnsteuerberichtSubreport = New DevExpress.XtraReports.UI.Subreport
        Me.ReportLohnsteuerbericht1 = New ReportLohnsteuerbericht(Me.components)
        Me.EinzelaufstellungSubreport = New DevExpress.XtraReports.UI.Subreport
        Me.ReportEinzelaufstellung1 = New ReportEinzelaufstellung(Me.components)
        Me.AbrechnungSubreport = New DevExpress.XtraReports.UI.Subreport
        Me.ReportAbrechnung1 = New ReportAbrechnung(Me.components)
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel
        Me.lab_firma = New DevExpress.XtraReports.UI.XRLabel
        Me.Logo = New DevExpress.XtraReports.UI.XRPictureBox
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.gedruckt = New DevExpress.XtraReports.UI.XRLabel
        Me.LogoFuß = New DevExpress.XtraReports.UI.XRPictureBox
        Me.Version = New DevExpress.XtraReports.UI.XRLabel
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.XrControlStyle1 = New DevExpress.XtraReports.UI.XRControlStyle
        CType(Me.ReportTätigkeitsbericht1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportLohnsteuerbericht1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportEinzelaufstellung1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportAbrechnung1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.TätigkeitsberichtSubreport, Me.LohnsteuerberichtSubreport, Me.EinzelaufstellungSubreport, Me.AbrechnungSubreport})
        Me.Detail.Height = 130
        Me.Detail.Name = "Detail"
        '
        'TätigkeitsberichtSubreport
        '
        Me.TätigkeitsberichtSubreport.Location = New System.Drawing.Point(0, 97)
        Me.TätigkeitsberichtSubreport.Name = "TätigkeitsberichtSubreport"
        Me.TätigkeitsberichtSubreport.ReportSource = Me.ReportTätigkeitsbericht1
        '
        'LohnsteuerberichtSubreport
        '
        Me.LohnsteuerberichtSubreport.Location = New System.Drawing.Point(0, 65)
        Me.LohnsteuerberichtSubreport.Name = "LohnsteuerberichtSubreport"
        Me.LohnsteuerberichtSubreport.ReportSource = Me.ReportLohnsteuerbericht1
        '
        'EinzelaufstellungSubreport
        '
        Me.EinzelaufstellungSubreport.Location = New System.Drawing.Point(0, 33)
        Me.EinzelaufstellungSubreport.Name = "EinzelaufstellungSubreport"
        Me.EinzelaufstellungSubreport.ReportSource = Me.ReportEinzelaufstellung1
        '
        'AbrechnungSubreport
        '
        Me.AbrechnungSubreport.Location = New System.Drawing.Point(0, 0)
        Me.AbrechnungSubreport.Name = "AbrechnungSubreport"
        Me.AbrechnungSubreport.ReportSource = Me.ReportAbrechnung1
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel1})
        Me.PageHeader.Height = 75
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.ParentStyleUsing.UseBackColor = False
        Me.PageHeader.ParentStyleUsing.UseBorders = False
        '
        'XrPanel1
        '
        Me.XrPanel1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lab_firma, Me.Logo, Me.XrLabel1})
        Me.XrPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.ParentStyleUsing.UseBorders = False
        Me.XrPanel1.ParentStyleUsing.UseBorderWidth = False
        Me.XrPanel1.Size = New System.Drawing.Size(686, 75)
        '
        'lab_firma
        '
        Me.lab_firma.BorderWidth = 0
        Me.lab_firma.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_firma.Location = New System.Drawing.Point(12, 42)
        Me.lab_firma.Name = "lab_firma"
        Me.lab_firma.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lab_firma.ParentStyleUsing.UseBorderWidth = False
        Me.lab_firma.ParentStyleUsing.UseFont = False
        Me.lab_firma.Size = New System.Drawing.Size(334, 25)
        '
        'Logo
        '
        Me.Logo.BorderWidth = 0
        Me.Logo.Location = New System.Drawing.Point(351, 5)
        Me.Logo.Name = "Logo"
        Me.Logo.ParentStyleUsing.UseBorderWidth = False
        Me.Logo.Size = New System.Drawing.Size(330, 65)
        Me.Logo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrLabel1
        '
        Me.XrLabel1.BorderWidth = 0
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.Location = New System.Drawing.Point(10, 10)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.ParentStyleUsing.UseBorderWidth = False
        Me.XrLabel1.ParentStyleUsing.UseFont = False
        Me.XrLabel1.Size = New System.Drawing.Size(283, 30)
        Me.XrLabel1.Text = "Reisekostenabrechnung"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine1, Me.gedruckt, Me.LogoFuß, Me.Version, Me.XrPageInfo1})
        Me.PageFooter.Height = 38
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLine1
        '
        Me.XrLine1.BorderColor = System.Drawing.Color.Transparent
        Me.XrLine1.ForeColor = System.Drawing.Color.Silver
        Me.XrLine1.Location = New System.Drawing.Point(0, 0)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.ParentStyleUsing.UseBorderColor = False
        Me.XrLine1.ParentStyleUsing.UseForeColor = False
        Me.XrLine1.Size = New System.Drawing.Size(686, 4)
        '
        'gedruckt
        '
        Me.gedruckt.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gedruckt.ForeColor = System.Drawing.Color.DimGray
        Me.gedruckt.Location = New System.Drawing.Point(0, 19)
        Me.gedruckt.Name = "gedruckt"
        Me.gedruckt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.gedruckt.ParentStyleUsing.UseFont = False
        Me.gedruckt.ParentStyleUsing.UseForeColor = False
        Me.gedruckt.Size = New System.Drawing.Size(259, 12)
        Me.gedruckt.Text = "Version"
        Me.gedruckt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LogoFuß
        '
        Me.LogoFuß.Location = New System.Drawing.Point(295, 12)
        Me.LogoFuß.Name = "LogoFuß"
        Me.LogoFuß.Size = New System.Drawing.Size(93, 14)
        Me.LogoFuß.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'Version
        '
        Me.Version.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.ForeColor = System.Drawing.Color.DimGray
        Me.Version.Location = New System.Drawing.Point(0, 6)
        Me.Version.Name = "Version"
        Me.Version.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Version.ParentStyleUsing.UseFont = False
        Me.Version.ParentStyleUsing.UseForeColor = False
        Me.Version.Size = New System.Drawing.Size(259, 12)
        Me.Version.Text = "Version"
        Me.Version.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo1.ForeColor = System.Drawing.Color.DimGray
        Me.XrPageInfo1.Format = "Seite {0} von {1}"
        Me.XrPageInfo1.Location = New System.Drawing.Point(567, 6)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.ParentStyleUsing.UseFont = False
        Me.XrPageInfo1.ParentStyleUsing.UseForeColor = False
        Me.XrPageInfo1.Size = New System.Drawing.Size(116, 18)
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrControlStyle1
        '
        Me.XrControlStyle1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrControlStyle1.Name = "XrControlStyle1"
        '
        'ReportGesamtausdruck_alt
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageHeader, Me.PageFooter})
        Me.BorderColor = System.Drawing.Color.Black
        Me.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.XrControlStyle1})
        CType(Me.ReportTätigkeitsbericht1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportLohnsteuerbericht1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportEinzelaufstellung1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportAbrechnung1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Private WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Private WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents ReportAbrechnung1 As ReportAbrechnung
    Private WithEvents ReportEinzelaufstellung1 As ReportEinzelaufstellung
    Public WithEvents EinzelaufstellungSubreport As DevExpress.XtraReports.UI.Subreport
    Public WithEvents AbrechnungSubreport As DevExpress.XtraReports.UI.Subreport
    Public WithEvents LohnsteuerberichtSubreport As DevExpress.XtraReports.UI.Subreport
    Friend WithEvents Logo As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrControlStyle1 As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents XrPanel1 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Private WithEvents ReportLohnsteuerbericht1 As ReportLohnsteuerbericht
    Friend WithEvents Version As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoFuß As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents gedruckt As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents TätigkeitsberichtSubreport As DevExpress.XtraReports.UI.Subreport
    Private WithEvents ReportTätigkeitsbericht1 As ReportTätigkeitsbericht
    Friend WithEvents lab_firma As DevExpress.XtraReports.UI.XRLabel
End Class
