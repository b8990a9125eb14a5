Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarButton_einstell_repair As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_einstell_path As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl13 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents BarButton_hilfe_fachinfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_hilfe_support As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_hilfe_updates As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_hilfe_updates_auto As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StatusButton As DevExpress.XtraBars.BarButtonItem
End Class
