' Lets the user edit a vehicle list in a DevExpress grid bound to the first table of the shared
' DSFahrzeuge dataset, and add, delete, save and close from bar buttons. Saving goes through
' UpdateDatasource, which commits the open editor, calls DBDaten.Update_DSFahrzeuge, then reruns
' Fahrzeuge_Load to rebind the grid. FocRH carries the focused row handle across that reload.
' ValiErr links the duplicate-plate check in GridView1_ValidatingEditor to the Escape handling in
' Fahrzeuge_KeyDown. Every close, saved or not, ends in FormClosing replacing DSFahrzeuge with a
' new CreateDSFahrzeuge result.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Public Class Fahrzeuge

    Dim ValiErr As Boolean = False
    Dim FocRH As Integer = 0

    Private Sub Fahrzeuge_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' This runs on every close, including after a successful save with close set, so the
        ' shared DSFahrzeuge is replaced by a new CreateDSFahrzeuge result each time.
        DSFahrzeuge = CreateDSFahrzeuge()

    End Sub

    Private Sub Fahrzeuge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Const TabellenIndex As Integer = 0

            ' GridControl mit DataSource "Fahrzeuge" verbinden
            Dim View As DataView = DSFahrzeuge.Tables(TabellenIndex).DefaultView

            GridControl1.DataSource = View

            ' FocRH is 0 on the first load and holds the row handle saved by UpdateDatasource on
            ' reloads, so focus returns to the row that was being edited.
            Me.GridView1.FocusedRowHandle = FocRH

            'Fahrzeug-Nutzung
            Dim dTabelle As DataTable
            Dim dZeile1, dZeile2 As DataRow

            ' Builds the two fixed choices for the Nutzungsart lookup in a one-column table named
            ' MitArt. SetNeu's default "Dienstfahrzeug" is one of these two values.
            dTabelle = New DataTable

            dTabelle.Columns.Add("MitArt")

            dZeile1 = dTabelle.NewRow
            dZeile1.Item("MitArt") = "Privatfahrzeug"
            dTabelle.Rows.Add(dZeile1)

            dZeile2 = dTabelle.NewRow
            dZeile2.Item("MitArt") = "Dienstfahrzeug"
            dTabelle.Rows.Add(dZeile2)

            NutzungLookUp.DataSource = dTabelle

        Catch ex As Exception

            ' Errors here and in the other handlers are shown with the full exception text, and
            ' the exception source as the caption.
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)

        End Try


    End Sub

    Private Sub BarNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick

        SetNeu()

    End Sub

    ''' <summary>
    ''' Adds a row only when the grid is committed and no visible data row has an empty Kennzeichen,
    ''' so at most one blank plate can exist at a time.
    ''' </summary>
    Private Sub SetNeu()

        Try

            With GridView1
                Dim myView As DevExpress.XtraGrid.Views.Base.ColumnView = CType(GridControl1.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)

                ' VB's And does not short-circuit, so both PostEditor and UpdateCurrentRow always
                ' run. The method exits if either one reports failure, such as a rejected
                ' duplicate plate.
                If Not (myView.PostEditor() And myView.UpdateCurrentRow) Then Exit Sub

                Dim iEmpty As Integer = 0

                For i As Integer = 0 To .RowCount - 1
                    If Not .IsGroupRow(.GetVisibleRowHandle(i)) And .RowCount > 0 Then
                        ' A DBNull cell gives an empty string from ToString, so a plate that was
                        ' never filled in counts as empty.
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "Kennzeichen").ToString = "" Then
                            iEmpty += 1
                        End If
                    End If
                Next

                If iEmpty > 0 Then
                    XtraMessageBox.Show("Das Feld 'Kennzeichen' darf nicht leer bleiben!")
                    Exit Sub
                End If

                ' AddNewRow focuses the new row, so the following calls fill in defaults
                ' (Dienstfahrzeug, aktiv True) and open the plate editor on that row.
                .AddNewRow()
                .SetRowCellValue(.FocusedRowHandle, .Columns("Nutzungsart"), "Dienstfahrzeug")
                .SetRowCellValue(.FocusedRowHandle, .Columns("aktiv"), True)
                .FocusedColumn = .Columns("Kennzeichen")

                .SelectCell(.FocusedRowHandle, .Columns("Kennzeichen"))
                .ShowEditor()

            End With

        Catch ex As Exception

            XtraMessageBox.Show(Me, ex.ToString, ex.Source)

        End Try

    End Sub

    Private Sub BarDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarDelete.ItemClick

        SetDelete()

    End Sub

    ''' <summary>
    ''' Acts only when the focused row is a data row and the grid has rows, and only after a Yes
    ''' answer. The deletion goes to the bound DataView and reaches the database only through a
    ''' later save.
    ''' </summary>
    Private Sub SetDelete()
        Dim chk_view As GridView
        chk_view = GridView1
        With chk_view

            If Not .IsGroupRow(.FocusedRowHandle) And .RowCount > 0 Then

                Dim r As DialogResult = XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", MessageBoxButtons.YesNo)

                If r = DialogResult.Yes Then

                    .DeleteRow(.FocusedRowHandle)
                    .FocusedColumn = .Columns("Kennzeichen")

                End If

            End If

        End With

    End Sub

    Private Sub BarSchließen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSchließen.ItemClick

        Try

            With GridView1

                ' Groups are expanded first so that rows inside collapsed groups have visible
                ' handles and are included in the empty-plate check. CloseEditor commits the value
                ' still being typed before the check runs.
                .ExpandAllGroups()
                .CloseEditor()

                Dim iEmpty As Integer = 0

                For i As Integer = 0 To .RowCount - 1
                    If Not .IsGroupRow(.GetVisibleRowHandle(i)) And .RowCount > 0 Then
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "Kennzeichen").ToString = "" Then
                            iEmpty += 1
                        End If
                    End If
                Next

                If iEmpty > 0 Then
                    XtraMessageBox.Show("Das Feld 'Kennzeichen' darf nicht leer bleiben!")
                    Exit Sub
                End If


                ' Passing True makes UpdateDatasource close the form with DialogResult OK once the
                ' database update succeeds.
                UpdateDatasource(GridControl1, True)

            End With

        Catch ex As Exception

            XtraMessageBox.Show(Me, ex.ToString, ex.Source)

        End Try

    End Sub

    ''' <summary>
    ''' Both outcomes of Update_DSFahrzeuge reload the grid. Only a successful update with close set
    ''' also hides the form, sets DialogResult OK and closes it.
    ''' </summary>
    Public Sub UpdateDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal close As Boolean)
        Dim myView As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)

        ' If posting the editor or row fails, nothing is saved and FocRH keeps its previous value.
        If Not (myView.PostEditor() And myView.UpdateCurrentRow) Then Exit Sub

        FocRH = myView.FocusedRowHandle

        Try
            If DBDaten.Update_DSFahrzeuge(True) Then

                Fahrzeuge_Load(Me, System.EventArgs.Empty)

                If close Then
                    Me.Opacity = 0.0
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If

            Else

                Fahrzeuge_Load(Me, System.EventArgs.Empty)

            End If

        Catch ex As Exception

            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Setting Opacity to 0 hides the form before it closes. FormClosing then replaces DSFahrzeuge
    ''' once more.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DSFahrzeuge = CreateDSFahrzeuge()
        Me.Opacity = 0.0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    ''' <summary>
    ''' The local GridView1 hides the form's field and refers to whichever view raised the event.
    ''' For example, with rows "A-1" and "B-2", typing "A-1" into the second row matches the first
    ''' row, so the edit is rejected.
    ''' </summary>
    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridView1.ValidatingEditor

        Dim GridView1 As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        'Prüfen, ob Kennzeichen bereits vorhanden ist.
        ValiErr = False

        Try

            With GridView1
                If .FocusedColumn.FieldName = "Kennzeichen" Then

                    Dim iEmpty As Integer = 0

                    For i As Integer = 0 To .RowCount - 1
                        If Not .IsGroupRow(.GetVisibleRowHandle(i)) And .RowCount > 0 And .GetVisibleRowHandle(i) <> .FocusedRowHandle Then
                            If e.Value.ToString = .GetRowCellValue(.GetVisibleRowHandle(i), "Kennzeichen").ToString Then
                                iEmpty += 1
                            End If
                        End If
                    Next

                    ' The edited row itself is skipped; the edit is rejected when any other
                    ' visible row holds the entered plate.
                    If iEmpty > 0 Then
                        ' The flag lets the Escape that undoes this rejected edit skip cancelling
                        ' the whole dialog.
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Dieses Fahrzeug existiert bereits! Mit Esc können Sie die Eingabe rückgängig machen."
                    End If
                End If

            End With

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    Private Sub Fahrzeuge_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape with no pending duplicate error cancels the dialog. Escape after an error only
        ' clears the flag, so the next Escape cancels.
        If e.KeyData = Keys.Escape And ValiErr = False Then
            btn_cancel_Click(Me, System.EventArgs.Empty)
        ElseIf e.KeyData = Keys.Escape Then
            ValiErr = False
        End If

    End Sub


    Private Sub RepKennzeichen_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepKennzeichen.Leave
        Dim edKennzeichen As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)

        With GridView1
            ' The editor's text is written to the Kennzeichen cell and the row is committed as
            ' soon as the editor loses focus.
            .SetRowCellValue(.FocusedRowHandle, .Columns("Kennzeichen"), edKennzeichen.EditValue.ToString)
            .UpdateCurrentRow()
        End With

    End Sub

    Private Sub BarSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSpeichern.ItemClick

        Try

            With GridView1

                .ExpandAllGroups()
                .CloseEditor()

                Dim iEmpty As Integer = 0

                For i As Integer = 0 To .RowCount - 1
                    If Not .IsGroupRow(.GetVisibleRowHandle(i)) And .RowCount > 0 Then
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "Kennzeichen").ToString = "" Then
                            iEmpty += 1
                        End If
                    End If
                Next

                If iEmpty > 0 Then
                    XtraMessageBox.Show("Das Feld 'Kennzeichen' darf nicht leer bleiben!")
                    Exit Sub
                End If


                ' False keeps the form open. The grid reloads and focus returns to the saved row
                ' handle.
                UpdateDatasource(GridControl1, False)

            End With

        Catch ex As Exception

            XtraMessageBox.Show(Me, ex.ToString, ex.Source)

        End Try
    End Sub
End Class
