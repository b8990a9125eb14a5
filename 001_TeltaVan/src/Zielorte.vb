' Lets the user maintain a list of destinations, each a Zielort text with a LandID chosen from a
' lookup, in a grid bound to the first table of DBDaten.DSZielorte. The bciLaender toggle picks
' the lookup source, and when it is off, LandFilter deletes rows whose country is missing from
' that source before rebinding the grid. Adding, saving and closing each first check every visible
' data row for an empty Zielort or LandID. Saving goes through UpdateDatasource, which calls
' DBDaten.Update_DSZielorte and reruns Zielorte_Load. Deleting is refused while DBDaten.DSReisen
' still references the destination.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils

Public Class Zielorte

    ''' <summary>
    ''' Set by GridView1_ValidatingEditor when a duplicate Zielort was rejected, so that the next
    ''' Escape only clears it instead of cancelling the whole form.
    ''' </summary>
    Private ValiErr As Boolean = False
    ''' <summary>
    ''' Focused row handle saved by UpdateDatasource just before saving; Zielorte_Load restores it
    ''' after the reload, and it starts at 0, the first row.
    ''' </summary>
    Private FocRH As Integer = 0
    Private balleLND As Boolean = False

    Private Sub Zielorte_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether after OK or Cancel, so the next opening starts from a
        ' freshly created dataset rather than this form's edited copy.
        DBDaten.DSZielorte = DBDaten.CreateDSZielorte()
    End Sub

    Private Sub Zielorte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Same source choice as bciLaender_CheckedChanged; it must be set before LandFilter,
            ' which filters against this lookup's table.
            If bciLaender.Checked = True Then
                PauschalenLandLookUp1.DataSource = DBDaten.DSPauschalen.Tables("LND")
            Else
                PauschalenLandLookUp1.DataSource = Hilfsfunktionen.Laender("")
            End If

            LandFilter(DBDaten.DSZielorte.Tables(0))

            GridView1.FocusedRowHandle = FocRH

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick
        SetNeu()
    End Sub

    Private Sub SetNeu()
        Try
            With GridView1
                Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = GridControl1.FocusedView

                ' PostEditor pushes the open cell's value into the row and UpdateCurrentRow
                ' commits it; since And does not short-circuit, both always run, and a failure in
                ' either aborts adding a row.
                If Not (View.PostEditor() And View.UpdateCurrentRow()) Then
                    Exit Sub
                End If

                ' Unchecking fires bciLaender_CheckedChanged, which switches to the
                ' Hilfsfunktionen.Laender lookup and reapplies LandFilter; the toggle stays
                ' disabled until a save re-enables it.
                bciLaender.Enabled = False
                bciLaender.Checked = False

                Dim nullZiel As Integer = 0

                For i As Integer = 0 To .RowCount - 1
                    ' -CInt(True) is 1 and False compares as 0, so this is true only for data rows
                    ' and group rows are skipped.
                    If -CInt(.IsGroupRow(.GetVisibleRowHandle(i))) = False And .RowCount > 0 Then
                        ' A DBNull cell turns into "" here, so both missing and empty values count
                        ' as blank.
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "Zielort").ToString = "" Or .GetRowCellValue(.GetVisibleRowHandle(i), "LandID").ToString = "" Then
                            nullZiel += 1
                        End If
                    End If
                Next

                If nullZiel > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Die Felder 'Zielort' und 'Land' dürfen nicht leer bleiben!")
                Else
                    ' A new row is only allowed while no existing visible row is incomplete, so at
                    ' most one unfinished row exists at a time.
                    .AddNewRow()
                    .FocusedColumn = .Columns("Zielort")
                    .SelectCell(.FocusedRowHandle, .Columns("Zielort"))
                    .ShowEditor()
                End If
            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarDelete.ItemClick
        SetDelete()
    End Sub

    Private Sub SetDelete()
        With GridView1
            If -CInt(.IsGroupRow(.FocusedRowHandle)) = False And .RowCount > 0 Then
                If .RowCount > 0 Then
                    ' Single quotes in the name are doubled so the DataTable.Select filter stays a
                    ' valid string literal; e.g. a name O'Hara becomes Zielort = 'O''Hara'.
                    Dim rows As DataRow() = DBDaten.DSReisen.Tables(0).Select("Zielort = '" + .GetRowCellValue(.FocusedRowHandle, .Columns("Zielort")).ToString.Replace("'", "''") + "'")
                    Dim drRow As DataRow
                    Dim ZielCount As Integer = 0

                    ' The loop just counts the matches, so ZielCount ends up equal to rows.Length.
                    For Each drRow In rows
                        ZielCount = ZielCount + 1
                    Next

                    If ZielCount > 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Für diesen Zielort sind bereits Reisen angelegt." + Chr(13) + Chr(10) + "Ein Löschen ist daher nicht möglich!")
                    Else
                        If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                            .DeleteRow(GridView1.FocusedRowHandle)
                            .FocusedColumn = .Columns("Zielort")
                        End If
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub BarSchließen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSchließen.ItemClick
        Try
            With GridView1

                ' Rows inside collapsed groups have no visible handle, so groups are expanded
                ' first to let the blank-field check reach every data row.
                .ExpandAllGroups()

                .CloseEditor()

                ' Checking the toggle reruns LandFilter in its branch that deletes no rows and
                ' rebinds the grid before the check and the save.
                If bciLaender.Checked = False Then
                    bciLaender.Checked = True
                End If

                Dim nullZiel As Integer = 0

                For i As Integer = 0 To .RowCount - 1
                    If -CInt(.IsGroupRow(.GetVisibleRowHandle(i))) = False And .RowCount > 0 Then
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "Zielort").ToString = "" Or .GetRowCellValue(.GetVisibleRowHandle(i), "LandID").ToString = "" Then
                            nullZiel += 1
                        End If
                    End If
                Next

                If nullZiel > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Die Felder 'Zielort' und 'Land' dürfen nicht leer bleiben!")
                Else
                    UpdateDatasource(GridControl1, True)
                End If
            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Public Sub UpdateDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal close As Boolean)
        Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = grid.FocusedView

        ' If the focused cell's value cannot be posted or its row cannot be committed, nothing is
        ' saved and FocRH is left unchanged.
        If Not (View.PostEditor() And View.UpdateCurrentRow()) Then
            Exit Sub
        End If

        FocRH = View.FocusedRowHandle

        Try
            ' Whether or not the update reports success, the form is reloaded; only on success
            ' with close set does it return OK and close.
            If DBDaten.Update_DSZielorte(True) = True Then
                Zielorte_Load(Me, EventArgs.Empty)
                If close = True Then
                    ' Opacity 0 hides the form at once, so the reload is not seen while it closes.
                    Me.Opacity = 0
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                Zielorte_Load(Me, EventArgs.Empty)
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Discards edits the same way FormClosing does, then returns Cancel to the caller.
        DBDaten.DSZielorte = DBDaten.CreateDSZielorte()
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs)
        Dim GVReisen As DevExpress.XtraGrid.Views.Grid.GridView = sender
        ' Cleared on every validation so a stale flag from an earlier rejected value cannot
        ' swallow a later Escape.
        ValiErr = False

        Try
            With GVReisen
                If .FocusedColumn.FieldName = "Zielort" Then

                    Dim zielCount As Integer = 0

                    For i As Integer = 0 To .RowCount - 1
                        If -CInt(.IsGroupRow(.GetVisibleRowHandle(i))) = False And .RowCount > 0 Then
                            ' The focused row itself is excluded, so re-confirming a row's own
                            ' unchanged name is not counted as a duplicate.
                            If .GetVisibleRowHandle(i) <> .FocusedRowHandle AndAlso e.Value.ToString = .GetRowCellValue(.GetVisibleRowHandle(i), "Zielort").ToString Then
                                zielCount = zielCount + 1
                            End If
                        End If
                    Next

                    ' The comparison is an exact, case-sensitive string match across all other data
                    ' rows.
                    If zielCount > 0 Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Dieser Zielort existiert bereits! Mit Esc können Sie die Eingabe rückgängig machen."
                    End If
                End If
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Mitarbeiter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Example: a duplicate name is rejected and ValiErr becomes True; the first Escape only
        ' resets the flag, while a second Escape with no error pending cancels and closes the
        ' form.
        If e.KeyData = Keys.Escape And ValiErr = False Then
            btn_cancel_Click(Me, EventArgs.Empty)
        ElseIf e.KeyData = Keys.Escape Then
            ValiErr = False
        End If
    End Sub

    Private Sub PauschalenLandLookUp1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauschalenLandLookUp1.EditValueChanged
        Try
            Dim LookUp As LookUpEdit = sender

            With GridView1
                ' The lookup's selected key goes into LandID, and its Name column is copied
                ' alongside so the row shows the country name without a further lookup.
                .SetRowCellValue(.FocusedRowHandle, .Columns("LandID"), LookUp.EditValue)
                .SetRowCellValue(.FocusedRowHandle, .Columns("Name"), LookUp.GetColumnValue("Name"))
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub RepZielorte_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepZielorte.Leave
        With GridView1
            Dim Text As TextEdit = sender

            ' Writes the editor's text into the focused row and commits that row as soon as the
            ' text editor loses focus.
            .SetRowCellValue(.FocusedRowHandle, .Columns("Zielort"), Text.EditValue.ToString)
            .UpdateCurrentRow()
        End With
    End Sub

    Private Sub BarSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSpeichern.ItemClick
        Try
            With GridView1

                .ExpandAllGroups()

                .CloseEditor()

                ' Same sequence as closing, except that the form stays open afterwards.
                If bciLaender.Checked = False Then
                    bciLaender.Checked = True
                End If

                Dim nullZiel As Integer = 0

                For i As Integer = 0 To .RowCount - 1
                    If -CInt(.IsGroupRow(.GetVisibleRowHandle(i))) = False And .RowCount > 0 Then
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "Zielort").ToString = "" Or .GetRowCellValue(.GetVisibleRowHandle(i), "LandID").ToString = "" Then
                            nullZiel += 1
                        End If
                    End If
                Next

                If nullZiel > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Die Felder 'Zielort' und 'Land' dürfen nicht leer bleiben!")
                Else
                    UpdateDatasource(GridControl1, False)

                    ' These run once UpdateDatasource returns, whatever its outcome; unchecking
                    ' puts the grid back into the filtered view that uses Hilfsfunktionen.Laender.
                    bciLaender.Enabled = True
                    bciLaender.Checked = False
                End If
            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub bciLaender_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bciLaender.CheckedChanged
        If bciLaender.Checked = True Then
            PauschalenLandLookUp1.DataSource = DBDaten.DSPauschalen.Tables("LND")
        Else
            PauschalenLandLookUp1.DataSource = Hilfsfunktionen.Laender("")
        End If

        LandFilter(DBDaten.DSZielorte.Tables(0))
    End Sub

    ''' <summary>
    ''' Called from Zielorte_Load and bciLaender_CheckedChanged, always with the table that is
    ''' rebound at its end; ResetDT runs first on every call.
    ''' </summary>
    Private Sub LandFilter(ByRef dtZielorte As DataTable)
        Hilfsfunktionen.ResetDT(dtZielorte)

        If bciLaender.Checked = False Then
            Dim dtLaender As DataTable
            dtLaender = PauschalenLandLookUp1.DataSource

            ' When the lookup table is empty, no row is filtered out.
            If dtLaender.Rows.Count > 0 Then
                For Each row As DataRow In dtZielorte.Rows
                    ' Example: if the lookup holds LandIDs 1 and 3, Zielorte rows with LandID 1
                    ' and 3 stay, and a row with LandID 2 is marked deleted.
                    Dim boo As Boolean = dtLaender.Select("LandID=" & row!LandID).Length > 0
                    If Not boo Then
                        row.Delete()
                    End If
                Next
            End If
        End If

        ' The grid is rebound to a new GridDataView on every call, so any earlier binding and its
        ' row positions are replaced.
        Dim GridDV As New GridDataView(DBDaten.DSZielorte.Tables(0))
        GridControl1.DataSource = GridDV
    End Sub
End Class
