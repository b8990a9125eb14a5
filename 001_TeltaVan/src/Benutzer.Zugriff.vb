' This part of the Benutzer form edits a user's access rights and owner list. Each row of dsRechte
' carries a CheckPT flag for one MC code. The admin and full-access boxes set every flag and lock
' the column; otherwise the checked codes are joined into a comma-separated string in _Zugriff_RK,
' where "Vollzugriff" stands for all codes. BenutzerJump copies another user's string from
' DSBenutzer back into flags, and chkPermanent records that user's name in RechteVon of the
' focused GridView1 row. The Owner check list is built from DSMitarbeiter and mirrored as ",
' "-joined text in _x_owner, with _checkaction guarding the sync.
Imports DevExpress.Data
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System.Data.OleDb

Partial Public Class Benutzer
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Admin takes precedence over full access. Admin sets every flag, locks the column, disables
    ''' chkPermanent and clears BenutzerJump. Full access alone sets the flags and locks the column
    ''' but leaves chkPermanent as it is. With neither box checked, all flags are cleared and
    ''' editing is enabled again.
    ''' </summary>
    Private Sub _IstAdmin_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _IstAdmin_RK.MouseUp
        Try
            If _IstAdmin_RK.Checked = True Then
                _Zugriff_RK.EditValue = "Vollzugriff"
                For Each row As DataRow In dsRechte.Tables(0).Rows
                    row("CheckPT") = True
                Next
                ' The rows were changed directly on the DataTable, so the grid is refreshed to
                ' show the new flags.
                Me.GridControl2.RefreshDataSource()
                GridView2.Columns.Item("CheckPT").OptionsColumn.AllowEdit = False
                chkPermanent.Checked = False
                chkPermanent.Enabled = False
                ' Clearing BenutzerJump raises BenutzerJump_EditValueChanged, which looks up a
                ' user with an empty Name. It changes nothing unless such a row exists.
                BenutzerJump.EditValue = ""
            ElseIf _IstVollzugriff_RK.Checked = True Then
                _Zugriff_RK.EditValue = "Vollzugriff"
                For Each row As DataRow In dsRechte.Tables(0).Rows
                    row("CheckPT") = True
                Next
                Me.GridControl2.RefreshDataSource()
                GridView2.Columns.Item("CheckPT").OptionsColumn.AllowEdit = False
            Else
                _Zugriff_RK.EditValue = String.Empty
                For Each row As DataRow In dsRechte.Tables(0).Rows
                    row("CheckPT") = False
                Next
                Me.GridControl2.RefreshDataSource()
                GridView2.Columns.Item("CheckPT").OptionsColumn.AllowEdit = True
                chkPermanent.Enabled = True
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors the admin handler with the roles reversed: here the full-access branch disables
    ''' chkPermanent and clears BenutzerJump, while the admin branch only sets flags and locks the
    ''' column.
    ''' </summary>
    Private Sub _IstVollzugriff_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _IstVollzugriff_RK.MouseUp
        Try
            If _IstAdmin_RK.Checked = True Then
                _Zugriff_RK.EditValue = "Vollzugriff"
                For Each row As DataRow In dsRechte.Tables(0).Rows
                    row("CheckPT") = True
                Next
                Me.GridControl2.RefreshDataSource()
                GridView2.Columns.Item("CheckPT").OptionsColumn.AllowEdit = False
            ElseIf _IstVollzugriff_RK.Checked = True Then
                _Zugriff_RK.EditValue = "Vollzugriff"
                For Each row As DataRow In dsRechte.Tables(0).Rows
                    row("CheckPT") = True
                Next
                Me.GridControl2.RefreshDataSource()
                GridView2.Columns.Item("CheckPT").OptionsColumn.AllowEdit = False
                chkPermanent.Checked = False
                chkPermanent.Enabled = False
                BenutzerJump.EditValue = ""
            Else
                _Zugriff_RK.EditValue = String.Empty
                For Each row As DataRow In dsRechte.Tables(0).Rows
                    row("CheckPT") = False
                Next
                Me.GridControl2.RefreshDataSource()
                GridView2.Columns.Item("CheckPT").OptionsColumn.AllowEdit = True
                chkPermanent.Enabled = True
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub btn_mail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_mail.Click
        Try
            ' The address text is appended to "mailto:" as it stands, so an empty field still
            ' opens the default mail handler with no recipient.
            System.Diagnostics.Process.Start("mailto:" & _Email.Text.ToString())
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub CheckEdit1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit1.EditValueChanged
        Try
            ' While access is "Vollzugriff", the string must stay that keyword rather than a list
            ' of codes, so no rebuild is done.
            If _Zugriff_RK.Text.ToString = "Vollzugriff" Then
                Exit Sub
            End If
            Dim View As ColumnView = CType(GridControl2.FocusedView, ColumnView)
            ' PostEditor and UpdateCurrentRow push the pending check into the data row before the
            ' loop reads CheckPT. The non-short-circuit And runs both calls, and if either returns
            ' False the string is left unchanged.
            If Not (View.PostEditor() And View.UpdateCurrentRow()) Then Exit Sub
            Dim values As String = ""
            With GridView2
                For Each row As DataRow In dsRechte.Tables(0).Rows
                    ' The loop counts every data row, including rows the view's filter hides.
                    If CBool(row("CheckPT")) = True Then
                        ' For example, rows with MC "A" checked, "B" unchecked and "C" checked
                        ' build "A, C, ".
                        values = values & row("MC").ToString & ", "
                    End If
                Next
            End With
            Try
                ' This trims the trailing ", ", so "A, C, " becomes "A, C". With nothing checked
                ' the length is -2, Left throws, and the Catch turns the result into "".
                values = Microsoft.VisualBasic.Left(values, Len(values) - 2)
            Catch
                values = ""
            End Try
            _Zugriff_RK.EditValue = values
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' SetZugriff builds the same code list as CheckEdit1_EditValueChanged but posts no pending
    ''' edit first. It also never overwrites a "Vollzugriff" value.
    ''' </summary>
    Private Sub SetZugriff()
        Try
            Dim values As String = ""
            With GridView2
                For Each row As DataRow In dsRechte.Tables(0).Rows
                    If CBool(row("CheckPT")) = True Then
                        values = values & row("MC").ToString & ", "
                    End If
                Next
            End With
            Try
                values = Microsoft.VisualBasic.Left(values, Len(values) - 2)
            Catch
                values = ""
            End Try
            ' If EditValue is Nothing, the ToString call throws, and the outer handler reports it
            ' through Alert.
            If _Zugriff_RK.EditValue.ToString = "Vollzugriff" Then
            Else
                _Zugriff_RK.EditValue = values
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub BarButton_Neu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Neu.ItemClick
        NewRow()
    End Sub

    Private Sub BarButton_Löschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Löschen.ItemClick
        CancelRow()
    End Sub

    Private Sub BarButton_Speichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Speichern.ItemClick
        SaveBenutzer()
    End Sub

    Private Sub BenutzerJump_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BenutzerJump.EditValueChanged
        Try
            ' Single quotes in the name are doubled so the value stays a valid string literal in
            ' the DataTable Select filter.
            Dim Rows() As DataRow = DSBenutzer.Tables(0).Select("Name = '" & BenutzerJump.EditValue.ToString.Replace("'", "''") & "'")
            If Rows.Length > 0 Then
                ' Only the first matching user is used. If no user has that name, both the rights
                ' and the grid stay as they were.
                _Zugriff_RK.Text = Rows(0)("Zugriff_RK").ToString
                Dim _rechte As String = _Zugriff_RK.Text.ToString
                For Each row As DataRow In dsRechte.Tables(0).Rows
                    If _rechte = "Vollzugriff" Then
                        row("CheckPT") = True
                    ElseIf Array.IndexOf(Split(Replace(_rechte, " ", ""), ","), row("MC").ToString) >= 0 Then
                        row("CheckPT") = True
                    Else
                        row("CheckPT") = False
                    End If
                Next
                Me.GridControl2.RefreshDataSource()
                FocRhChange()
                ' With a permanent link, the source user's name is written to RechteVon twice:
                ' through the view so the grid shows it, and straight into the data row.
                If chkPermanent.Checked = True Then
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("RechteVon"), BenutzerJump.EditValue)
                    GridView1.GetDataRow(GridView1.FocusedRowHandle).Item("RechteVon") = BenutzerJump.EditValue
                End If
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub BarButton_Schließen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Schließen.ItemClick
        XtraMessageBox.Show("Die Änderungen werden erst beim nächsten Programmstart wirksam!", "Benutzerverwaltung")
        Schließen()
    End Sub

    ''' <summary>
    ''' The form closes only when SaveBenutzer returns True. It then refreshes the main form's
    ''' permissions, hides itself, and returns OK to the caller.
    ''' </summary>
    Public Sub Schließen()
        Try
            If SaveBenutzer() Then
                MainForm.SetBerechtigungen()
                Me.Opacity = 0
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The text is rebuilt from scratch in list order. With items "A" and "B" checked it becomes
    ''' "A, B, ".
    ''' </summary>
    Public Sub SetSaveOwner()
        Try
            With Me.Owner
                Me._x_owner.Text = ""
                For i As Integer = 0 To .Items.Count - 1
                    If .Items.Item(i).CheckState = CheckState.Checked Then
                        ' Each name keeps a trailing ", ". SetCheckOwner splits on the separator,
                        ' so it does no harm there.
                        Me._x_owner.Text = Me._x_owner.Text & .Items.Item(i).Value.ToString & ", "
                    End If
                Next
            End With
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' This is the reverse of SetSaveOwner. Splitting "A, B, " on ", " gives {"A","B",""}, and any
    ''' item whose name is not in that list is unchecked.
    ''' </summary>
    Public Sub SetCheckOwner()
        Try
            With Me.Owner
                For i As Integer = 0 To .Items.Count - 1
                    ' An item is checked when its name is one of the names listed in _x_owner.
                    If Array.IndexOf(Split(Me._x_owner.Text.ToString, ", "), .Items.Item(i).Value.ToString) >= 0 Then
                        .Items.Item(i).CheckState = CheckState.Checked
                    Else
                        .Items.Item(i).CheckState = CheckState.Unchecked
                    End If
                Next
            End With
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub btn_check_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_check_all.Click
        Try
            With Me.Owner
                For i As Integer = 0 To .Items.Count - 1
                    .Items.Item(i).CheckState = CheckState.Checked
                Next
            End With
            ' SetSaveOwner is called explicitly after the loop, so _x_owner ends up matching the
            ' list whether or not ItemCheck fired for each item.
            SetSaveOwner()
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub btn_check_none_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_check_none.Click
        Try
            With Me.Owner
                For i As Integer = 0 To .Items.Count - 1
                    .Items.Item(i).CheckState = CheckState.Unchecked
                Next
            End With
            SetSaveOwner()
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub Owner_ItemCheck(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles Owner.ItemCheck
        ' SetOwner clears _checkaction while it restores the checks, so the stored text is not
        ' rewritten from a half-restored list.
        If _checkaction = True Then
            SetSaveOwner()
        End If
    End Sub

    Private Sub _x_reisender_Closed(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles _x_reisender.Closed
        SetOwner()
    End Sub

    Public Sub SetOwner()
        Try
            ' The owner list holds every employee except the one currently selected in
            ' _x_reisender.
            Me.Owner.Items.Clear()
            For Each row As DataRow In DSMitarbeiter.Tables(0).Rows
                ' If no traveller is selected, no items are added, and _x_owner is emptied once
                ' for each employee row.
                If Me._x_reisender.EditValue IsNot System.DBNull.Value Then
                    If Me._x_reisender.EditValue.ToString <> row("Name").ToString Then
                        Me.Owner.Items.Add(row("Name"), CheckState.Unchecked, True)
                    End If
                Else
                    Me._x_owner.Text = ""
                End If
            Next
            ' The flag is cleared around SetCheckOwner so that the checks restored from _x_owner
            ' do not feed back into _x_owner through ItemCheck.
            _checkaction = False
            SetCheckOwner()
            _checkaction = True
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub btn_setreisende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_setreisende.Click
        Try
            Dim f As New Mitarbeiter
            ' The traveller dropdown is rebuilt from DSMitarbeiter only when the employee dialog
            ' returns OK.
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me._x_reisender.Properties.Items.Clear()
                For Each row As DataRow In DSMitarbeiter.Tables(0).Rows
                    Me._x_reisender.Properties.Items.Add(row("Name"))
                Next
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub btn_grid_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_grid_all.Click
        Try
            ' Only the data rows change here. The grid is not refreshed and _Zugriff_RK is not
            ' rebuilt in this handler.
            For Each row As DataRow In dsRechte.Tables(0).Rows
                row("CheckPT") = True
            Next
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub btn_grid_none_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_grid_none.Click
        Try
            For Each row As DataRow In dsRechte.Tables(0).Rows
                row("CheckPT") = False
            Next
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub CheckRKAntrag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckRKAntrag.CheckedChanged
        ' RKAntrag depends on Berechtigungssystem: checking it while Berechtigungssystem is off
        ' reverts it at once.
        If CheckRKAntrag.Checked = True Then
            If CheckBerechtigungssystem.Checked Then

            Else
                CheckRKAntrag.Checked = False
            End If
        End If
    End Sub

    Private Sub CheckBerechtigungssystem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBerechtigungssystem.CheckedChanged
        ' Turning Berechtigungssystem off also turns RKAntrag off, which keeps that dependency.
        If CheckBerechtigungssystem.Checked = False Then
            If CheckRKAntrag.Checked = True Then
                CheckRKAntrag.Checked = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' The UI is derived from the focused GridView1 row's RechteVon. A non-empty value is loaded
    ''' into BenutzerJump, which copies that user's rights, then the permanent box is checked and
    ''' the column locked. An empty value unlocks the column only when neither admin nor full access
    ''' is set.
    ''' </summary>
    Private Sub SetRechtVon()
        Try
            With GridView1
                Dim _RV As String = .GetDataRow(.FocusedRowHandle).Item("RechteVon").ToString
                If _RV <> "" Then
                    BenutzerJump.EditValue = _RV
                    ' Changing chkPermanent here can re-enter this method through
                    ' chkPermanent_CheckedChanged. The second pass assigns the same values, so no
                    ' further change event follows.
                    chkPermanent.Checked = True
                    GridView2.Columns.Item("CheckPT").OptionsColumn.AllowEdit = False
                Else
                    BenutzerJump.EditValue = _RV
                    chkPermanent.Checked = False
                    If _IstAdmin_RK.Checked = False And _IstVollzugriff_RK.Checked = False Then
                        GridView2.Columns.Item("CheckPT").OptionsColumn.AllowEdit = True
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkPermanent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPermanent.CheckedChanged
        ' Checking the box stores the current BenutzerJump name as RechteVon only if one is
        ' chosen. Unchecking it clears both BenutzerJump and RechteVon.
        If chkPermanent.Checked Then
            If toStr(BenutzerJump.EditValue) <> "" Then
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("RechteVon"), BenutzerJump.EditValue)
                GridView1.GetDataRow(GridView1.FocusedRowHandle).Item("RechteVon") = BenutzerJump.EditValue
            End If
        Else
            BenutzerJump.EditValue = ""
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("RechteVon"), "")
            GridView1.GetDataRow(GridView1.FocusedRowHandle).Item("RechteVon") = ""
        End If
        ' SetRechtVon then re-reads the row. After unchecking, RechteVon is "", so the grid column
        ' becomes editable again unless admin or full access is set.
        SetRechtVon()
    End Sub

End Class
