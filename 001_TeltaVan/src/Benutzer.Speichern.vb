' Maintains the user list of the Benutzer form: a grid of users backed by the DSBenutzer dataset
' and a second grid of clients (dsRechte) whose CheckPT ticks mirror the focused user's Zugriff_RK
' codes. Saving runs from the navigator's EndEdit button: SetZugriff, then SaveBenutzer, which
' stamps and propagates changes, validates, and hands off to UpdateDatasource to persist and
' reload. Changing the focused row runs SetZugriff first (BeforeLeaveRow), then FocRhChange,
' SetOwner and SetRechtVon to lock or unlock controls and retick the clients. The _delete flag is
' shared between InitNewRow and both delete paths, so a freshly added row with no rights can still
' be removed.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Web
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.Data.Filtering
Imports System.Globalization.CultureInfo
Imports Microsoft.Win32

Partial Public Class Benutzer
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function SaveBenutzer() As Boolean
        Try
            ' DSBenutzer and dsBenutzer are the same field, because VB identifiers are
            ' case-insensitive. VB's And on Booleans does not short-circuit, so UpdateCurrentRow
            ' runs even when PostEditor fails; the save only continues when both succeed.
            Dim gridView As ColumnView = CType(GridControl1.FocusedView, ColumnView)
            If ((gridView.PostEditor And gridView.UpdateCurrentRow)) Then
                If DSBenutzer.HasChanges = True Then
                    Dim changes As DataSet = DSBenutzer.GetChanges
                    If changes.Tables(0).Rows.Count > 0 Then
                        ' Only visible rows are walked, so rows hidden by a grid filter are
                        ' neither stamped nor used as a source of rights.
                        For i As Integer = 0 To GridView1.RowCount() - 1 Step 1
                            ' Single quotes in the value are doubled so the DataTable filter
                            ' expression stays valid. A row only counts as changed when its x_guid
                            ' appears among the rows returned by GetChanges.
                            Dim foundrows As DataRow() = changes.Tables(0).Select("x_guid = '" & Replace(GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(i), GridView1.Columns("x_guid")).ToString, "'", "''") & "'")
                            If foundrows.Length > 0 Then
                                GridView1.SetRowCellValue(GridView1.GetVisibleRowHandle(i), GridView1.Columns("x_geaendert"), DateTime.Now)
                                ' Users whose RechteVon names this user inherit its Zugriff_RK.
                                ' For example, if "Meier" was edited to "A,B", every row with
                                ' RechteVon='Meier' is set to "A,B". This search covers the whole
                                ' table, not just the visible rows.
                                If dsBenutzer.Tables(0).Select("RechteVon='" & Replace(GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(i), GridView1.Columns("Name")).ToString, "'", "''") & "'").Length > 0 Then
                                    Dim foundRights As DataRow() = dsBenutzer.Tables(0).Select("RechteVon='" & Replace(GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(i), GridView1.Columns("Name")).ToString, "'", "''") & "'")
                                    For Each refF As DataRow In foundRights
                                        refF("Zugriff_RK") = GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(i), GridView1.Columns("Zugriff_RK")).ToString
                                    Next
                                End If
                            End If
                        Next
                    End If
                End If

                ' The edits are posted a second time because the SetRowCellValue calls above
                ' changed grid rows after the first post.
                Dim gridView2 As ColumnView = CType(GridControl1.FocusedView, ColumnView)
                If ((gridView2.PostEditor And gridView2.UpdateCurrentRow)) Then
                    ' Validation runs after the stamping, so a failed check leaves the x_geaendert
                    ' and rights changes in the dataset unsaved, but they are not undone.
                    If Not ValidateInputs() Then
                        Return False
                    End If
                    ' Re-enables Append, which InitNewRow turns off while a new row is pending.
                    DataNavigator1.Buttons.Append.Enabled = True
                    UpdateDatasource()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception is reported through Alert and turns into a failed save, so the
            ' navigator's EndEdit is suppressed.
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stops at the first visible row that is missing Name, Email, Zugriff_RK or x_reisender, in
    ''' that order, and focuses that row. A DBNull cell converts to an empty string and fails the
    ''' check as well. If an exception is caught, the function ends without a Return and therefore
    ''' yields False.
    ''' </summary>
    Private Function ValidateInputs() As Boolean
        Try
            For I As Integer = 0 To GridView1.RowCount() - 1 Step 1
                If GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(I), GridView1.Columns("Name")).ToString = "" Then
                    XtraMessageBox.Show("Fehlende Basisdaten entdeckt!" & vbCrLf & "Das Feld 'Name' muß belegt werden.", "Fehlende Angaben in den Benutzerdaten")
                    GridView1.FocusedRowHandle = GridView1.GetVisibleRowHandle(I)
                    Return False
                End If
                If GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(I), GridView1.Columns("Email")).ToString = "" Then
                    XtraMessageBox.Show("Fehlende Basisdaten entdeckt!" & vbCrLf & "Das Feld 'Email' muß belegt werden.", "Fehlende Angaben in den Benutzerdaten")
                    GridView1.FocusedRowHandle = GridView1.GetVisibleRowHandle(I)
                    Return False
                End If
                If GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(I), GridView1.Columns("Zugriff_RK")).ToString = "" Then
                    XtraMessageBox.Show("Fehlende Basisdaten entdeckt!" & vbCrLf & "Sie müssen Zugriffsrechte einrichten!", "Fehlende Angaben in den Benutzerdaten")
                    GridView1.FocusedRowHandle = GridView1.GetVisibleRowHandle(I)
                    Return False
                End If
                If GridView1.GetRowCellValue(GridView1.GetVisibleRowHandle(I), GridView1.Columns("x_reisender")).ToString = "" Then
                    XtraMessageBox.Show("Fehlende Basisdaten entdeckt!" & vbCrLf & "Sie müssen den Benutzern einen Reisenden zuweisen!", "Fehlende Angaben in den Benutzerdaten")
                    GridView1.FocusedRowHandle = GridView1.GetVisibleRowHandle(I)
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Function

    Public Sub UpdateDatasource()

        Try
            ' Keeps the focused row's x_guid in FocRh before the reload. If reading it fails (for
            ' example, there is no focused row), "0" is stored instead.
            FocRh = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("x_guid")).ToString
        Catch
            FocRh = CStr(0)
        End Try

        ' Both mandant settings are written as "1" or "0" from the checkboxes, before
        ' Update_DSEinstellungen persists them.
        Einstellungen.setKonfigMandant("Benutzersystem", CStr(IIf(CheckBerechtigungssystem.Checked = True, "1", "0")))
        Einstellungen.setKonfigMandant("RKAntragsverfahren", CStr(IIf(CheckRKAntrag.Checked = True, "1", "0")))

        Update_DSEinstellungen(True)

        Try
            ' A successful save reinitialises the data. Otherwise the form's load handler runs
            ' again, so the grid is rebuilt.
            If Update_DSBenutzer(True) Then
                InitData(False)
            Else
                Adressen_Load(Me, EventArgs.Empty)
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub NewRow()
        ' A new row can only be added while Append is enabled, which InitNewRow turns off until
        ' the pending row is saved or deleted.
        If DataNavigator1.Buttons.Append.Enabled = True Then
            GridView1.AddNewRow()
            GridView1.SelectRow(GridView1.FocusedRowHandle)
            Dim gridView2 As ColumnView = CType(GridControl1.FocusedView, ColumnView)
            If Not ((gridView2.PostEditor And gridView2.UpdateCurrentRow)) Then Return
        End If
    End Sub

    Private Sub CancelRow()
        Try
            If GridView1.RowCount > 0 Then
                ' With exactly one row, focus is forced onto handle 0 so the checks below read
                ' that row.
                If GridView1.RowCount = 1 Then
                    GridView1.FocusedRowHandle = 0
                    GridView1.SelectRow(0)
                End If
                With GridView1
                    ' The Administrator account is never deletable here, whatever the logged-in
                    ' user's rights.
                    If .GetRowCellValue(.FocusedRowHandle, .Columns("Name")).ToString = "Administrator" Then
                        XtraMessageBox.Show("Der 'Administrator' kann nicht gelöscht werden!", "Löschen nicht möglich")
                        Exit Sub
                    ' An empty Zugriff_RK blocks deletion unless _delete is set. InitNewRow sets
                    ' it, so an unsaved new row can be discarded before any rights are assigned.
                    ElseIf .GetRowCellValue(.FocusedRowHandle, .Columns("Zugriff_RK")).ToString = "" And _delete = False Then
                        XtraMessageBox.Show("Fehlende Basisdaten entdeckt!" & vbCrLf & "Sie müssen Zugriffsrechte einrichten!", "Fehlende Angaben in den Benutzerdaten")
                        Exit Sub
                    End If
                End With
                ' A row with a name needs confirmation first. A row without a name, typically an
                ' abandoned new row, is deleted at once.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("Name")).ToString <> "" Then
                    If XtraMessageBox.Show(Me, "Möchten Sie den Benutzer wirklich löschen?", "Benutzer löschen!", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        With GridView1
                            .DeleteRow(.FocusedRowHandle)
                            DataNavigator1.Buttons.Append.Enabled = True
                        End With
                    Else
                        Exit Sub
                    End If
                Else
                    GridView1.DeleteRow(GridView1.FocusedRowHandle)
                    DataNavigator1.Buttons.Append.Enabled = True
                End If
            End If
            DataNavigator1.Buttons.Append.Enabled = True
            ' The flag is cleared after every attempt that reaches this point, including when
            ' there are no rows.
            _delete = False
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub DataNavigator1_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DataNavigator1.ButtonClick
        Try
            Dim gridView As ColumnView

            If e.Button.ButtonType = NavigatorButtonType.Append Then
                ' Handled stops the navigator's own append, so the row goes through AddNewRow and
                ' InitNewRow fills its defaults.
                e.Handled = True
                GridView1.AddNewRow()
                GridView1.SelectRow(GridView1.FocusedRowHandle)
                gridView = CType(GridControl1.FocusedView, ColumnView)
                If Not ((gridView.PostEditor And gridView.UpdateCurrentRow)) Then Exit Sub
            End If

            If e.Button.ButtonType = NavigatorButtonType.EndEdit Then ' Speichern Button wurde geklickt
                ' SetZugriff runs before saving so the rights ticked in the client grid reach the
                ' row first.
                SetZugriff()
                If SaveBenutzer() = True Then
                    ' Handled left False lets the navigator finish its own end-edit, but only
                    ' after a successful save.
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            End If

            ' Uses the same guards as CancelRow, but does not delete the row itself. Leaving
            ' Handled False lets the navigator remove the row, and True cancels. With no rows,
            ' Handled is left untouched.
            If e.Button.ButtonType = NavigatorButtonType.Remove Then
                If GridView1.RowCount > 0 Then
                    If GridView1.RowCount = 1 Then
                        GridView1.FocusedRowHandle = 0
                        GridView1.SelectRow(0)
                    End If
                    With GridView1
                        If .GetRowCellValue(.FocusedRowHandle, .Columns("Name")).ToString = "Administrator" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Der 'Administrator' kann nicht gelöscht werden!", "Löschen nicht möglich")
                            e.Handled = True
                            Exit Sub
                        ElseIf .GetRowCellValue(.FocusedRowHandle, .Columns("Zugriff_RK")).ToString = "" And _delete = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Fehlende Basisdaten entdeckt!" & vbCrLf & "Sie müssen Zugriffsrechte einrichten!", "Fehlende Angaben in den Benutzerdaten")
                            e.Handled = True
                            Exit Sub
                        End If
                    End With
                    If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("Name")).ToString <> "" Then
                        If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie den Benutzer wirklich löschen?", "Benutzer löschen!", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            With GridView1
                                e.Handled = False
                                DataNavigator1.Buttons.Append.Enabled = True
                            End With
                        Else
                            e.Handled = True
                        End If
                    Else
                        e.Handled = False
                        DataNavigator1.Buttons.Append.Enabled = True
                    End If
                End If
                DataNavigator1.Buttons.Append.Enabled = True
                _delete = False
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The DSBenutzer field is replaced with the dataset returned by CreateDSBenutzer before
        ' the form closes.
        DSBenutzer = CreateDSBenutzer()
        Me.Close()
    End Sub

    Private Sub GridView1_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles GridView1.BeforeLeaveRow
        ' Runs while the old row is still focused, so SetZugriff works on the row being left
        ' before FocusedRowChanged loads the next one.
        SetZugriff()
    End Sub

    Private Sub GridView1_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridView1.CustomDrawCell
        ' Cells of any sorted column, ascending or descending, are drawn light grey with black
        ' text.
        If e.Column.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending Or e.Column.SortOrder = DevExpress.Data.ColumnSortOrder.Descending Then
            e.Appearance.BackColor = Color.FromArgb(239, 239, 239)
            e.Appearance.ForeColor = Color.Black
        End If
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        ' FocRhChange sets up the controls and client ticks first. SetOwner and SetRechtVon then
        ' run for the newly focused row.
        FocRhChange()
        SetOwner()
        SetRechtVon()
    End Sub

    Private Sub FocRhChange()
        Try

            ' Enabled and visible are the defaults. The branches below only restrict them.
            TabGroup.Enabled = True
            BarButton_Schließen.Visibility = BarItemVisibility.Always

            With GridView1
                If .RowCount > 0 Then

                    With GridView1
                        TabGroup.Show()
                        BarButton_Schließen.Visibility = BarItemVisibility.Always
                        Try
                            ' The Administrator row has its name, activity, password and admin
                            ' flags locked. Only btn_pwd stays usable.
                            If .GetRowCellValue(.FocusedRowHandle, .Columns("Name")).ToString = "Administrator" Then
                                btn_grid_all.Enabled = False
                                btn_grid_none.Enabled = False
                                _Name.Enabled = False
                                _Aktiv.Enabled = False
                                btn_pwd.Enabled = True
                                _Passwort.Enabled = False
                                _IstAdmin_RK.Enabled = False
                                _IstVollzugriff_RK.Enabled = False
                                ' A non-administrator viewing the Administrator row gets the whole
                                ' tab group disabled and the close button hidden.
                                If Not UserLog.UserName = "Administrator" Then
                                    TabGroup.Enabled = False
                                    BarButton_Schließen.Visibility = BarItemVisibility.Never
                                End If
                                GridView2.Columns("CheckPT").OptionsColumn.AllowEdit = False
                                BenutzerJump.Enabled = False
                                chkPermanent.Enabled = False
                                ' Exit Try skips the unlocking branch. Errors in this block are
                                ' swallowed without any alert.
                                Exit Try
                            Else
                                btn_grid_all.Enabled = True
                                btn_grid_none.Enabled = True
                                _Name.Enabled = True
                                _Aktiv.Enabled = True
                                btn_pwd.Enabled = True
                                _Passwort.Enabled = True
                                _IstAdmin_RK.Enabled = True
                                _IstVollzugriff_RK.Enabled = True
                                GridView2.Columns("CheckPT").OptionsColumn.AllowEdit = True
                                BenutzerJump.Enabled = True
                                chkPermanent.Enabled = True
                            End If
                        Catch ex As Exception
                        End Try
                    End With
                Else
                    ' With an empty grid, there is no user to edit, so the detail tabs and close
                    ' button are hidden.
                    TabGroup.Hide()
                    BarButton_Schließen.Visibility = BarItemVisibility.Never
                End If
            End With
            ' This runs after the Administrator branch, so it decides the final AllowEdit of
            ' CheckPT. Admin or full-access users cannot edit individual client ticks.
            If _IstAdmin_RK.Checked Then
                GridView2.Columns("CheckPT").OptionsColumn.AllowEdit = False
            ElseIf _IstVollzugriff_RK.Checked Then
                GridView2.Columns("CheckPT").OptionsColumn.AllowEdit = False
            Else
                GridView2.Columns("CheckPT").OptionsColumn.AllowEdit = True
            End If
            If _Email.Text.ToString <> "" Then
                btn_mail.Visible = True
            Else
                btn_mail.Visible = False
            End If
            Try
                Dim R As String = _Zugriff_RK.Text.ToString
                For Each c As DataRow In dsRechte.Tables(0).Rows
                    ' "Vollzugriff" ticks every client. Otherwise a client is ticked when its MC
                    ' is one of the comma-separated codes in Zugriff_RK, so an empty Zugriff_RK
                    ' clears every box.
                    If R = "Vollzugriff" Then
                        c.Item("CheckPT") = True
                    Else
                        ' Spaces are stripped before splitting, so "A1, B2" becomes "A1","B2". A
                        ' client with MC "B2" is ticked, and one with "C3" is cleared.
                        If Array.IndexOf(Split(Replace(R, " ", ""), ","), c.Item("MC").ToString) >= 0 Then
                            c.Item("CheckPT") = True
                        Else
                            c.Item("CheckPT") = False
                        End If
                    End If
                Next
                ' The client grid is refreshed so the rewritten CheckPT values are shown. Errors
                ' in this loop are swallowed silently.
                GridControl2.RefreshDataSource()
            Catch ex As Exception
            End Try
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub GridView1_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles GridView1.InitNewRow
        Try

            TabGroup.Show()
            BarButton_Schließen.Visibility = BarItemVisibility.Always
            With GridView1
                ' New rows get both timestamps, a guid from MakeGuid, the current user as creator,
                ' and are active by default.
                .SetRowCellValue(.FocusedRowHandle, .Columns("x_angelegt"), DateTime.Now)
                .SetRowCellValue(.FocusedRowHandle, .Columns("x_geaendert"), DateTime.Now)
                .SetRowCellValue(.FocusedRowHandle, .Columns("x_guid"), MakeGuid)
                .SetRowCellValue(.FocusedRowHandle, .Columns("x_ersteller"), UserLog.UserName.ToString)
                .SetRowCellValue(.FocusedRowHandle, .Columns("Aktiv"), True)
            End With

            _Name.Enabled = True
            btn_pwd.Enabled = True
            _Passwort.Enabled = True
            _IstAdmin_RK.Enabled = True
            _IstVollzugriff_RK.Enabled = True
            _Aktiv.Enabled = True
            GridView2.Columns("CheckPT").OptionsColumn.AllowEdit = True

            ' A new user starts with every client ticked.
            For Each c As DataRow In dsRechte.Tables(0).Rows
                c.Item("CheckPT") = True
            Next
            GridControl2.RefreshDataSource()

            ' Append stays off until the row is saved or deleted, so only one new row can be
            ' pending at a time.
            DataNavigator1.Buttons.Append.Enabled = False
            _Name.Focus()
            ' Marks the pending row as new, so the delete paths allow removing it even though
            ' Zugriff_RK is still empty.
            _delete = True
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub btn_pwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_pwd.Click
        Try
            Dim ff As New ConfirmPWD
            ' The dialog receives the current password. A Nothing EditValue throws here and is
            ' reported through Alert.
            ff._pwd = _Passwort.EditValue.ToString
            If UserLog.IstAdmin = True Then
                ' _log is only set when the logged-in user is an admin, and is otherwise left at
                ' the dialog's default.
                ff._log = True
            End If
            If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The new password is copied back only when the dialog returns OK. Cancelling
                ' keeps the old value.
                _Passwort.EditValue = ff.txt_pwd.EditValue
            End If
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

End Class
