' Lets the user maintain cost centres in a DevExpress grid bound to the first table of the shared
' DSKost1 data set. The toolbar adds rows with default flags and deletes rows that no trip in
' DSReisen and no automatic posting entry refers to. Saving first runs Speichern, which rejects
' non-numeric numbers, empty descriptions and duplicates. Only if that passes does
' UpdateDatasource write through Update_DSKost1 and Update_DSEinstellungen and reload the grid,
' with FocRH carrying the focused row across the reload. Closing the form or pressing Escape
' reassigns DSKost1 from CreateDSkost1 again.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Public Class Kostst1

    ''' <summary>
    ''' While this is True, Escape does not trigger the cancel path in Fahrzeuge_KeyDown.
    ''' </summary>
    Private ValiErr As Boolean = False
    ''' <summary>
    ''' Row handle focused after each load; UpdateDatasource stores the current handle here before
    ''' reloading, and the initial 0 focuses the first row.
    ''' </summary>
    Private FocRH As Integer = 0
    Private Sub Belegarten_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whichever button or key closed the form, so DSKost1 is reassigned
        ' from CreateDSkost1 each time.
        DSKost1 = CreateDSkost1()

    End Sub

    ''' <summary>
    ''' Also called directly by UpdateDatasource to rebind after saving; each call replaces DSKost1
    ''' and wraps its first table in a new GridDataView with no row filter.
    ''' </summary>
    Private Sub Fahrzeuge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            DSKost1 = CreateDSkost1()
            Dim DV As GridDataView = New GridDataView(DSKost1.Tables(0))
            DV.InternalRowFilter = ""
            GridControl1.DataSource = DV

            ' Restores the position stored in FocRH, so a save returns the user to the row they
            ' were on.
            GridView1.FocusedRowHandle = FocRH

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub
    ''' <summary>
    ''' Eine neue Kostenstelle anlegen
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BarNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick
        SetNeu()
    End Sub
    Private Sub SetNeu()
        Try
            With GridView1

                Dim leer As Integer
                'Gruppierung aufheben
                .ClearGrouping()
                ' VB's And evaluates both calls, so the pending editor value is posted and the
                ' current row committed; if either fails, no new row is added.
                Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = GridControl1.FocusedView
                If Not (view.PostEditor() And view.UpdateCurrentRow()) Then Exit Sub

                Dim i As Integer

                'Prüfen ob bereits ein Eintrag leer ist
                leer = 0
                ' Grouping was cleared just above, so each visible row index maps to a data row.
                ' One row with an empty Bez is enough to block adding another.
                For i = 0 To .RowCount() - 1
                    If .GetRowCellValue(.GetVisibleRowHandle(i), "Bez").ToString = "" Then leer = leer + 1
                Next i
                If leer > 0 Then
                    XtraMessageBox.Show("Das Feld 'Bezeichnung' darf nicht leer bleiben!")
                    Exit Sub
                End If

                'Neue Kostenstelle
                .AddNewRow()
                ' New rows start active and not mandatory; the Bez editor is then opened because
                ' that field is required by the save check.
                .SetRowCellValue(.FocusedRowHandle, .Columns("Aktiv"), True) '1
                .SetRowCellValue(.FocusedRowHandle, .Columns("Zwingend"), False) '0

                .FocusedColumn = .Columns("Bez")
                .ShowEditor()
            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub
    Private Sub BarDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarDelete.ItemClick
        SetDelete()
    End Sub

    Private Sub SetDelete()
        Try
            With GridView1
                ' IsGroupRow(...) = True yields a Boolean, and VB's True equals -1, so the test
                ' holds for a focused data row when the grid has any rows.
                If Not .IsGroupRow(.FocusedRowHandle) = True = -1 And .RowCount > 0 Then
                    'Fokusierte Zeile löschen
                    Dim _kost1 As String = .GetRowCellDisplayText(.FocusedRowHandle, .Columns("KstNr")).ToString
                    ' An empty KstNr marks a row that has never been filled in, so it is removed
                    ' at once without confirmation or reference checks.
                    If _kost1 = "" Then
                        .DeleteRow(.FocusedRowHandle)
                        Exit Sub
                    End If
                    If XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then


                        Dim row As DataRow()
                        ' Searches the already loaded trip table for trips booked on this cost
                        ' centre; single quotes are doubled so the value stays a valid filter
                        ' literal.
                        row = DSReisen.Tables(0).Select("Kost1 = '" & _kost1.Replace("'", "''") & "'")
                        If row.Length > 0 Then
                            XtraMessageBox.Show(Me, "Mit dieser Kostenstelle wurden bereits Reisen erfasst." & vbCrLf & "Die Kostenstelle kann daher nicht gelöscht werden!")
                        Else
                            Dim kontierung As DataSet = New DataSet
                            ' A second check queries the automatischeKontierung table over
                            ' ConnReisen; either kind of reference blocks the deletion.
                            kontierung = CreateDS(ConnReisen, "SELECT * FROM automatischeKontierung WHERE Kost1 = '" & _kost1.Replace("'", "''") & "'")
                            If kontierung.Tables(0).Rows.Count > 0 Then
                                XtraMessageBox.Show(Me, "Mit dieser Kostenstelle wurden bereits Kontierungen erfasst, eine Löschung ist daher nicht möglich!")
                                Exit Sub
                            End If

                            If Not .IsGroupRow(.FocusedRowHandle) = True = -1 And .RowCount > 0 Then
                                If .RowCount > 0 Then
                                    ' The row leaves the bound data only; nothing is written until
                                    ' the user saves through UpdateDatasource.
                                    .DeleteRow(.FocusedRowHandle)
                                    .FocusedColumn = .Columns("Kennzeichen")
                                End If
                            End If
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Posts pending edits, then writes through Update_DSKost1. Only if that reports success are
    ''' the settings written and, when _close is True, the form closed with OK. In both cases the
    ''' grid is reloaded via Fahrzeuge_Load.
    ''' </summary>
    Public Sub UpdateDatasource(ByVal grid As DevExpress.XtraGrid.GridControl, Optional ByVal _close As Boolean = True)
        'Update Datasource
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = grid.FocusedView
        If Not (view.PostEditor() And view.UpdateCurrentRow()) Then Exit Sub

        ' Stored before the reload so Fahrzeuge_Load can put focus back on this row.
        FocRH = view.FocusedRowHandle
        Try
            If Update_DSKost1(True) Then
                Update_DSEinstellungen(True)
                Fahrzeuge_Load(Me, EventArgs.Empty)

                If _close Then
                    Me.Opacity = 0
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Else
                Fahrzeuge_Load(Me, EventArgs.Empty)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Has no Handles clause and runs from Fahrzeuge_KeyDown on Escape. It reassigns DSKost1, hides
    ''' the form and closes it with Cancel, after which FormClosing reassigns DSKost1 once more.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DSKost1 = CreateDSkost1()
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Fahrzeuge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = Windows.Forms.Keys.Escape And Not ValiErr = True Then

            btn_cancel_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Speichern-Funktion
    ''' Prüfung auf doppelte Einträge und falsche Eingaben
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Speichern() As Boolean
        ' Returns True only when every check passes. The Catch shows the error and falls through
        ' to End Function, so the function then returns False, the Boolean default.
        Try
            With GridView1

                'Alle Gruppen aufklappen
                .ExpandAllGroups()

                ' Groups were expanded first so rows inside collapsed groups count as visible rows
                ' and are checked too.
                Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = GridControl1.FocusedView
                If Not (view.PostEditor() And view.UpdateCurrentRow()) Then Return False

                Dim leer As Integer
                Dim dv1 As Integer
                Dim dv2 As Integer
                Dim dv3 As Integer
                Dim i As Integer
                Dim kstNr As Integer
                Dim zeilen As Integer

                'Prüfen ob Einträge leer oder doppelt sind
                leer = 0
                dv1 = 0
                dv2 = 0
                dv3 = 0
                For i = 0 To .RowCount() - 1
                    ' Group rows are skipped and not counted in zeilen, the number of data rows
                    ' the duplicate counts are compared with.
                    If Not .IsGroupRow(.GetVisibleRowHandle(i)) = True = -1 And .RowCount > 0 Then
                        zeilen += 1
                        Try
                            ' CInt throws for a value that is not numeric, such as an empty cell,
                            ' which ends the save with a message.
                            kstNr = CInt(.GetRowCellValue(.GetVisibleRowHandle(i), "KstNr"))
                        Catch ex As Exception
                            XtraMessageBox.Show("Die Kostenstelle kann nur eine Zahl sein!")
                            Return False
                        End Try
                        If .GetRowCellValue(.GetVisibleRowHandle(i), "Bez").ToString = "" Then leer = leer + 1
                        ' Counts table rows sharing this row's Bez. DataTable.Select skips deleted
                        ' rows by default, so rows removed before saving do not add to the count.
                        For Each row As DataRow In DSKost1.Tables(0).Select("Bez = '" & _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "Bez").ToString.Replace("'", "''") & "'")
                            dv1 = dv1 + 1
                        Next row

                        ' KstNr is compared as a quoted literal without escaping; the same value
                        ' has just passed CInt.
                        For Each row As DataRow In DSKost1.Tables(0).Select("KstNr = '" & _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "KstNr").ToString & "'")
                            dv2 = dv2 + 1
                        Next row

                        ' Kuerzel is escaped like Bez because it is free text.
                        For Each row As DataRow In DSKost1.Tables(0).Select("Kuerzel = '" & _
                            .GetRowCellValue(.GetVisibleRowHandle(i), "Kuerzel").ToString.Replace("'", "''") & "'")
                            dv3 = dv3 + 1
                        Next row
                    End If
                Next i
                If leer > 0 Then
                    XtraMessageBox.Show("Das Feld 'Bezeichnung' darf nicht leer bleiben!")
                    Return False
                End If

                ' Each row's own value matches itself once, so with unique values the match count
                ' equals the number of data rows; any duplicate pushes it higher. Example: three rows, two named
                ' alike, give 2 + 2 + 1 = 5 > 3.
                If dv1 > zeilen Then
                    XtraMessageBox.Show("Doppelte Bezeichnungen sind nicht zugelassen!")
                    Return False
                End If

                If dv2 > zeilen Then
                    XtraMessageBox.Show("Doppelte Kostenstellen sind nicht zugelassen!")
                    Return False
                End If

                If dv3 > zeilen Then
                    XtraMessageBox.Show("Doppelte Kürzel sind nicht zugelassen!")
                    Return False
                End If

            End With

            Return True
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Function

    Private Sub BarSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSave.ItemClick
        ' Passes False for _close, so the data is saved and the form stays open.
        If Speichern() Then UpdateDatasource(Me.GridControl1, False)
    End Sub

    Private Sub BarClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarClose.ItemClick
        ' Saves and closes with OK; a failed check leaves the form open with the data unsaved.
        If Speichern() Then UpdateDatasource(Me.GridControl1)
    End Sub
End Class
