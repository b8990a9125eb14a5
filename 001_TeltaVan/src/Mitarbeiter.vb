' Keeps the employee list in an editable grid bound to the shared DSMitarbeiter dataset, and fills
' lookups for vehicles, employee kind, cost centres and start locations. A new row is added only
' if the number of active rows is under a limit and no row has an empty Name or Kürzel. A delete
' is refused while travel records name the employee. Saving goes through UpdateDatasource, which
' can carry a renamed employee's old name over into travel tables and owner lists before it saves
' and reloads the form. Closing rebuilds DSMitarbeiter, so unsaved edits are lost. ValiErr ties
' duplicate rejection in the editor to Escape handling.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Public Class Mitarbeiter
    ''' <summary>
    ''' Set when ValidatingEditor rejects a duplicate, so that the next Escape only clears the flag
    ''' instead of cancelling the form.
    ''' </summary>
    Dim ValiErr As Boolean = False
    ''' <summary>
    ''' Filled with the focused row's Name by the save and close handlers just before
    ''' UpdateDatasource runs; if that read fails, it keeps its previous value.
    ''' </summary>
    Public _n As String
    ''' <summary>
    ''' Row handle saved by UpdateDatasource before saving, so that the reload in Mitarbeiter_Load
    ''' can restore focus; 0 on first open.
    ''' </summary>
    Dim FocRH As Integer = 0

    Private Sub Mitarbeiter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Replacing the shared dataset with a newly created one drops any edits that
        ' Update_DSMitarbeiter has not already saved.
        DSMitarbeiter = DBDaten.CreateDSMitarbeiter
    End Sub

    ''' <summary>
    ''' Runs as the form's Load event, and is called again after each save and after the vehicle
    ''' dialog to rebind the grid and refresh all lookups.
    ''' </summary>
    Private Sub Mitarbeiter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            'DatenSpeichern
            Dim dvm As New DataView
            ' Binding the table's DefaultView sends grid edits straight into
            ' DSMitarbeiter.Tables(0), whose GetChanges UpdateDatasource later inspects.
            dvm = DSMitarbeiter.Tables(0).DefaultView
            GridControl1.DataSource = dvm
            GridView1.FocusedRowHandle = FocRH

            'Fahrzeuge
            Dim dt As DataTable = DBDaten.CreateDT("aktiv = true", "Kennzeichen", DSFahrzeuge)
            ' An extra row with an empty Kennzeichen is added to the active vehicles, so the
            ' lookup offers a blank choice for an employee with no vehicle.
            Dim drNew As DataRow
            drNew = dt.NewRow()
            drNew("Kennzeichen") = ""
            dt.Rows.Add(drNew)
            FahrzeugLookUp.DataSource = dt

            'MitarbeiterArt
            Dim dtGet As New DataTable
            ' Employee kind list built in memory with exactly two entries; SetNeu gives new rows
            ' the first one.
            dtGet.Columns.Add("MitArt")
            Dim dr As DataRow
            dr = dtGet.NewRow()
            dr("MitArt") = "Arbeitnehmer"
            dtGet.Rows.Add(dr)
            Dim dr2 As DataRow = dtGet.NewRow()
            dr2("MitArt") = "Unternehmer"
            dtGet.Rows.Add(dr2)
            StatusLookUp.DataSource = dtGet

            ' Both cost-centre columns start hidden. Each is shown only when the variant and
            ' access check pass and its dataset has rows; for example, rows in DSKost1 but none in
            ' DSKost2 show only col_Kost1.
            col_Kost1.Visible = False
            col_Kost2.Visible = False

            'Kostenstellen
            If (gl_programmVariante = 3 Or gl_programmVariante = 2) AndAlso CheckZugriff("Kostenstellen") Then
                If DSKost1.Tables(0).Rows.Count > 0 Then
                    Dim dta As New DataTable
                    dta = CreateDT("aktiv= true", "Kuerzel", DSKost1)
                    RepKost1LookUp.DataSource = dta
                    col_Kost1.Visible = True
                End If
                If DSKost2.Tables(0).Rows.Count > 0 Then
                    Dim dtg As New DataTable
                    dtg = CreateDT("aktiv= true", "Kuerzel", DSKost2)
                    RepKost2LookUp.DataSource = dtg
                    col_Kost2.Visible = True
                End If
            End If

            'Startorte
            RepStartortLookUp.DataSource = DSStartorte.Tables(0)

        Catch ex As Exception
            ' A failure while binding is only shown in a message box; the form stays open with
            ' whatever was bound before that step.
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    Private Sub BarNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick
        SetNeu()
    End Sub

    ''' <summary>
    ''' Adds a row only after three checks pass: the pending edit posts, the count of active rows is
    ''' below gl_anzahlMitarbeiter, and no visible row has an empty Name or Kürzel.
    ''' </summary>
    Private Sub SetNeu()
        Try

            With GridView1
                Dim gv As ColumnView = CType(GridControl1.FocusedView, ColumnView)

                'wenn hier nichts bearbeitet wird --> abbrechen!
                If Not (gv.PostEditor() And gv.UpdateCurrentRow()) Then
                    Exit Sub
                End If

                'testen, wieviel Datensätze bereits vergeben sind
                Dim intAnz As Integer = 0
                ' Only the view's visible row positions are examined, and group rows are skipped,
                ' so the count depends on the current grouping and filtering.
                For Lauf As Integer = 0 To .RowCount - 1
                    If Not .IsGroupRow(.GetVisibleRowHandle(Lauf)) Then
                        If .RowCount > 0 Then
                            If CBool(.GetRowCellValue(.GetVisibleRowHandle(Lauf), .Columns("aktiv"))) Then
                                intAnz += 1
                            End If
                        End If
                    End If
                Next
                ' Example: with gl_anzahlMitarbeiter = 5 and five active rows, intAnz is 5, so no
                ' row is added; a limit of 1 gets its own message.
                If intAnz >= gl_anzahlMitarbeiter Then
                    If gl_anzahlMitarbeiter = 1 Then
                        XtraMessageBox.Show("Für die Verwaltung von mehr als einem Mitarbeiter " & _
                                          "benötigen Sie die PRO-Version." & vbCrLf & _
                                          "Bitte informieren Sie sich auf unserer Homepage oder " & _
                                          "wenden Sie sich an unseren Service.")
                    Else
                        XtraMessageBox.Show("Für die Verwaltung von mehr als " & gl_anzahlMitarbeiter & " Mitarbeitern " & _
                                          "müssen Sie ein Update erwerben." & vbCrLf & _
                                          "Bitte informieren Sie sich auf unserer Homepage oder " & _
                                          "wenden Sie sich an unseren Service.")
                    End If
                    Exit Sub
                End If

                'testen, ob bereits ein leerer Datensatz existiert
                Dim intAnz2 As Integer = 0
                ' A DBNull cell's ToString is an empty string, so a null Name or Kürzel counts as
                ' empty and blocks the new row.
                For Lauf As Integer = 0 To .RowCount - 1
                    If Not .IsGroupRow(.GetVisibleRowHandle(Lauf)) Then
                        If .RowCount > 0 Then
                            If .GetRowCellValue(.GetVisibleRowHandle(Lauf), "Name").ToString = "" _
                            Or .GetRowCellValue(.GetVisibleRowHandle(Lauf), "Kürzel").ToString = "" Then
                                intAnz2 += 1
                            End If
                        End If
                    End If
                Next
                If intAnz2 > 0 Then
                    XtraMessageBox.Show("Die Felder 'Name' und 'Kürzel' dürfen nicht leer bleiben!")
                    Exit Sub
                End If

                ' New rows default to Arbeitnehmer and active, so they count toward the limit at
                ' the next SetNeu; the editor then opens on Name.
                .AddNewRow()
                .SetRowCellValue(.FocusedRowHandle, .Columns("MitarbeiterArt"), "Arbeitnehmer")
                .SetRowCellValue(.FocusedRowHandle, .Columns("aktiv"), True)
                .FocusedColumn = .Columns("Name")
                .SelectCell(.FocusedRowHandle, .Columns("Name"))
                .ShowEditor()

            End With

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    Private Sub BarDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarDelete.ItemClick
        SetDelete()
    End Sub

    ''' <summary>
    ''' Acts only on a focused data row. The in-memory DSReisen table is searched for rows whose
    ''' Reisender equals this row's Name.
    ''' </summary>
    Private Sub SetDelete()
        With GridView1

            If Not .IsGroupRow(.FocusedRowHandle) Then
                If .RowCount > 0 Then
                    Dim intAnz As Integer = 0
                    ' Maskiere doubles apostrophes, so a name containing one stays inside the
                    ' quoted filter literal.
                    Dim selRows As DataRow() = DSReisen.Tables(0).Select("Reisender = '" & Maskiere(.GetRowCellValue(.FocusedRowHandle, .Columns("Name"))) & "'")
                    ' The loop only counts the matches; any match at all blocks deletion.
                    For Each dr As DataRow In selRows
                        intAnz += 1
                    Next
                    If intAnz > 0 Then
                        XtraMessageBox.Show(Me, "Für diesen Mitarbeiter sind bereits Reisen angelegt." & vbCrLf & _
                                            "Ein Löschen ist daher nicht möglich!")
                    Else
                        If XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", _
                                               "Zeile löschen...", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                            ' Nothing here writes to the database. The deletion is kept only by a
                            ' later save; closing without one rebuilds the dataset and discards
                            ' it.
                            .DeleteRow(.FocusedRowHandle)
                            .FocusedColumn = .Columns("Name")
                        End If
                    End If
                End If
            End If

        End With
    End Sub

    Private Sub BarSchließen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSchließen.ItemClick
        Try

            With GridView1

                ' Groups are expanded so the empty-field scan sees every row, and CloseEditor
                ' pushes the open cell's value into its row first.
                .ExpandAllGroups()
                .CloseEditor()

                Dim intAnz2 As Integer = 0
                For Lauf As Integer = 0 To .RowCount - 1
                    If Not .IsGroupRow(.GetVisibleRowHandle(Lauf)) Then
                        If .RowCount > 0 Then
                            If .GetRowCellValue(.GetVisibleRowHandle(Lauf), "Name").ToString = "" _
                            Or .GetRowCellValue(.GetVisibleRowHandle(Lauf), "Kürzel").ToString = "" Then
                                intAnz2 += 1
                            End If
                        End If
                    End If
                Next
                If intAnz2 > 0 Then
                    XtraMessageBox.Show("Die Felder 'Name' und 'Kürzel' dürfen nicht leer bleiben!")
                    Exit Sub
                End If

                ' The empty Catch leaves _n unchanged if reading the focused Name fails, for
                ' example when no row is focused.
                Try
                    _n = .GetRowCellValue(.FocusedRowHandle, "Name").ToString
                Catch
                End Try

                ' Passing True makes a successful save close the form with DialogResult OK.
                UpdateDatasource(GridControl1, True)

            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing or DBNull into an empty string; apostrophes are doubled for
    ''' use inside quoted SQL or DataTable filter literals, so a'b becomes a''b.
    ''' </summary>
    Private Function Maskiere(ByVal wert As Object) As String
        Return Convert.ToString(wert).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Shared save path: posts the current edit, optionally copies name changes elsewhere, saves
    ''' DSMitarbeiter and reloads; the form closes only when close is True and the save succeeded.
    ''' </summary>
    Sub UpdateDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal close As Boolean)
        Dim gv As ColumnView = CType(grid.FocusedView, ColumnView)

        'wenn hier nichts bearbeitet wird --> abbrechen!
        If Not (gv.PostEditor() And gv.UpdateCurrentRow()) Then
            Exit Sub
        End If
        ' Stored before the reload below, because Mitarbeiter_Load restores focus from FocRH.
        FocRH = gv.FocusedRowHandle

        Try
            Dim dr As DataRow
            Dim ret As DialogResult = DialogResult.None
            ' GetChanges returns Nothing when nothing changed. Only Modified rows are examined, so
            ' added or deleted rows never trigger the copying.
            If Not IsNothing(DSMitarbeiter.Tables(0).GetChanges) Then
                For Each dr In DSMitarbeiter.Tables(0).GetChanges.Rows
                    If dr.RowState = DataRowState.Modified Then
                        ' The question is asked once per save, at the first modified row whose
                        ' Name changed, and ret keeps the answer for the rest. For example, two
                        ' renamed rows and Yes give one prompt and two copies.
                        If ret = DialogResult.None And _
                           dr("Name", DataRowVersion.Current) <> dr("Name", DataRowVersion.Original) Then
                            ret = XtraMessageBox.Show("Sollen alle Namensänderungen in alle " & _
                                                  "Reisen und in die Benutzerverwaltung übernommen werden?", _
                                                  "Reisende", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                                  MessageBoxDefaultButton.Button1)
                        End If
                        ' For each renamed row, the new name replaces the old one in Reisen and
                        ' ReiseAntrag through SQL on ConnReisen, then in the user owner lists,
                        ' then in Passtabelle.
                        If ret = DialogResult.Yes And _
                           dr("Name", DataRowVersion.Current) <> dr("Name", DataRowVersion.Original) Then
                            'Reisebericht
                            Dim sql1 As String = "UPDATE Reisen SET Reisender = '" & _
                                                 Maskiere(dr("Name", DataRowVersion.Current)) & "' WHERE Reisender = '" & _
                                                 Maskiere(dr("Name", DataRowVersion.Original)) & "'"
                            sqlExecute(sql1, ConnReisen)
                            'Reiseantrag
                            Dim sqlA As String = "UPDATE ReiseAntrag SET Reisender = '" & _
                                                 Maskiere(dr("Name", DataRowVersion.Current)) & "' WHERE Reisender = '" & _
                                                 Maskiere(dr("Name", DataRowVersion.Original)) & "'"
                            sqlExecute(sqlA, ConnReisen)
                            'Benutzerverwaltung
                            Dim rew() As DataRow = DSBenutzer.Tables(0).Select("x_owner LIKE '%" & _
                                                                               Maskiere(dr("Name", DataRowVersion.Original)) & ",%'")
                            If Not IsNothing(rew) Then
                                If rew.Length > 0 Then
                                    Dim r As DataRow
                                    For Each r In rew
                                        Dim _teile() As String = CStr(r("x_owner")).Split(","c)
                                        For _i As Integer = 0 To _teile.Length - 1
                                            If _teile(_i).Trim() = CStr(dr("Name", DataRowVersion.Original)) Then
                                                ' Replace keeps the entry's surrounding spaces, so
                                                ' the example becomes "A, C," after the join below.
                                                _teile(_i) = _teile(_i).Replace(CStr(dr("Name", DataRowVersion.Original)), _
                                                                                CStr(dr("Name", DataRowVersion.Current)))
                                            End If
                                        Next
                                        r("x_owner") = String.Join(",", _teile)
                                    Next
                                    ' Called once after all matching owner lists of this renamed
                                    ' row have been rewritten.
                                    Update_DSBenutzer(True)
                                End If
                            End If
                            'Passtabelle:
                            Dim sql2 As String = "UPDATE Passtabelle SET x_reisender = '" & _
                                                 Maskiere(dr("Name", DataRowVersion.Current)) & "' WHERE x_reisender = '" & _
                                                 Maskiere(dr("Name", DataRowVersion.Original)) & "'"
                            sqlExecute(sql2, ConnReisen)
                            ' These update calls and the main form refill run once per renamed
                            ' row, after its SQL updates.
                            Update_DSReisen(True)
                            Update_DSBenutzer(True)
                            MainForm.ReisenFüllen()
                        End If
                    End If
                Next
            End If

            ' Either way the grid is reloaded; only a True result together with close hides the
            ' form, sets OK and closes it.
            If Update_DSMitarbeiter(True) Then
                Mitarbeiter_Load(Me, EventArgs.Empty)
                If close Then
                    Me.Opacity = 0
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                    Exit Sub
                End If
            Else
                Mitarbeiter_Load(Me, EventArgs.Empty)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Cancel path: rebuilds the dataset to discard edits and closes with Cancel.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DSMitarbeiter = DBDaten.CreateDSMitarbeiter
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Checks only the Name and Kürzel columns; a value already present in another visible row is
    ''' rejected.
    ''' </summary>
    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridView1.ValidatingEditor
        Dim gv As GridView = CType(sender, GridView)

        ' Reset on every validation, so an earlier rejection does not linger after a valid entry.
        ValiErr = False
        Try
            With gv
                If .FocusedColumn.FieldName = "Name" Then
                    Dim intAnz As Integer = 0
                    For Lauf As Integer = 0 To .RowCount - 1
                        If Not .IsGroupRow(.GetVisibleRowHandle(Lauf)) Then
                            If .RowCount > 0 Then
                                ' The typed value is compared with the cells as they are before
                                ' this entry is posted. The focused row itself is skipped.
                                If .GetVisibleRowHandle(Lauf) <> .FocusedRowHandle AndAlso _
                                   e.Value.ToString = .GetRowCellValue(.GetVisibleRowHandle(Lauf), "Name").ToString Then
                                    intAnz += 1
                                End If
                            End If
                        End If
                    Next
                    ' Setting e.Valid to False keeps the editor open with the error text and
                    ' leaves the cell unchanged.
                    If intAnz > 0 Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Dieser Mitarbeiter existiert bereits! Mit Esc können Sie die Eingabe rückgängig machen."
                    End If
                End If
                If .FocusedColumn.FieldName = "Kürzel" Then
                    Dim intAnz As Integer = 0
                    For Lauf As Integer = 0 To .RowCount - 1
                        If Not .IsGroupRow(.GetVisibleRowHandle(Lauf)) Then
                            If .RowCount > 0 Then
                                If .GetVisibleRowHandle(Lauf) <> .FocusedRowHandle AndAlso _
                                   e.Value.ToString = .GetRowCellValue(.GetVisibleRowHandle(Lauf), "Kürzel").ToString Then
                                    intAnz += 1
                                End If
                            End If
                        End If
                    Next
                    If intAnz > 0 Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Dieses Kürzel existiert bereits! Mit Esc können Sie die Eingabe rückgängig machen."
                    End If
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    Private Sub Mitarbeiter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape cancels the form only when no rejection is pending. After a rejection, the first
        ' Escape just resets ValiErr, and a second one cancels.
        If e.KeyData = Keys.Escape And ValiErr = False Then
            btn_cancel_Click(Me, EventArgs.Empty)
        ElseIf e.KeyData = Keys.Escape Then
            ValiErr = False
        End If
    End Sub

    ''' <summary>
    ''' On OK from the vehicle dialog the form reloads, so the vehicle lookup reflects changes made
    ''' there.
    ''' </summary>
    Private Sub btn_fahrzeuge_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Fahrzeuge As New Fahrzeuge
        If Fahrzeuge.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Mitarbeiter_Load(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' On leaving the Kürzel editor, its text is written to the cell and committed at once, so the
    ''' row holds the value before any later scan.
    ''' </summary>
    Private Sub RepKuerzel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepKuerzel.Leave
        Dim gv As GridView = GridView1
        Dim _editor As TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        gv.SetRowCellValue(gv.FocusedRowHandle, gv.Columns("Kürzel"), CType(_editor.EditValue, System.Object).ToString)
        gv.UpdateCurrentRow()
        gv = Nothing
    End Sub

    Private Sub RepName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepName.Leave
        Dim gv As GridView = GridView1
        Dim _editor As TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        gv.SetRowCellValue(gv.FocusedRowHandle, gv.Columns("Name"), CType(_editor.EditValue, System.Object).ToString)
        gv.UpdateCurrentRow()
        gv = Nothing
    End Sub

    ''' <summary>
    ''' Same checks as the close handler, but passes False, so after saving the form stays open and
    ''' reloads.
    ''' </summary>
    Private Sub BarSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSpeichern.ItemClick
        Try

            With GridView1

                .ExpandAllGroups()
                .CloseEditor()

                Dim intAnz2 As Integer = 0
                For Lauf As Integer = 0 To .RowCount - 1
                    If Not .IsGroupRow(.GetVisibleRowHandle(Lauf)) Then
                        If .RowCount > 0 Then
                            If .GetRowCellValue(.GetVisibleRowHandle(Lauf), "Name").ToString = "" _
                            Or .GetRowCellValue(.GetVisibleRowHandle(Lauf), "Kürzel").ToString = "" Then
                                intAnz2 += 1
                            End If
                        End If
                    End If
                Next
                If intAnz2 > 0 Then
                    XtraMessageBox.Show("Die Felder 'Name' und 'Kürzel' dürfen nicht leer bleiben!")
                    Exit Sub
                End If

                Try
                    _n = .GetRowCellValue(.FocusedRowHandle, "Name").ToString
                Catch
                End Try

                UpdateDatasource(GridControl1, False)

            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Unchecking asks whether to mark the employee as departed: Yes sets x_ausgeschieden and
    ''' clears aktiv, No sets aktiv back to True. Checking a row already departed forces aktiv back
    ''' to False, so the flag cannot be undone here.
    ''' </summary>
    Private Sub RepositoryItemCheckEdit1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        Try

            With GridView1
                Dim _editor As CheckEdit = CType(sender, DevExpress.XtraEditors.CheckEdit)

                If Not _editor.Checked Then
                    If XtraMessageBox.Show(Me, "Möchten Sie den Mitarbeiter dauerhaft als 'ausgeschieden' " & _
                                           "markieren?" & vbCrLf & _
                                           "Eine erneute Aktivierung ist nicht möglich!", _
                                           "Mitarbeiter deaktivieren...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        .SetRowCellValue(.FocusedRowHandle, .Columns("x_ausgeschieden"), True)
                        .SetRowCellValue(.FocusedRowHandle, .Columns("aktiv"), False)
                        .UpdateCurrentRow()
                    Else
                        .SetRowCellValue(.FocusedRowHandle, .Columns("aktiv"), True)
                        .UpdateCurrentRow()
                    End If
                ElseIf CBool(.GetRowCellValue(.FocusedRowHandle, .Columns("x_ausgeschieden"))) Then
                    .SetRowCellValue(.FocusedRowHandle, .Columns("aktiv"), False)
                    .UpdateCurrentRow()
                End If

            End With
        Catch ex As Exception
            ' Errors here go to Alert with the form's name as title, instead of the message box
            ' used elsewhere.
            Alert(ex.ToString, "Formular: " & Name.ToString)
        End Try

    End Sub

End Class
