' Shows a dialog to set or change a password that must be typed twice. The caller sets _pwd and
' _log before the form loads, and those two fields choose the starting layout. With no existing
' password, or with _log set, the dialog opens at full height with the edit fields in plain text.
' Otherwise it opens compact, and the current password must be typed into CheckPWD to unlock
' editing. The dialog closes with OK only when both edit fields match.
Imports System.Math
Imports DevExpress.XtraEditors

Public Class ConfirmPWD
    ''' <summary>
    ''' Existing password, read once in Load; the empty string means no password exists yet.
    ''' </summary>
    Public _pwd As String = ""
    ''' <summary>
    ''' Only matters when _pwd is non-empty; true skips the current-password check.
    ''' </summary>
    Public _log As Boolean = False
    Private Sub ConfirmPWD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Nothing to verify, so editing is unlocked at once with characters shown.
            If _pwd = "" Then
                Me.Height = 210
                CheckPWD.Enabled = False
                btn_pwd.Enabled = False
                txt_pwd.Properties.PasswordChar = ""
                txt_confirm_pwd.Properties.PasswordChar = ""
                txt_pwd.Enabled = True
                txt_confirm_pwd.Enabled = True
                txt_pwd.Focus()
            Else
                If _log = True Then
                    Me.Height = 210
                    CheckPWD.Enabled = False
                    btn_pwd.Enabled = False
                    txt_pwd.Properties.PasswordChar = ""
                    txt_confirm_pwd.Properties.PasswordChar = ""
                    txt_pwd.Enabled = True
                    txt_confirm_pwd.Enabled = True
                    ' Only txt_pwd is prefilled, so the user must retype it in txt_confirm_pwd
                    ' before OK passes.
                    txt_pwd.EditValue = _pwd
                    txt_pwd.Focus()
                Else
                    ' Height 84 leaves only the check row in view, and the edit fields are not
                    ' enabled here.
                    Me.Height = 84
                    CheckPWD.Enabled = True
                    btn_pwd.Enabled = True
                    txt_pwd.EditValue = _pwd
                    txt_pwd.Properties.PasswordChar = "*"
                    txt_confirm_pwd.Properties.PasswordChar = "*"
                End If
            End If
            
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub btn_pwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_pwd.Click
        Try
            ' An exact match unlocks the same full-height, plain-text layout as the empty-password
            ' case.
            If _pwd.ToString = CheckPWD.Text.ToString Then
                Me.Height = 210
                CheckPWD.Enabled = False
                btn_pwd.Enabled = False
                txt_pwd.Enabled = True
                txt_confirm_pwd.Enabled = True
                txt_pwd.Properties.PasswordChar = ""
                txt_confirm_pwd.Properties.PasswordChar = ""
                txt_pwd.Focus()
            Else
                XtraMessageBox.Show("Die Daten stimmen nicht überein!")
            End If
            
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try
            ' Two empty fields also match, so OK can return an empty password.
            If txt_pwd.Text.ToString = txt_confirm_pwd.Text.ToString Then
                Me.Opacity = 0
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("Die Daten stimmen nicht überein!")
            End If
            
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Try
            Me.Opacity = 0
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub CheckPWD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckPWD.KeyDown
        ' Enter in the check field runs the same check as clicking btn_pwd.
        If e.KeyData = Keys.Enter Then
            btn_pwd_Click(Me, System.EventArgs.Empty)
        End If
    End Sub
End Class
