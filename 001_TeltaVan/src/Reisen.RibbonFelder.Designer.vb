Imports DevExpress.Utils
Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents btn_Abrechnung_DeleteAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_Abrechnung_Delete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_Abrechnung_Neu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RibbonPageGroup_Ausgabe As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Status As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Hinweis As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiAbrechnung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVorschau As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiDelete As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemRadioGroup1 As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Friend WithEvents bbiZurück As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbschließen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents beiStatus As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents bbiBack As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiForward As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents beiHinweis2 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents TaetBeginn As DevExpress.XtraEditors.DateEdit
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbTaetBeginnHinweis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bbiAntrag As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiStatus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents btn_vorschuesse_weiter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents bbiStatusAbgeschl As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenu2 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents rgStatus As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents rgFahrzeug As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents paKoSt As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lbKoSt1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbKoSt2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LookUpKoSt2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LookUpKoSt1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents bbiKontierung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup_Buchhaltung As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Belegart As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents colVorsteuerProzentAbzug As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn50 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn51 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BeköstZuzahlung As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colPauschKuerzung As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents Label52 As System.Windows.Forms.Label
    Public WithEvents AuswertungKuerzung As System.Windows.Forms.Label
    Friend WithEvents GridColumn52 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn53 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn54 As DevExpress.XtraGrid.Columns.GridColumn
End Class
