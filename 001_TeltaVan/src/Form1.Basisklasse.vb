Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
