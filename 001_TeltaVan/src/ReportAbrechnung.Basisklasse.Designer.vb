Partial Class ReportAbrechnung
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
