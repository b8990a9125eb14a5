Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Partial Public Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents btn_mitfahrer_delete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_mitfahrer_neu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_fahtkosten As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_beköst_deleteall As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_beköst_delete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_beköst_alleneu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_beköst_neu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BeköstigungGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BeköstFrühstückCheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents BeköstMittagessenCheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents BeköstAbendessenCheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents BeköstVerrechnetCheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btn_ok_beköst As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_belege_deleteall As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_belege_delete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_belege_neu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BelegeGridView As Views.Grid.GridView
    Friend WithEvents GridColumn11 As Columns.GridColumn
    Friend WithEvents GridColumn12 As Columns.GridColumn
    Friend WithEvents GridColumn13 As Columns.GridColumn
    Friend WithEvents GridColumn14 As Columns.GridColumn
    Friend WithEvents GridColumn15 As Columns.GridColumn
    Friend WithEvents GridColumn16 As Columns.GridColumn
    Friend WithEvents GridColumn17 As Columns.GridColumn
    Friend WithEvents GridColumn18 As Columns.GridColumn
    Friend WithEvents GridColumn19 As Columns.GridColumn
    Friend WithEvents GridColumn20 As Columns.GridColumn
    Friend WithEvents GridColumn21 As Columns.GridColumn
    Friend WithEvents GridColumn22 As Columns.GridColumn
    Friend WithEvents GridColumn23 As Columns.GridColumn
    Friend WithEvents GridColumn24 As Columns.GridColumn
    Friend WithEvents MemoExBelegeBemerkung As Repository.RepositoryItemMemoExEdit
    Friend WithEvents GridColumn25 As Columns.GridColumn
    Friend WithEvents Belegnummer As TextEdit
    Friend WithEvents Zahlung As LookUpEdit
    Friend WithEvents btn_vorschuss_deleteall As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_vorschuss_delete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btn_vorschuss_neu As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn26 As Columns.GridColumn
    Friend WithEvents GridColumn27 As Columns.GridColumn
End Class
