' Lets the user edit a list of document types (the Belegart column) in a DevExpress grid bound to
' the shared DSBelegarten dataset, with a cost-type lookup filled from the SKR database. Save and
' Close first check every visible row for an empty or "Fahrtkosten" entry, then pass the grid to
' UpdateDatasource. UpdateDatasource commits the edit, calls Update_DSBelegarten and reloads
' through Belegarten_Load. The editor validator and the Escape handler share ValiErr, so Escape
' after a rejected entry does not cancel the form. Every close rebuilds DSBelegarten with
' CreateDSBelegarten.
Imports DevExpress.XtraEditors

Public Class Belegarten
    ''' <summary>
    ''' Set to True when the validator rejects an entry, so the next Escape only clears it instead
    ''' of cancelling the form.
    ''' </summary>
    Dim ValiErr As Boolean = False

    Private Sub Belegarten_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' This runs on every close, including the close with OK after a successful save.
        DSBelegarten = CreateDSBelegarten()
    End Sub

    Private Sub Belegarten_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'LookUpKostenart holen
            Dim Ds_SKR As New DataSet
            ' The three named Sachkonto values never appear in the lookup. If this fails, only the
            ' lookup stays empty, and the grid binding below still runs.
            Ds_SKR = CreateDS(ConnSKR, "Select * from GGKTO Where Sachkonto <> 'Verpflegung' and Sachkonto <> 'Fahrtkosten' and Sachkonto <> 'verrechnete Sachbezüge' order by Sachkonto")
            LookUpKostenart.DataSource = Ds_SKR.Tables(0)
        Catch ex As Exception
            Alert("Die Datenbank 'SKR.rkdb' wurde in Ihrem Installationsordner " & _
            Application.StartupPath & " nicht gefunden." & vbNewLine & "Bitte kontaktieren Sie den Support!", "SKR.rkdb wurde nicht gefunden")
        End Try


        Try
            ' UpdateDatasource also calls this after a save, so it rebinds the grid and refocuses
            ' the row handle kept in FocRH. On the first load FocRH is 0.
            Dim dv_BA As DataView = DSBelegarten.Tables(0).DefaultView
            GridControl1.DataSource = dv_BA
            GridView1.FocusedRowHandle = FocRH
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick
        SetNeu()
    End Sub
    Private Sub SetNeu()
        Try
            With GridView1
                Dim cv As DevExpress.XtraGrid.Views.Base.ColumnView = GridControl1.FocusedView
                ' Because And is used rather than AndAlso, UpdateCurrentRow runs even when
                ' PostEditor returns False. A row is added only when both calls return True.
                If cv.PostEditor And cv.UpdateCurrentRow Then

                    'Wenn Feld Beleg = ''
                    Dim BL As Integer = 0
                    ' A new row is refused while any visible row has an empty Belegart, so a blank
                    ' row that was added earlier blocks adding another.
                    For i As Integer = 0 To .RowCount - 1
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "Belegart").ToString = "" Then
                            BL = BL + 1
                        End If
                    Next
                    If BL > 0 Then
                        XtraMessageBox.Show("Das Feld 'Belegarten' darf nicht leer bleiben!")
                        Exit Sub
                    End If


                    ' The new row's Belegart cell gets focus and an open editor, so typing goes
                    ' straight into it.
                    .AddNewRow()
                    .FocusedColumn = .Columns("Belegart")
                    .SelectCell(.FocusedRowHandle, .Columns("Belegart"))
                    .ShowEditor()

                End If
            End With

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


    Private Sub BarDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarDelete.ItemClick
        SetDelete()
    End Sub
    Private Sub SetDelete()
        With GridView1
            ' CInt turns True into -1, so nothing is deleted when the focused row is a group row
            ' or when the grid has no rows.
            Dim Loeschen As Integer = CInt((.IsGroupRow(.FocusedRowHandle)))
            If Loeschen <> -1 And .RowCount > 0 Then
                If XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    .DeleteRow(.FocusedRowHandle)
                    .FocusedColumn = .Columns("Belegart")
                End If
            End If
        End With
    End Sub

    Private Sub BarClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarClose.ItemClick
        Try
            With GridView1
                .CloseEditor()
                Dim vs As Integer = 0
                Dim fa As Integer = 0
                ' Every visible row is checked before saving. An empty entry is reported ahead of
                ' a "Fahrtkosten" entry, and either one stops the save.
                For i As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(.GetVisibleRowHandle(i), "Belegart").ToString = "" Then vs = vs + 1
                    If .GetRowCellValue(.GetVisibleRowHandle(i), "Belegart").ToString = "Fahrtkosten" Then fa = fa + 1
                Next
                If vs > 0 Then
                    XtraMessageBox.Show("Das Feld 'Belegarten' darf nicht leer bleiben!")
                ElseIf fa > 0 Then
                    XtraMessageBox.Show("'Fahrtkosten' ist als Belegtext geschüzt!")
                Else
                    UpdateDatasource(Me.GridControl1, True)
                End If
            End With

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Holds the focused row handle taken just before a save, so the reload in Belegarten_Load can
    ''' put focus back on that row.
    ''' </summary>
    Dim FocRH As Integer = 0
    Sub UpdateDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal close As Boolean)
        Dim cv As DevExpress.XtraGrid.Views.Base.ColumnView = grid.FocusedView
        ' The save stops here if the editor value cannot be posted or the current row cannot be
        ' committed.
        If Not (cv.PostEditor And cv.UpdateCurrentRow) Then
            Return
        End If
        FocRH = cv.FocusedRowHandle

        Try
            ' The grid is reloaded whichever result Update_DSBelegarten returns. The form closes
            ' with OK only when that result is True and close was passed.
            If Update_DSBelegarten(True) Then
                Belegarten_Load(Me, EventArgs.Empty)
                If close = True Then
                    Me.Opacity = 0
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
            Else
                Belegarten_Load(Me, EventArgs.Empty)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


    ''' <summary>
    ''' No Handles clause is attached, so it runs only through the Escape handler. It returns
    ''' Cancel.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DSBelegarten = CreateDSBelegarten()
        Me.Opacity = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridView1.ValidatingEditor
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ValiErr = False
        Try
            With view
                If .FocusedColumn.FieldName = "Belegart" Then
                    Dim vs As Integer = 0
                    For i As Integer = 0 To .RowCount - 1
                        ' The entered text is compared with the Belegart of every other visible
                        ' row. The focused row is skipped, so keeping its own value is not counted
                        ' as a duplicate.
                        If .GetVisibleRowHandle(i) <> .FocusedRowHandle AndAlso e.Value.ToString() = .GetRowCellValue(.GetVisibleRowHandle(i), "Belegart").ToString() Then vs = vs + 1
                    Next

                    ' Both checks run. When the text is "Fahrtkosten" and also a duplicate, the
                    ' duplicate message is shown because it is assigned last.
                    If e.Value.ToString() = "Fahrtkosten" Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Dieser Belegtext ist geschützt! Mit Esc können Sie die Eingabe rückgängig machen."
                    End If

                    ' Rejected when another visible row holds the entered text.
                    If vs > 0 Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Diese Belegart existiert bereits! Mit Esc können Sie die Eingabe rückgängig machen."
                    End If
                End If
            End With

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Belegarten_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape with no pending rejection cancels the form. Escape after a rejection only resets
        ' ValiErr, leaving the form open.
        If e.KeyData = Keys.Escape Then
            If ValiErr = False Then
                btn_cancel_Click(Me, EventArgs.Empty)
            Else
                ValiErr = False
            End If
        End If
    End Sub

    Private Sub RepBelegart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepBelegart.Leave
        With GridView1
            Dim te As DevExpress.XtraEditors.TextEdit = sender
            ' When the editor loses focus, its text is written into the focused row's Belegart
            ' cell and the row is committed.
            .SetRowCellValue(.FocusedRowHandle, .Columns("Belegart"), te.EditValue.ToString)
            .UpdateCurrentRow()
        End With

    End Sub

    ''' <summary>
    ''' The checks are the same as for Close, but close is False, so the form stays open after
    ''' saving.
    ''' </summary>
    Private Sub BarSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSave.ItemClick
        Try
            With GridView1
                .CloseEditor()
                Dim vs As Integer = 0
                Dim fa As Integer = 0
                For i As Integer = 0 To .RowCount - 1
                    If .GetRowCellValue(.GetVisibleRowHandle(i), "Belegart").ToString = "" Then vs = vs + 1
                    If .GetRowCellValue(.GetVisibleRowHandle(i), "Belegart").ToString = "Fahrtkosten" Then fa = fa + 1
                Next
                If vs > 0 Then
                    XtraMessageBox.Show("Das Feld 'Belegarten' darf nicht leer bleiben!")
                ElseIf fa > 0 Then
                    XtraMessageBox.Show("'Fahrtkosten' ist als Belegtext geschüzt!")
                Else
                    UpdateDatasource(Me.GridControl1, False)
                End If
            End With

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
End Class
