' Lets the user edit a grid of cost centres bound to the shared table DBDaten.DSKost2.Tables(0),
' with columns Bez, KstNr, Kuerzel, Aktiv and Zwingend. Load rebuilds DSKost2 and binds it, and
' the toolbar buttons then add or remove rows in memory. Saving runs Speichern to validate and
' then UpdateDatasource to write through DBDaten and reload the grid. Closing or cancelling
' replaces DSKost2 with a newly created set, so edits that were never saved do not stay in the
' shared DBDaten copy.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors

Public Class Kostst2

    ''' <summary>
    ''' Escape cancels the form only while this is False.
    ''' </summary>
    Private ValiErr As Boolean = False
    ''' <summary>
    ''' Row handle captured just before a save, so the reload in Fahrzeuge_Load can put focus back
    ''' on the same row; it is 0 on first open.
    ''' </summary>
    Private FocRH As Integer = 0

    Private Sub Belegarten_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs after every close, including save-and-close, and leaves DBDaten.DSKost2 as a newly
        ' created set.
        DBDaten.DSKost2 = DBDaten.CreateDSkost2()
    End Sub

    ''' <summary>
    ''' Also called directly by UpdateDatasource after each save attempt, so it has to be safe to
    ''' run again on an open form.
    ''' </summary>
    Private Sub Fahrzeuge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            DBDaten.DSKost2 = DBDaten.CreateDSkost2()

            Dim dv As New GridDataView(DBDaten.DSKost2.Tables(0))
            ' An empty filter shows every row, which the duplicate counting in Speichern relies
            ' on.
            dv.InternalRowFilter = ""
            GridControl1.DataSource = dv
            GridView1.FocusedRowHandle = FocRH
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub BarNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarNeu.ItemClick
        SetNeu()
    End Sub

    Private Sub SetNeu()
        Try
            With GridView1
                ' Without grouping, visible indexes 0 to RowCount-1 are all data rows, so the loop
                ' below never meets a group row.
                .ClearGrouping()

                Dim CV As Views.Base.ColumnView = DirectCast(Me.GridControl1.FocusedView, Views.Base.ColumnView)
                ' VB's And does not short-circuit, so the pending editor value is posted and the
                ' row is committed; if either step fails, no row is added.
                If Not (CV.PostEditor() And CV.UpdateCurrentRow()) Then
                    Exit Sub
                End If

                Dim leer As Integer = 0
                Dim x As Integer

                For x = 0 To .RowCount - 1
                    ' A DBNull Bez turns into an empty string here, so an earlier new row left
                    ' unnamed also blocks adding another.
                    If .GetRowCellValue(.GetVisibleRowHandle(x), "Bez").ToString = "" Then
                        leer += 1
                    End If
                Next
                If leer > 0 Then
                    XtraMessageBox.Show("Das Feld 'Bezeichnung' darf nicht leer bleiben!")
                    Exit Sub
                End If

                ' The new row starts active and not mandatory, and the cursor opens on Bez so that
                ' a name is entered first.
                .AddNewRow()
                .SetRowCellValue(.FocusedRowHandle, .Columns("Aktiv"), True)
                .SetRowCellValue(.FocusedRowHandle, .Columns("Zwingend"), False)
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
                Dim wert As String
                ' IsGroupRow True converts to -1, so True gives (-1 = -1) = False, which is False;
                ' the branch only runs for a data row while the grid has rows.
                If CType(.IsGroupRow(.FocusedRowHandle), Integer) = -1 = False And .RowCount > 0 Then
                    wert = .GetRowCellDisplayText(.FocusedRowHandle, .Columns("KstNr")).ToString
                    ' No KstNr means the row has no number that trips or postings could refer to,
                    ' so it is removed without asking and without the reference checks.
                    If wert = "" Then
                        .DeleteRow(.FocusedRowHandle)
                        Exit Sub
                    End If

                    If XtraMessageBox.Show(Me, "Möchten Sie die Zeile löschen?", "Zeile löschen...", MessageBoxButtons.YesNo) <> System.Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If

                    ' Apostrophes are doubled so the number stays one string literal in the
                    ' DataTable filter; a cost centre used by any trip in DSReisen cannot be
                    ' removed.
                    Dim dr() As DataRow = DBDaten.DSReisen.Tables(0).Select("Kost2 = '" & wert.Replace("'", "''") & "'")
                    If dr.Length > 0 Then
                        XtraMessageBox.Show(Me, "Mit dieser Kostenstelle wurden bereits Reisen erfasst." & Chr(13) & Chr(10) & _
                            "Die Kostenstelle kann daher nicht gelöscht werden!")
                        Exit Sub
                    End If

                    Dim DS As New DataSet
                    ' The same check against the automatic postings table, this time through a
                    ' query on Daten.ConnReisen.
                    DS = DBDaten.CreateDS(Daten.ConnReisen, "SELECT * FROM automatischeKontierung WHERE Kost2 = '" & wert.Replace("'", "''") & "'")
                    If DS.Tables(0).Rows.Count > 0 Then
                        XtraMessageBox.Show(Me, "Mit dieser Kostenstelle wurden bereits Kontierungen erfasst, eine Löschung ist daher nicht möglich!")
                        Exit Sub
                    End If

                    If CType(.IsGroupRow(.FocusedRowHandle), Integer) = -1 = False And .RowCount > 0 Then
                        If .RowCount > 0 Then
                            ' The removal reaches the database only when a later save calls
                            ' Update_DSKost2.
                            .DeleteRow(.FocusedRowHandle)
                            .FocusedColumn = .Columns("Kennzeichen")
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Commits the open editor, writes DSKost2 and, only if that write succeeds, DBDaten's settings
    ''' set too; the grid is reloaded in both cases, and _close decides whether the form then ends
    ''' with OK.
    ''' </summary>
    Sub UpdateDatasource(ByVal grid As GridControl, Optional ByVal _close As Boolean = True)

        Dim view As Views.Base.ColumnView = CType(grid.FocusedView, Views.Base.ColumnView)
        If Not (view.PostEditor() And view.UpdateCurrentRow()) Then
            Exit Sub
        End If

        ' Captured before the reload, which replaces the data source and would otherwise reset
        ' focus.
        FocRH = view.FocusedRowHandle

        Try
            If DBDaten.Update_DSKost2(True) Then
                DBDaten.Update_DSEinstellungen(True)
                Fahrzeuge_Load(Me, EventArgs.Empty)
                If _close = True Then
                    ' The form is made invisible first, so the user does not see it redraw while
                    ' it closes.
                    Me.Opacity = 0
                    Me.DialogResult = DialogResult.OK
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
    ''' No Handles clause: it is reached only through the Escape key, and it drops unsaved edits and
    ''' returns Cancel.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As Object, ByVal e As EventArgs)
        DBDaten.DSKost2 = DBDaten.CreateDSkost2()
        Me.Opacity = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Fahrzeuge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyData = Keys.Escape And ValiErr = False Then
            btn_cancel_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Only validates and never writes; it returns True when the save may go ahead, and it shows
    ''' the first problem it finds.
    ''' </summary>
    Private Function Speichern() As Boolean
        Try
            With GridView1
                ' Expanding groups makes every data row visible to the loop.
                .ExpandAllGroups()

                Dim CV As Views.Base.ColumnView = DirectCast(Me.GridControl1.FocusedView, Views.Base.ColumnView)
                If Not (CV.PostEditor() And CV.UpdateCurrentRow()) Then
                    Return False
                End If

                Dim leer As Integer = 0
                Dim gleich As Integer = 0
                Dim gleichnr As Integer = 0
                Dim gleichKrz As Integer = 0
                Dim x As Integer, y As Integer, zeilen As Integer

                For x = 0 To .RowCount - 1
                    ' Group rows are skipped, so zeilen counts only data rows and is the baseline
                    ' for the duplicate checks.
                    If CType(.IsGroupRow(.GetVisibleRowHandle(x)), Integer) = -1 = False And .RowCount > 0 Then
                        zeilen += 1
                        Try
                            ' A KstNr that cannot convert to Integer, for example "A1" or a
                            ' DBNull, throws; the save is refused with a message instead.
                            y = CType(.GetRowCellValue(.GetVisibleRowHandle(x), "KstNr"), Integer)
                        Catch ex As Exception
                            XtraMessageBox.Show("Die Kostenstelle kann nur eine Zahl sein!")
                            Return False
                        End Try

                        If .GetRowCellValue(.GetVisibleRowHandle(x), "Bez").ToString = "" Then
                            leer += 1
                        End If
                        ' DataTable.Select without a row-state argument ignores rows marked
                        ' deleted, so rows removed with the delete button don't count as
                        ' duplicates.
                        Dim dr() As DataRow = DBDaten.DSKost2.Tables(0).Select("Bez = '" & .GetRowCellValue(.GetVisibleRowHandle(x), "Bez").ToString.Replace("'", "''") & "'")
                        For Each r As DataRow In dr
                            gleich += 1
                        Next
                        ' Same per-row match counting as for Bez, applied to the cost centre
                        ' number.
                        Dim dr_st() As DataRow = DBDaten.DSKost2.Tables(0).Select("KstNr = '" & .GetRowCellValue(.GetVisibleRowHandle(x), "KstNr").ToString.Replace("'", "''") & "'")
                        For Each r_st As DataRow In dr_st
                            gleichnr += 1
                        Next
                        ' Same counting for Kuerzel, compared against the whole table.
                        Dim dr_krz() As DataRow = DBDaten.DSKost2.Tables(0).Select("Kuerzel = '" & .GetRowCellValue(.GetVisibleRowHandle(x), "Kuerzel").ToString.Replace("'", "''") & "'")
                        For Each r_krz As DataRow In dr_krz
                            gleichKrz += 1
                        Next
                    End If
                Next

                If leer > 0 Then
                    XtraMessageBox.Show("Das Feld 'Bezeichnung' darf nicht leer bleiben!")
                    Return False
                End If

                ' Every row matches at least itself, so unique names give exactly one hit per row
                ' and the sum equals the number of data rows. Any duplicate pushes it higher: with 3 rows, two
                ' named "A", the count is 2+2+1 = 5 > 3. This relies on the grid showing every row
                ' of DSKost2.Tables(0).
                If gleich > zeilen Then
                    XtraMessageBox.Show("Doppelte Bezeichnungen sind nicht zugelassen!")
                    Return False
                End If

                If gleichnr > zeilen Then
                    XtraMessageBox.Show("Doppelte Kostenstellen sind nicht zugelassen!")
                    Return False
                End If

                If gleichKrz > zeilen Then
                    XtraMessageBox.Show("Doppelte Kürzel sind nicht zugelassen!")
                    Return False
                End If
                Return True
            End With
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            Return False
        End Try
    End Function

    Private Sub BarSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarSave.ItemClick
        ' Save keeps the form open so editing can continue on the reloaded grid.
        If Speichern() Then
            UpdateDatasource(GridControl1, False)
        End If
    End Sub

    Private Sub BarClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarClose.ItemClick
        ' Close saves with the same validation and then ends the form with OK; if validation
        ' fails, the form stays open.
        If Speichern() Then
            UpdateDatasource(GridControl1, True)
        End If
    End Sub

End Class
