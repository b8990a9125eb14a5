Partial Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Windows Form-Design "

    Friend WithEvents BarLargeButton_delete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_print As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Bar_Kontierung As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButton_Kont_kont As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Kont_bearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_last1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_last2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_last3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_last4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents StatusText As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents StatusDatum As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents StatusZeit As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents timer As System.Windows.Forms.Timer
    Friend WithEvents BarLargeButton_exit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ntfSysteminfo As System.Windows.Forms.NotifyIcon
    Friend WithEvents col_Reisender As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_von As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_bis As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_start As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_ziel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_kosten As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_gesperrt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_exportiert As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_fibuexport As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ExportCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ExportFibuCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GesperrtCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridIcons As System.Windows.Forms.ImageList
    Friend WithEvents AntragsPanel As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents BarButton_Einstell_design As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Einstell_desktop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_PrintAll As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_Open As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents col_tät As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Label_ProgVersion As System.Windows.Forms.Label
    Friend WithEvents lblProgrammversion As System.Windows.Forms.Label
    Friend WithEvents DefaultToolTipController1 As DevExpress.Utils.DefaultToolTipController
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarButton_hilfe_hilfe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_stamm_zielorte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Rei_printone As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarLargeButton_reload As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButton_einstell_backup As DevExpress.XtraBars.BarButtonItem
#End Region

End Class
