Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents BarButton_Rei_Copy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_Copy As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents BarLargeButton_neuereise2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage_Start As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup_Reise As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    Friend WithEvents BarLargeButton_Open2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_Copy2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_delete2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_print2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_PrintAll2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup_Drucken As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarLargeButton_exit2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem_neuereise2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem_Open2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AppMenu As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Friend WithEvents AppMenu_btnBeenden As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnMain As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemTextEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RibbonPageGroup_Auswahl As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents MitarbeiterBarEditEdit As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents AuswahlMonatMinus1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AuswahlHeute1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Auswahl_Vor As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Auswahl_Heute As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents Auswahl_Undo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarListItem1 As DevExpress.XtraBars.BarListItem
    Friend WithEvents AuswahlDatum1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents AuswahlAlleMonate1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AuswahlMonatPlus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage_Verwaltung As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup_Sonstiges As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Abschluss As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Rechenzentrum As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Kontierung As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Monatsuebersicht As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar1 As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents RepTextFirma As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
