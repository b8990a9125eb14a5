Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents BarButton_Dat_neu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Dat_open As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Dat_saveas As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLinkContainer_Dat_lastprojects As DevExpress.XtraBars.BarLinkContainerItem
    Friend WithEvents BarButton_Dat_close As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar_Reise As DevExpress.XtraBars.BarSubItem
    Friend WithEvents Bar_Stammdaten As DevExpress.XtraBars.BarSubItem
    Friend WithEvents Bar_Extras As DevExpress.XtraBars.BarSubItem
    Friend WithEvents Bar_Einstellungen As DevExpress.XtraBars.BarSubItem
    Friend WithEvents Bar_Hilfe As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButton_Rei_neu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Rei_delete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Rei_save As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Rei_print As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Rei_Import As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Rei_export As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_stamm_firma As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_stamm_mitarb As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_stamm_kfz As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_stamm_beleg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_stamm_zahlung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Extras_ueber As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Einstell_mini As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Einstell_xbutton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Einstell_admin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Einstell_psch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Einstell_import As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Einstell_export As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSub_Einstell_pauschalen As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButton_psch_fahrtkosten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_psch_verpflegung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_psch_übernacht As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_psch_sachbezuege As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_hilfe_freischalten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_hilfe_homepage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_hilfe_ueber As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_neuereise As DevExpress.XtraBars.BarButtonItem
End Class
