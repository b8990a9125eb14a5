' Dialog that shows the DataTable given to its constructor in a DevExpress grid and closes with OK
' (button or double-click on a data row) or Cancel.
Imports DevExpress.XtraGrid.Views.Grid

Public Class AuswahlEmpfaenger

    Public tab As DataTable


    Public Sub New(ByVal _tab As DataTable)
        InitializeComponent()
        tab = _tab
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Me.Opacity = 0.0
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0.0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        ' Only a non-group row in a non-empty grid confirms, so double-clicking a group header or
        ' an empty grid leaves the dialog open.
        If Not GridView1.IsGroupRow(GridView1.FocusedRowHandle) = True And GridView1.RowCount > 0 Then
            Me.Opacity = 0.0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub AuswahlEmpfaenger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is bound at Load, from the table stored by the constructor.
        GridControl1.DataSource = tab
    End Sub
End Class
