''' <summary>
''' Lets the user maintain a currency table in a DevExpress grid bound to the default view of table
''' 0 in the shared DBDaten.DSWaehrung dataset. Save and Close first commit the open editor, then
''' reject the whole batch if any visible row has an empty Code or Bezeichnung or a Code of EUR, and
''' otherwise call UpdateDatasource. UpdateDatasource writes through DBDaten.Update_DSWaehrung, then
''' calls the Load handler again to rebind the grid and restore the focused row from FocRH. Cell
''' validation sets ValiErr, which KeyDown reads to decide whether Escape cancels the form. Every
''' close replaces DBDaten.DSWaehrung with the result of DBDaten.CreateDSWaehrung.
''' </summary>
Public Class Fremdwaehrung

#Region "VARIABLEN"

    ''' <summary>
    ''' Set True by GridView1_ValidatingEditor when a Code entry is rejected. The next Escape only
    ''' clears it instead of cancelling the form.
    ''' </summary>
    Private ValiErr As Boolean = False
    ''' <summary>
    ''' Row handle captured by UpdateDatasource before the database write and reapplied by the Load
    ''' handler after the rebind. It starts at 0, the first data row.
    ''' </summary>
    Private FocRH As Integer = 0

#End Region

#Region "FORM"

    ''' <summary>
    ''' Runs on every close: after a save with close=True, and also after btn_cancel_Click, which
    ''' has already reset the dataset once, so that path resets it twice.
    ''' </summary>
    Private Sub Fremdwaehrung_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Zurücksetzen
        DBDaten.DSWaehrung = DBDaten.CreateDSWaehrung()
    End Sub

#End Region

#Region "LOAD"

    ''' <summary>
    ''' Runs once at form load and again from UpdateDatasource after each write, so it must stay
    ''' safe to call repeatedly.
    ''' </summary>
    Private Sub Fremdwaehrung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim tv As DataView = DBDaten.DSWaehrung.Tables(0).DefaultView
            ' With a boolean aktiv column, DESC puts True before False, so active currencies come
            ' first, each group ordered by Code.
            tv.Sort = "aktiv DESC,Code"
            Me.GridControl1.DataSource = tv
            Me.GridView1.FocusedRowHandle = FocRH
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "NEU"

    Private Sub BarNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick
        'Neue Zeile anfügen
        SetNeu()
    End Sub

#End Region

#Region "NEU - SETZEN"

    Private Sub SetNeu()
        Try
            'Lokale variablen declarieren
            Dim myView As DevExpress.XtraGrid.Views.Grid.GridView
            Dim myLview As DevExpress.XtraGrid.Views.Base.ColumnView

            myView = Me.GridView1

            'Welche Ansicht ist ausgewählt?
            myLview = CType(Me.GridControl1.FocusedView, Object)

            'Hat der Benutzer vorher eine Eingabe abgeschlossen
            Dim postsuccess As Boolean
            ' The non-short-circuit And calls both PostEditor and UpdateCurrentRow even if the
            ' first returns False. A new row is added only when both succeed.
            postsuccess = myLview.PostEditor And myLview.UpdateCurrentRow
            If Not postsuccess Then Exit Sub

            'Pruefen, ob Code nicht leer ist
            Dim iCodeEmpty As Integer = 0
            ' GetVisibleRowHandle maps a visible index to a row handle. A DBNull cell gives an
            ' empty string from ToString, so a freshly added row with no Code counts as empty
            ' here.
            For iRow As Integer = 0 To myView.RowCount - 1
                If Not (myView.GetRowCellValue(myView.GetVisibleRowHandle(iRow), "Code")).ToString = "" Then
                Else
                    iCodeEmpty = iCodeEmpty + 1
                End If
            Next

            ' Blocks stacking a second blank row: while any row lacks a Code, no new row is added.
            If iCodeEmpty > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Code' darf nicht leer bleiben!")
                Exit Sub
            End If

            'Neue Zeile hinzufügen
            myView.AddNewRow()
            ' Focuses the Code cell of the new row and opens its editor, so typing goes straight
            ' into the field that ValidatingEditor checks.
            myView.FocusedColumn = myView.Columns("Code")
            myView.SelectCell(myView.FocusedRowHandle, myView.Columns("Code"))
            myView.ShowEditor()


        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "LÖSCHEN"

    Private Sub BarDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarDelete.ItemClick
        'Zeile löschen
        SetDelete()
    End Sub

#End Region

#Region "LÖSCHEN - SETZEN"

    Private Sub SetDelete()
        With Me.GridView1
            ' VB converts True to -1, so this skips group rows. Example: IsGroupRow True gives
            ' CInt -1 and the condition fails.
            If Not CInt(.IsGroupRow(.FocusedRowHandle)) = -1 And .RowCount > 0 Then
                If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ' Only removes the row from the bound view. Nothing here writes to the
                    ' database. That happens on the next Save or Close through UpdateDatasource.
                    .DeleteRow(.FocusedRowHandle)
                    .FocusedColumn = .Columns("Code")
                End If
            End If
        End With
    End Sub

#End Region

#Region "SCHLIEßEN"

    Private Sub BarClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarClose.ItemClick
        Try
            ' CloseEditor commits the value being typed, so the checks below see it.
            With Me.GridView1
                'Edit closen
                .CloseEditor()
                'Pruefen, ob Code nicht leer ist
                Dim iCodeEmpty As Integer = 0
                Dim iBezEmpty As Integer = 0
                Dim iEURChanged As Integer = 0
                For iRow As Integer = 0 To .RowCount - 1
                    If Not (.GetRowCellValue(.GetVisibleRowHandle(iRow), "Code")).ToString = "" Then
                    Else
                        iCodeEmpty = iCodeEmpty + 1
                    End If
                    If Not (.GetRowCellValue(.GetVisibleRowHandle(iRow), "Bezeichnung")).ToString = "" Then
                    Else
                        iBezEmpty = iBezEmpty + 1
                    End If
                    ' Uses ToUpper, so eur or Eur is also caught here, unlike the exact-case test
                    ' in ValidatingEditor. Any visible row with this Code, new or loaded, blocks
                    ' the save.
                    If (.GetRowCellValue(.GetVisibleRowHandle(iRow), "Code")).ToString.ToUpper = "EUR" Then
                        iEURChanged = iEURChanged + 1
                    End If
                Next
                ' Only the first failing check is reported, in the order Code, Bezeichnung, EUR.
                If iCodeEmpty > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Code' darf nicht leer bleiben!")
                    Exit Sub
                End If
                If iBezEmpty > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Bezeichnung' darf nicht leer bleiben!")
                    Exit Sub
                End If
                If iEURChanged > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("'EUR' ist als Währung ist geschüzt!")
                    Exit Sub
                End If
                'Daten in Datenbank updaten
                UpdateDatasource(Me.GridControl1, True)
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "UPDATE"

    ''' <summary>
    ''' Public, with close deciding whether a successful write also ends the dialog with OK. If
    ''' posting the current editor or row fails, it returns without writing or reloading.
    ''' </summary>
    Public Sub UpdateDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal close As Boolean)
        Dim v As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grid.FocusedView, Object)

        If Not (v.PostEditor And v.UpdateCurrentRow) Then Exit Sub

        ' Stored before the write, because the Load handler called below reapplies it after the
        ' rebind.
        FocRH = v.FocusedRowHandle
        Try
            ' Both outcomes reload the grid. Only a True result, combined with close, ends the
            ' form.
            If DBDaten.Update_DSWaehrung(True) Then
                Fremdwaehrung_Load(Me, EventArgs.Empty)
                If close = True Then
                    'Formular unsichtbar machen
                    Me.Opacity = 0.0
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    ' Close raises FormClosing, which replaces DBDaten.DSWaehrung after this
                    ' write.
                    Me.Close()
                End If
            Else
                Fremdwaehrung_Load(Me, EventArgs.Empty)
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

#End Region

#Region "CANCEL"

    ''' <summary>
    ''' Reached from Fremdwaehrung_KeyDown when Escape arrives with no pending validation error. It
    ''' resets the dataset and ends the dialog with Cancel.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        'Zurücksetzen
        DBDaten.DSWaehrung = DBDaten.CreateDSWaehrung()

        'Formular unsichtbar machen
        Me.Opacity = 0.0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

#End Region

#Region "Validating"

    Private Sub GridView1_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridView1.ValidatingEditor
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        ' Cleared on each validation so that only the latest rejection affects Escape.
        ValiErr = False
        Try
            With view
                ' Only Code edits are checked. Other columns pass unvalidated here.
                If CStr(DirectCast(view, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedColumn.FieldName) = "Code" Then
                    Dim iRows As Integer = 0
                    For iRow As Integer = 0 To .RowCount - 1
                        ' Counts every other visible row, the edited one excluded, whose stored Code
                        ' equals the entered text. Any match is rejected.
                        If .GetVisibleRowHandle(iRow) <> .FocusedRowHandle AndAlso e.Value.ToString = (.GetRowCellValue(.GetVisibleRowHandle(iRow), "Code")).ToString Then
                            iRows += 1
                        End If
                    Next
                    ' Exact, case-sensitive match, so eur passes here but is still refused later
                    ' by Save and Close.
                    If e.Value.ToString = "EUR" Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Dieser Währung ist geschützt! Mit Esc können Sie die Eingabe rückgängig machen."
                    End If
                    ' Checked after the EUR test, so its message wins. Example: entering EUR while
                    ' another row already has EUR shows the duplicate text.
                    If iRows > 0 Then
                        ValiErr = True
                        e.Valid = False
                        e.ErrorText = "Diese Währung existiert bereits! Mit Esc können Sie die Eingabe rückgängig machen."
                    End If
                End If
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub Fremdwaehrung_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Example: a rejected entry sets ValiErr, the first Escape the form sees only clears it,
        ' and a second Escape cancels and closes the form.
        If e.KeyData = Windows.Forms.Keys.Escape And ValiErr = False Then
            btn_cancel_Click(Me, System.EventArgs.Empty)
        ElseIf e.KeyData = Windows.Forms.Keys.Escape Then
            ValiErr = False
        End If
    End Sub

#End Region

#Region "Allgemeine Zellwertübergabe"

    Private Sub RepFremdwaehrung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepSymbol.Leave
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Me.GridView1
        Dim editor As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        ' Copies the editor text into the focused row's Symbol cell and commits the row as soon as
        ' the editor loses focus.
        view.SetRowCellValue(view.FocusedRowHandle, view.Columns("Symbol"), editor.EditValue.ToString)
        view.UpdateCurrentRow()
    End Sub

#End Region

#Region "Speichern"

    ''' <summary>
    ''' Same checks as BarClose_ItemClick, but it passes close=False, so after the write the form
    ''' stays open and the grid is reloaded with focus kept via FocRH.
    ''' </summary>
    Private Sub BarSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSave.ItemClick
        Try
            With Me.GridView1
                'Edit closen
                .CloseEditor()

                'Pruefen, ob Code nicht leer ist
                Dim iCodeEmpty As Integer = 0
                Dim iBezEmpty As Integer = 0
                Dim iEURChanged As Integer = 0
                For iRow As Integer = 0 To .RowCount - 1
                    If Not (.GetRowCellValue(.GetVisibleRowHandle(iRow), "Code")).ToString = "" Then
                    Else
                        iCodeEmpty = iCodeEmpty + 1
                    End If
                    If Not (.GetRowCellValue(.GetVisibleRowHandle(iRow), "Bezeichnung")).ToString = "" Then
                    Else
                        iBezEmpty = iBezEmpty + 1
                    End If
                    If (.GetRowCellValue(.GetVisibleRowHandle(iRow), "Code")).ToString.ToUpper = "EUR" Then
                        iEURChanged = iEURChanged + 1
                    End If

                Next

                If iCodeEmpty > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Code' darf nicht leer bleiben!")
                    Exit Sub
                End If
                If iBezEmpty > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das Feld 'Bezeichnung' darf nicht leer bleiben!")
                    Exit Sub
                End If
                If iEURChanged > 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("'EUR' ist als Währung ist geschüzt!")
                    Exit Sub
                End If
                'Daten in Datenbank updaten
                UpdateDatasource(Me.GridControl1, False)
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
#End Region

#Region "Übergabe von RepCode und RepBezeichnung an die GridView"
    Private Sub RepCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepCode.Leave

        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Me.GridView1
        Dim editor As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        ' Same pattern as the Symbol editor: the text is pushed into Code on Leave and the row is
        ' committed.
        view.SetRowCellValue(view.FocusedRowHandle, view.Columns("Code"), editor.EditValue.ToString)
        view.UpdateCurrentRow()

    End Sub
    Private Sub RepBezeichnung_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepBezeichnung.Leave

        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Me.GridView1
        Dim editor As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        ' Same pattern for Bezeichnung, so a value typed there is in the row before Save or Close
        ' checks for empty cells.
        view.SetRowCellValue(view.FocusedRowHandle, view.Columns("Bezeichnung"), editor.EditValue.ToString)
        view.UpdateCurrentRow()

    End Sub
#End Region

#Region "Repository Event Checked"
    Private Sub RepAktiv_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepAktiv.CheckedChanged

        Try
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Me.GridView1
            Dim editor As DevExpress.XtraEditors.CheckEdit = CType(sender, DevExpress.XtraEditors.CheckEdit)
            ' Both branches write the editor's Checked state into Aktiv and commit the row. Errors
            ' go to DBDaten.Alert rather than a message box.
            If editor.Checked = False Then
                view.SetRowCellValue(view.FocusedRowHandle, view.Columns("Aktiv"), False)
                view.UpdateCurrentRow()
            Else
                view.SetRowCellValue(view.FocusedRowHandle, view.Columns("Aktiv"), True)
                view.UpdateCurrentRow()
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub
#End Region

End Class
