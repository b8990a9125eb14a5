' Lets the user choose where the application's data lives, either the local default or a directory
' they pick, and stores that choice as encrypted registry values. The constructor reads the mode
' flag and path, preferring the machine-wide AdminLanPath value over the per-user values, and
' fills the checkbox and path box from them. On Load, an existing machine-wide path locks the
' editors for non-administrators, and only administrators see the panel that writes or deletes
' that value. Confirming writes the registry first, then calls SetDB, which asks for a database
' name and place, copies the current database there if needed, and reloads the main form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Imports System.IO
Imports System.Windows.Forms
Imports System.Math
Imports System.Drawing
Imports System.ComponentModel
Imports Microsoft.Win32

Public Class DatenPfad
    Inherits DevExpress.XtraEditors.XtraForm

    Public _pfad As String
    ''' <summary>
    ''' Created on first use in SetDB.
    ''' </summary>
    Private GoDB As DataAccess
    Dim _check As Boolean = False

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        Dim _inreg, b As Object
        Dim cr As New crypto
        Dim pfad, adminpfad As String
        Dim vers As Integer
        Dim reg As New CReg

        ' AppVers is decrypted into an integer: btn_ok writes "1" for a chosen path and "0" for
        ' the local default.
        reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", _inreg)
        vers = cr.Decrypt(_inreg.ToString)

        ' A machine-wide AdminLanPath overrides the per-user settings; an empty one means the
        ' machine default is LocalPath.
        If reg.ExistsValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
            reg.ReadValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", adminpfad)
            If adminpfad.ToString = "" Then
                reg.ReadValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", b)
            Else
                reg.ReadValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", b)
            End If
        Else
            ' Without a machine-wide value, mode 0 reads LocalPath from the machine key and any
            ' other mode reads the per-user LanPath.
            If vers = 0 Then
                reg.ReadValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", b)
            Else
                reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", b)
            End If
        End If

        pfad = cr.Decrypt(b.ToString)
        ' Only mode 1 shows the decrypted path; any other mode clears the box and disables path
        ' editing, even when the path came from AdminLanPath.
        If vers = 1 Then
            CheckEdit1.Checked = False
            ServerPfad.Text = pfad.ToString
        Else
            CheckEdit1.Checked = True
            ServerPfad.Text = ""
            ServerPfad.Enabled = False
            GoFolder.Enabled = False
        End If
        _check = True
    End Sub

#Region " Listing "

    Private Sub DatenPfad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim reg As New CReg
            Dim isadm As Boolean
            isadm = IsAdministrator()
            ' Marks the machine-wide checkbox whenever that value exists; a non-administrator then
            ' can only cancel, because the editors become read-only and OK is disabled.
            If reg.ExistsValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
                chkHKLMPfad.Checked = True
                If isadm = False Then
                    ServerPfad.Properties.ReadOnly = True
                    GoFolder.Enabled = False
                    CheckEdit1.Properties.ReadOnly = True
                    btn_ok.Enabled = False
                End If
            End If
            ' Only administrators see the panel, so btn_ok touches the machine-wide value only for
            ' them.
            paHKLM.Visible = isadm
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub GoFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GoFolder.Click
        Try
            Dim odg As New FolderBrowserDialog
            Dim str As String
            Dim res As DialogResult = odg.ShowDialog

            ' A chosen folder replaces the path text; cancelling the dialog shows a message and
            ' leaves the text unchanged.
            If res = DialogResult.OK Then
                str = odg.SelectedPath
                Try
                    ServerPfad.Text = str
                Catch
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Sie haben keinen Ordner ausgesucht!")
                End Try
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Sie müssen einen Namen und den Speicherort für die neue Firma angeben!")
            End If
            Exit Sub
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
        Exit Sub
    End Sub

    Private Sub CheckEdit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit1.CheckedChanged
        Try
            ' Checked means the local default, so the path box and folder button are disabled.
            If CheckEdit1.Checked = True Then
                ServerPfad.Enabled = False
                GoFolder.Enabled = False
            Else
                ServerPfad.Enabled = True
                GoFolder.Enabled = True
            End If
            Exit Sub
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns True only when a database was placed at the chosen location, the user passed any
    ''' login, and the main form was reloaded; every other path returns False.
    ''' </summary>
    Private Function SetDB() As Boolean
        If GoDB Is Nothing Then GoDB = New DataAccess
        Try
            Using WinSave As New SaveReiseAuto
            Dim _ok As Boolean
            ' Proposes the current database name as the default name.
            WinSave.txt_name.Text = _RKDB.ToString

            If WinSave.ShowDialog() = DialogResult.OK Then

                ' The target is built as folder\name.rkdb; choosing the current database's own
                ' file is refused.
                If Daten.PhysDB <> WinSave._pfad & "\" & WinSave.txt_name.Text.ToString & ".rkdb" Then
                    ' The current file is copied only when the save dialog reports no existing
                    ' file at the target; an existing file is used as it is.
                    If WinSave._exist = False Then
                        System.IO.File.Copy(Daten.PhysDB, WinSave._pfad & "\" & WinSave.txt_name.Text.ToString & ".rkdb", True)
                        ' Compacts the new copy through a temporary _tmp.rkdb file and pauses
                        ' briefly when that succeeds.
                        If JRO.CompactDatabase(WinSave._pfad & "\" & WinSave.txt_name.Text.ToString & ".rkdb", WinSave._pfad & "\" & WinSave.txt_name.Text.ToString & "_tmp.rkdb") Then
                            System.Threading.Thread.Sleep(50)
                        End If

                    End If

                    ' PhysDB must point at the new file before the connection and datasets are
                    ' rebuilt below.
                    Daten.PhysDB = WinSave._pfad & "\" & WinSave.txt_name.Text.ToString & ".rkdb"

                    ' Spaces in name and folder are replaced by "[]" so they reach the program as
                    ' two arguments, e.g. name "Firma A" in "D:\My Data" gives "Firma[]A
                    ' D:\My[]Data".
                    CreateShortcut(WinSave._pfad & "\Mandant\" & WinSave.txt_name.Text.ToString & ".lnk", Daten.InstallDir & "\Reisekosten6.exe", Replace(WinSave.txt_name.Text.ToString, " ", "[]") & " " & Replace(WinSave._pfad, " ", "[]"), "", "")
                    DataAccess.WriteRecent(WinSave._pfad & "\" & WinSave.txt_name.Text.ToString)
                    DataAccess.CreateNewConn(WinSave._pfad & "\" & WinSave.txt_name.Text.ToString)
                    DBDaten.CreateDataSets()
                    _RKDB = WinSave.txt_name.Text.ToString()

                    ' The per-database setting "Benutzersystem" equal to "1" turns on the login
                    ' requirement.
                    If getKonfigMandant("Benutzersystem") = "1" Then
                        ConnLog = True
                    Else
                        ConnLog = False
                    End If
                    _ok = False
                    If ConnLog = True Then
                        Using _login As New LoginApp(True)
                        _login.ProgrammCombo.Enabled = False
                        _login.PWD.Focus()
                        ' Cancelling the login closes the database connections and ends the
                        ' application.
                        If _login.ShowDialog = DialogResult.OK Then
                            _ok = True
                        Else
                            DBDaten.CloseConnections()
                            Try
                                System.Windows.Forms.Application.Exit()
                            Catch

                            End Try
                        End If
                        End Using
                    Else
                        ' Without a user system the session runs as Administrator with full
                        ' access.
                        UserLog.IsLogged = True
                        UserLog.UserName = "Administrator"
                        UserLog.Kürzel = "[ADM]"
                        UserLog.IstAdmin = True
                        UserLog.Zugriff = "Vollzugriff"
                        _ok = True
                    End If

                    ' The main form's load logic is rerun with _CheckEin cleared so it picks up
                    ' the new database.
                    If _ok = True Then
                        MainForm._CheckEin = False
                        MainForm.Form1_Load(Me, EventArgs.Empty)
                        XtraMessageBox.Show(Me, "Firma erfogreich geladen!")
                        Return True
                    Else
                        Return False

                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die aktuelle Firma kann nicht durch sich selbst ersetzt werden!")
                    Return False
                End If

            Else
                Return False
            End If
            End Using
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)

            Return False
        End Try
    End Function

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' Opacity 0 hides the form at once before it closes.
        Me.Opacity = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try

            Dim fino As FileInfo
            Dim dia As DirectoryInfo
            Dim sinh, _gopath As String

            Dim reg As New CReg
            Dim cr As New crypto

            ' Checked stores mode "0" with an empty per-user LanPath.
            If CheckEdit1.Checked = True Then
                reg.WriteValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", cr.Encrypt("0"))
                reg.WriteValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", "")
            Else

                ' An empty path or a lone backslash counts as no path.
                If ServerPfad.Text = "" Or ServerPfad.Text = "\" Then
                    XtraMessageBox.Show(Me, "Sie müssen einen Verbindungspfad zuweisen", "Keine Angaben")
                    Exit Sub
                ElseIf Directory.Exists(ServerPfad.Text.ToString) = False Then
                    XtraMessageBox.Show(Me, "Dieses Zielverzeichnis existiert nicht!", "Falsches Verzeichnis")
                    Exit Sub
                Else
                    Dim drv As String

                    ' Editions without the network option and whose variant is not 2 accept only
                    ' fixed drives: the first two characters, e.g. "D:", go to GetDriveTypeA and
                    ' any result other than 3 is refused.
                    If PROG_VERSION_NETZWERK = False And gl_programmVariante <> 2 Then
                        drv = ServerPfad.Text.Substring(0, 2)
                        If getdriveType(drv) <> DRIVE_FIXED Then 'not local drive
                            XtraMessageBox.Show(Me, "Ihre Version lässt nur Verschiebungen auf lokale Datenträger zu!", "Kein lokaler Datenträger")
                            Exit Sub
                        End If
                    End If

                    dia = New DirectoryInfo(ServerPfad.Text.ToString)
                    ' Any file with the .kbdb extension in the folder makes it unusable here.
                    For Each fino In dia.GetFiles()

                        sinh = fino.Extension

                        If sinh = ".kbdb" Then
                            XtraMessageBox.Show(Me, "Dieses Zielverzeichnis enthält Daten einer anderen Anwendung!" & Chr(13) & Chr(10) & "Wählen Sie einen anderen Ordner.", "Falsches Verzeichnis")
                            Exit Sub
                        End If

                    Next


                    _gopath = ServerPfad.Text.ToString
                    ' One trailing separator is removed, so "D:\Daten\" is stored as "D:\Daten".
                    If _gopath.ToString.EndsWith("\") Or _gopath.EndsWith("/") Then
                        _gopath = Strings.Left(_gopath, Len(_gopath) - 1)
                    End If
                    reg.WriteValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", cr.Encrypt("1"))
                    reg.WriteValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", cr.Encrypt(_gopath))
                End If
            End If

            ' Machine-wide changes happen only when the administrator panel is shown.
            If paHKLM.Visible = True Then
                If chkHKLMPfad.Checked Then
                    ' An empty AdminLanPath makes the constructor of every user fall back to
                    ' LocalPath.
                    If CheckEdit1.Checked = True Then
                        reg.WriteValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", "")
                    Else
                        Dim _gopathadmin As String
                        _gopathadmin = ServerPfad.Text.ToString
                        If _gopathadmin.ToString.EndsWith("\") Or _gopathadmin.EndsWith("/") Then
                            _gopathadmin = Strings.Left(_gopathadmin, Len(_gopathadmin) - 1)
                        End If
                        reg.WriteValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", cr.Encrypt(_gopathadmin))
                    End If
                Else
                    ' Unchecking removes the machine-wide value so each user's own settings apply
                    ' again.
                    reg.DeleteValue(reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath")
                End If

            End If

            ' The registry values above are already written when SetDB runs; the form closes with
            ' OK only when SetDB returns True.
            If SetDB() Then
                Me.Opacity = 0
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show(Me, "Es gab einen Fehler, bitte wiederholen Sie den Vorgang!", "Keine Angaben")
            End If

            Exit Sub
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
        Exit Sub
    End Sub


    Private Sub OpenReise_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape goes through the same path as the cancel button.
        If e.KeyData = Keys.Escape Then btn_cancel_Click(Me, EventArgs.Empty)
    End Sub

#End Region
    ''' <summary>
    ''' Win32 GetDriveType in its ANSI form, given a drive root such as "D:".
    ''' </summary>
    Public Declare Ansi Function getdriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    ''' <summary>
    ''' Result code for a fixed local drive.
    ''' </summary>
    Private Const DRIVE_FIXED As Integer = 3

    Private Sub chkHKLMPfad_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles chkHKLMPfad.EditValueChanging
        ' Only a change made by the user asks for confirmation; setting the checkbox in Load does
        ' not prompt because the control is not focused.
        If chkHKLMPfad.Focused = True Then
            Dim sCaption As String
            If e.NewValue = True Then
                sCaption = "Sie möchten den Datenpfad für alle Benutzer dieses Computers auf den eingestellten Datenpfad festlegen."
            Else
                sCaption = "Sie möchten den voreingestellten Datenpfad entfernen!"
            End If
            sCaption = sCaption & vbNewLine & "Dies ändert eventuell die Einstellung anderer Benutzer."
            sCaption = sCaption & vbNewLine + vbNewLine & "Sie benötigen Administrationsrechte, um die Einstellung wieder zu ändern."
            sCaption = sCaption & vbNewLine + vbNewLine & "Sind Sie sicher?"
            ' Answering No cancels the change, so the checkbox keeps its previous value.
            If XtraMessageBox.Show(sCaption, "Datenpfad", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub
End Class
