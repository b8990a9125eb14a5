Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars


Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Variablen"
#End Region
#Region "Menü Buttonz"

    ''' <summary>
    ''' Opens the user-administration dialog from either of two menu items. A user named
    ''' "Administrator" skips the login block and goes straight to the access check. Otherwise, with
    ''' ConnLog set, a fresh login must succeed first. Without ConnLog, the session is switched to
    ''' an administrator identity.
    ''' </summary>
    Private Sub BarButton_Einstell_admin_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Einstell_admin.ItemClick, bbiBenutzerverwaltungMenu.ItemClick
        Try
            Dim ok_flag As Boolean = False
            If UserLog.UserName = "Administrator" Then
            Else
                If Daten.ConnLog Then
                    ' The program choice is locked and focus is put on the password field before
                    ' the login dialog is shown.
                    Using LogFm As New LoginApp(False)
                    LogFm.ProgrammCombo.Enabled = False
                    LogFm.PWD.Focus()
                    If LogFm.ShowDialog() = DialogResult.OK Then
                        ' ok_flag takes the BBS right of the user who just logged in. Form1_Load
                        ' then runs again with that login in place.
                        ok_flag = CheckZugriff("BBS")

                        StatusLogin.Caption = UserLog.UserName & " " & UserLog.Kürzel.ToString()
                        Call Me.Form1_Load(Me, System.EventArgs.Empty)
                    Else
                        ' Cancelling the login leaves the handler without opening the dialog.
                        Exit Sub
                    End If
                    End Using
                Else
                    ' Without ConnLog, the session becomes an administrator with full access, so
                    ' the check below passes.
                    UserLog.IsLogged = True
                    UserLog.UserName = "Administrator"
                    UserLog.Kürzel = "[ADM]"
                    UserLog.IstAdmin = True
                    UserLog.Zugriff = "Vollzugriff"
                End If
            End If
            ' Either the admin flag or the BBS right from the fresh login opens the dialog. Its
            ' result is not evaluated.
            If UserLog.IstAdmin Or ok_flag Then
                Dim BenutzerFM As Form = New Benutzer
                BenutzerFM.Text = "Benutzerverwaltung"
                If BenutzerFM.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                End If
                BenutzerFM.Dispose()
            End If
        Catch ex As Exception
            ' Any exception from the login or the dialog is reported through DBDaten.Alert with
            ' the form name, and the handler then returns.
            Call DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub


#End Region


End Class
