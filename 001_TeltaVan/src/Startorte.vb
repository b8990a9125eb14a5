' Lets the user edit a grid of start locations (Startort), each paired with a country picked from
' the LND table of DBDaten.DSPauschalen. Load binds the grid to the first table of
' DBDaten.DSStartorte and refocuses the row handle stored in FocRH. New, save and close first
' check that no visible data row has an empty Startort or LandID. Save and close then go through
' UpdateDatasource, which stores the focused row, calls DBDaten.Update_DSStartorte and reloads.
' Every close replaces DSStartorte with a fresh CreateDSStartorte, so unsaved edits are dropped.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class Startorte
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

	''' <summary>
	''' Set when validation rejects a duplicate Startort, so the next Escape only clears it instead
	''' of cancelling the form.
	''' </summary>
	Dim ValiErr As Boolean = False
	''' <summary>
	''' Row handle kept across the reload after saving, so focus returns to the row that was being
	''' edited.
	''' </summary>
	Dim FocRH As Integer = 0


	Private Sub Startorte_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		DBDaten.DSStartorte = DBDaten.CreateDSStartorte
	End Sub 'Startorte_FormClosing
	Private Sub Startorte_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			Me.PauschalenLandLookUp1.DataSource = DBDaten.DSPauschalen.Tables("LND")
			Dim dv As New GridDataView(DBDaten.DSStartorte.Tables(0))
			Me.GridControl1.DataSource = dv
			Me.GridView1.FocusedRowHandle = FocRH
		Catch excMensch As Exception
			XtraMessageBox.Show(Me, excMensch.ToString, excMensch.Source)
		End Try
	End Sub 'Startorte_Load
	Private Sub BarNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick
		SetNeu()
	End Sub 'BarNeu_ItemClick
	Private Sub SetNeu()
		Try
			With Me.GridView1
				' VB's And is not short-circuit, so PostEditor and UpdateCurrentRow both run; if
				' either returns False, the pending edit is invalid and no new row is added.
				Dim gridView2 As ColumnView = CType(Me.GridControl1.FocusedView, ColumnView)
				If Not (gridView2.PostEditor And gridView2.UpdateCurrentRow()) Then
					Return
				End If
				Dim zeilenNr As Integer = 0
				Dim i As Integer
				For i = 0 To .RowCount - 1
					' Group rows are skipped. DBNull.ToString returns an empty string, so an unset
					' cell also counts as empty. For example, with three rows where one has no
					' Startort, zeilenNr becomes 1 and no row is added.
					If Not (.IsGroupRow(.GetVisibleRowHandle(i))) And .RowCount > 0 Then
						If .GetRowCellValue(.GetVisibleRowHandle(i), .Columns("Startort")).ToString = "" Or .GetRowCellValue(.GetVisibleRowHandle(i), .Columns("LandID")).ToString = "" Then zeilenNr += 1
					End If
				Next i
				If zeilenNr > 0 Then
					XtraMessageBox.Show("Das Feld 'Startort' darf nicht leer bleiben!")
					Exit Sub
				End If
				.AddNewRow()
				' A new row starts with LandID 1 and Name "Deutschland", so it already passes the
				' LandID check in the next save.
				.SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), 1)
				.SetRowCellValue(.FocusedRowHandle, .Columns("Name"), "Deutschland")
				.FocusedColumn = .Columns("Startort")
				.SelectCell(.FocusedRowHandle, .Columns("Startort"))
				.ShowEditor()
			End With
		Catch excMensch As Exception
			XtraMessageBox.Show(Me, excMensch.ToString, excMensch.Source)
		End Try
	End Sub
	Private Sub BarDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarDelete.ItemClick
		SetDelete()
	End Sub 'BarDelete_ItemClick
	Private Sub SetDelete()
		With Me.GridView1
			' Only a data row can be deleted, and only after a Yes answer.
			If Not (.IsGroupRow(.FocusedRowHandle)) And .RowCount > 0 Then
				If XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
					.DeleteRow(.FocusedRowHandle)
					.FocusedColumn = .Columns("Startort")
				End If
			End If
		End With
	End Sub
	Private Sub BarSchließen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSchließen.ItemClick
		Try
			With Me.GridView1
				' Collapsed groups are expanded so that every data row is visible and reached by
				' the loop below. CloseEditor commits the cell being edited so the check sees its
				' value.
				.ExpandAllGroups()
				.CloseEditor()
				Dim zeilenNr As Integer = 0
				Dim i As Integer
				For i = 0 To .RowCount - 1
					If Not (.IsGroupRow(.GetVisibleRowHandle(i))) And .RowCount > 0 Then
						If .GetRowCellValue(.GetVisibleRowHandle(i), "Startort").ToString = "" Or .GetRowCellValue(.GetVisibleRowHandle(i), "LandID").ToString = "" Then zeilenNr += 1
					End If
				Next i
				If zeilenNr > 0 Then
					XtraMessageBox.Show("Die Felder 'Startort' und 'Land' dürfen nicht leer bleiben!")
					Exit Sub
				End If
				UpdateDatasource(Me.GridControl1, True)
			End With
		Catch excMensch As Exception
			XtraMessageBox.Show(Me, excMensch.ToString, excMensch.Source)
		End Try
	End Sub 'BarSchließen_ItemClick
	Public Sub UpdateDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal close As Boolean)
		Dim v As ColumnView = CType(grid.FocusedView, ColumnView)
		' If the current edit cannot be posted, nothing is saved and the form stays open.
		If Not (v.PostEditor And v.UpdateCurrentRow()) Then
			Return
		End If
		FocRH = v.FocusedRowHandle
		Try
			' The form reloads whether the update succeeds or fails. It closes with OK only when
			' the update succeeds and close is True. Opacity 0 hides it before closing.
			If DBDaten.Update_DSStartorte(True) Then
				Startorte_Load(Me, System.EventArgs.Empty)
				If (close = True) Then
					Me.Opacity = 0D
					Me.DialogResult = DialogResult.OK
					Me.Close()
				End If
			Else
				Startorte_Load(Me, System.EventArgs.Empty)
			End If
		Catch excMensch As Exception
			XtraMessageBox.Show(Me, excMensch.ToString, excMensch.Source)
		End Try
	End Sub 'UpdateDatasource
	Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' Discards all edits by replacing the dataset, then closes with Cancel.
		DBDaten.DSStartorte = DBDaten.CreateDSStartorte
		Me.Opacity = 0D
		Me.DialogResult = DialogResult.Cancel
		Me.Close()
	End Sub 'btn_cancel_Click
	Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs)
		Dim senderView As GridView = CType(sender, GridView)
		ValiErr = False
		Try
			With senderView
				Dim zeilenNr As Integer = 0
				Dim i As Integer
				If (.FocusedColumn.FieldName = "Startort") Then
					For i = 0 To .RowCount - 1
						' Compares the new value against Startort in every other visible data row,
						' skipping the focused row itself. Any match rejects the input and sets
						' ValiErr.
						If Not (.IsGroupRow(.GetVisibleRowHandle(i))) And .RowCount > 0 And .GetVisibleRowHandle(i) <> .FocusedRowHandle Then
							If (e.Value.ToString = .GetRowCellValue(.GetVisibleRowHandle(i), "Startort").ToString) Then
								zeilenNr += 1
							End If
						End If
					Next i
					If (zeilenNr > 0) Then
						ValiErr = True
						e.Valid = False
						e.ErrorText = "Dieser Startort existiert bereits! Mit Esc können Sie die Eingabe rückgängig machen."
					End If
				End If
			End With
		Catch excMensch As Exception
			XtraMessageBox.Show(Me, excMensch.ToString, excMensch.Source)
		End Try
	End Sub 'GridView1_ValidatingEditor
	Private Sub Mitarbeiter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' The first Escape after a rejected duplicate only clears ValiErr, which lets the editor
		' undo the input. A later Escape cancels the whole form.
		If ((e.KeyData = Keys.Escape) And (ValiErr = False)) Then
			btn_cancel_Click(Me, System.EventArgs.Empty)
		ElseIf (e.KeyData = Keys.Escape) Then
			ValiErr = False
		End If
	End Sub 'Mitarbeiter_KeyDown
	Private Sub PauschalenLandLookUp1_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
			 Handles PauschalenLandLookUp1.EditValueChanged
		Try
			Dim lookup As LookUpEdit = CType(sender, LookUpEdit)
			With Me.GridView1
				' Writes both the key and the display name from the lookup, so LandID and Name
				' stay consistent on the focused row.
				.SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), lookup.EditValue)
				.SetRowCellValue(.FocusedRowHandle, .Columns("Name"), lookup.GetColumnValue("Name"))
			End With
		Catch excMensch As Exception
			XtraMessageBox.Show(Me, excMensch.ToString, excMensch.Source)
		End Try
	End Sub
	Private Sub RepStartort_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepStartort.Leave
		With Me.GridView1
			Dim txt As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
			' Pushes the text editor's value into Startort and commits the row when the editor
			' loses focus.
			.SetRowCellValue(.FocusedRowHandle, .Columns("Startort"), txt.EditValue.ToString)
			.UpdateCurrentRow()
		End With
	End Sub
	Private Sub BarSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSpeichern.ItemClick
		Try
			With Me.GridView1
				' Runs the same expand-and-check as close, but keeps the form open after saving.
				.ExpandAllGroups()
				.CloseEditor()
				Dim zeilenNr As Integer = 0
				Dim i As Integer
				For i = 0 To .RowCount - 1
					If Not (.IsGroupRow(.GetVisibleRowHandle(i))) And .RowCount > 0 Then
						If .GetRowCellValue(.GetVisibleRowHandle(i), "Startort").ToString = "" Or .GetRowCellValue(.GetVisibleRowHandle(i), "LandID").ToString = "" Then zeilenNr += 1
					End If
				Next i
				If zeilenNr > 0 Then
					XtraMessageBox.Show("Die Felder 'Startort' und 'Land' dürfen nicht leer bleiben!")
					Exit Sub
				End If
				UpdateDatasource(Me.GridControl1, False)
			End With
		Catch excMensch As Exception
			XtraMessageBox.Show(Me, excMensch.ToString, excMensch.Source)
		End Try
	End Sub 'BarSpeichern_ItemClick
End Class 'Startorte
