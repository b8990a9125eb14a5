Imports System
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils

Partial Public Class ReportAbrechnung
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region " Vom Designer generierter Code "


#End Region

End Class
