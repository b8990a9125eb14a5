' Runs the shutdown path of the main ribbon form and lets it switch to another company database
' from the recent list. FClose is the single exit route: it saves grid and toolbar layouts and
' per-company settings, names and stores a still-unsaved "Neu" database, or runs the configured
' automatic backup through DoBackup. It then writes a start shortcut and a recent entry and ends
' the application. The recent buttons carry full database paths without extension as captions,
' which the click handler uses to reconnect and reload the form. Settings are read from and
' written to the current user's registry and the company configuration.
Imports DevExpress.XtraEditors

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Init"
    Private Sub InitRecent()
        Try
            Dim _segments As Boolean = False
            If _segments Then
                ' Each of the four slots is handled the same way: an empty stored path leaves its
                ' button unchanged, otherwise the button is shown with the path as caption, which
                ' the recent click handler later treats as the database path without extension.
                If Not Daten.Recent1 = "" Then
                    BarButton_last1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    BarButton_last1.Caption = Daten.Recent1
                End If
                If Not Daten.Recent2 = "" Then
                    BarButton_last2.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    BarButton_last2.Caption = Daten.Recent2
                End If
                If Not Daten.Recent3 = "" Then
                    BarButton_last3.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    BarButton_last3.Caption = Daten.Recent3
                End If
                If Not Daten.Recent4 = "" Then
                    BarButton_last4.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    BarButton_last4.Caption = Daten.Recent4
                End If
            End If
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub InitLookAndFeel(ByVal Skin As String)
        Try
            ' Only the listed names change DefaultLookAndFeel1; any other value leaves it as it
            ' is. "Windows XP Style" only switches the XP theme on and keeps the previous style. A
            ' Nothing Skin throws here and the empty Catch swallows it, so the window is then not
            ' maximized either.
            Select Case Skin.ToString
                Case "Flat"
                    DefaultLookAndFeel1.LookAndFeel.UseWindowsXPTheme = False
                    DefaultLookAndFeel1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
                Case "UltraFlat"
                    DefaultLookAndFeel1.LookAndFeel.UseWindowsXPTheme = False
                    DefaultLookAndFeel1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
                Case "Style3D"
                    DefaultLookAndFeel1.LookAndFeel.UseWindowsXPTheme = False
                    DefaultLookAndFeel1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Style3D
                Case "Office2003"
                    DefaultLookAndFeel1.LookAndFeel.UseWindowsXPTheme = False
                    DefaultLookAndFeel1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
                Case "Windows XP Style"
                    DefaultLookAndFeel1.LookAndFeel.UseWindowsXPTheme = True
            End Select
            Dim _CReg As New CReg
            Dim _GalraLix As String = ""
            _CReg.ReadValue(_CReg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Skin", _GalraLix)
            _GalraLix = ""
            ' A non-empty stored name other than "Office2003" or "Windows XP Style" is treated as
            ' a DevExpress skin name. The empty case falls back to the "Blue" skin.
            If Not _GalraLix.ToString = "" Then
                If _GalraLix.ToString = "Office2003" Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
                ElseIf _GalraLix = "Windows XP Style" Then
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = True
                Else
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = _GalraLix.ToString
                    DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
                End If
            Else
                DevExpress.LookAndFeel.UserLookAndFeel.Default.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Skin
                DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = "Blue"
                DevExpress.LookAndFeel.UserLookAndFeel.Default.UseWindowsXPTheme = False
            End If
            WindowState = FormWindowState.Maximized
        Catch
        End Try
    End Sub
#End Region
#Region "Close"
    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' While the x-button setting is pressed down, closing is cancelled and the form is only
        ' minimized, so the application keeps running. Otherwise the full shutdown in FClose runs.
        If BarButton_Einstell_xbutton.Down = True Then
            e.Cancel = True
            Me.WindowState = FormWindowState.Minimized
        Else
            FClose()
        End If
    End Sub


    Private Sub AppClose(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Dat_close.ItemClick
        FClose()
    End Sub

    Private Sub BarLargeButton_exit_2_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        FClose()
    End Sub

    ''' <summary>
    ''' FClose is reached from the Closing event, the close menu button and the exit button handler,
    ''' so every way out saves layouts and settings and may back up the database. Any exception is
    ''' shown in a message box and the application is not ended by this call.
    ''' </summary>
    Private Sub FClose()
        If GoDB Is Nothing Then GoDB = New DataAccess()
        Try
            Dim XMLPath As String = Daten.PhysDBPath & "\Layout.xml"
            ' Both layout files are stored next to the company databases in PhysDBPath, so each
            ' data folder keeps its own grid and toolbar layout.
            GridView1.SaveLayoutToXml(XMLPath)

            XMLPath = Daten.PhysDBPath & "\Main.xml"

            RibbonControl1.Toolbar.SaveLayoutToXml(XMLPath)

            Try
                ' Stores the selected month as, for example, "03.2024". If the editor is empty or
                ' holds no date, CDate throws and the value is skipped instead of stopping the
                ' shutdown.
                Einstellungen.setKonfigMandant("LetztesGridDatum", Format(CDate(AuswahlDatum1.EditValue), "MM.yyyy"))
            Catch
            End Try

            Try

                Einstellungen.setKonfigMandant("LetzterMitarbeiter", bbiReisendeAusw.Caption)
            Catch
            End Try

            Einstellungen.setKonfigMandant("AutoUpdate", IIf(BarButton_hilfe_updates_auto.Down = True, "True", "False"))

            DBDaten.Update_DSEinstellungen(True)

            ' A database still named "Neu" has not been saved under a company name yet; the user
            ' must name it before the program exits.
            If Variablen._RKDB.ToString = "Neu" Then
                Dim _db As New SaveReise
                _db.txt_name.Text = Variablen._RKDB.ToString
                Dim DR As DialogResult = _db.ShowDialog()
                If DR = Windows.Forms.DialogResult.OK Then
                    ' The copy overwrites an existing database of the same name. The compacted
                    ' copy goes to a separate "_tmp.rkdb" file, and only a successful compaction
                    ' lets the Neu files be removed.
                    System.IO.File.Copy(Daten.PhysDBPath & "\Neu.rkdb", Daten.PhysDBPath & "\" & _db.txt_name.Text.ToString & ".rkdb", True)
                    Application.DoEvents()
                    Dim _jro As Boolean = JRO.CompactDatabase(Daten.PhysDBPath & "\" & _db.txt_name.Text.ToString & ".rkdb", Daten.PhysDBPath & "\" & _db.txt_name.Text.ToString & "_tmp.rkdb")
                    If _jro Then
                        System.Threading.Thread.Sleep(50)
                        Try
                            ' Both deletions ignore failures, so a Neu lock file or database that
                            ' is still in use simply stays in the folder.
                            System.IO.File.Delete(Daten.PhysDBPath & "\Neu.ldb")
                        Catch
                        End Try
                        Try
                            System.Threading.Thread.Sleep(100)
                            Application.DoEvents()
                            System.IO.File.Delete(Daten.PhysDBPath & "\Neu.rkdb")
                        Catch
                        End Try
                    End If
                    ' Spaces in the company name and data path are replaced by "[]" so the two
                    ' shortcut arguments stay separate; "Meine Firma" becomes "Meine[]Firma".
                    Call Einstellungen.CreateShortcut(Daten.PhysDBPath & "\Mandant\" & _db.txt_name.Text.ToString & ".lnk", Daten.InstallDir & "\" & "Reisekosten6.exe", Replace(_db.txt_name.Text.ToString, " ", "[]") & " " & Replace(Daten.PhysDBPath, " ", "[]"), "", "")
                    DataAccess.WriteRecent(Daten.PhysDBPath & "\" & _db.txt_name.Text.ToString)
                    Application.Exit()
                Else
                    ' Cancelling the name dialog ends the program without saving only when the
                    ' dialog set _ende. Otherwise FClose returns without exiting, and the backup
                    ' and shortcut steps below are skipped.
                    If _db._ende = True Then
                        Application.Exit()
                    Else
                        Exit Sub
                    End If
                End If
                Exit Sub

            Else
                Try
                    Dim _zip As Boolean = False
                    Dim _Vorhanden As Boolean = False
                    Dim _Backup As Integer
                    ' Missing registry values get defaults. The status default 5 matches no Case
                    ' below, so no automatic backup runs, and a missing backup date counts as now,
                    ' so the weekly and monthly rules do not fire yet.
                    If Not Einstellungen.getKonfigurationProgramm("BackupStatus", "HKCU") = "" Then
                        _Backup = Einstellungen.getKonfigurationProgramm("BackupStatus", "HKCU")
                    Else
                        _Backup = 5
                    End If
                    Dim _autoBackup As Boolean
                    If Not Einstellungen.getKonfigurationProgramm("BackupAktiv", "HKCU") = "" Then
                        _autoBackup = Einstellungen.getKonfigurationProgramm("BackupAktiv", "HKCU")
                    Else
                        _autoBackup = False
                    End If
                    Dim _AutoOrdner As Boolean
                    If Not Einstellungen.getKonfigurationProgramm("BackupOrdner", "HKCU") = "" Then
                        _AutoOrdner = Einstellungen.getKonfigurationProgramm("BackupOrdner", "HKCU")
                    Else
                        _AutoOrdner = False
                    End If
                    Dim _LetzterBackup As Date
                    If Not Einstellungen.getKonfigurationProgramm("BackupDatum", "HKCU") = "" Then
                        _LetzterBackup = Einstellungen.getKonfigurationProgramm("BackupDatum", "HKCU")
                    Else
                        _LetzterBackup = Date.Now
                    End If

                    If _autoBackup = True Then
                        ' Status 0 backs up on every close, 1 when the last backup is more than 7
                        ' days old, 2 when it is more than 30 days old. Example: last backup on 1
                        ' March gives 8 March for status 1, so a close on 9 March backs up and one
                        ' on 7 March does not.
                        Select Case _Backup
                            Case 0
                                Call DoBackup()
                            Case 1
                                If _LetzterBackup.AddDays(7) < Date.Now Then
                                    Call DoBackup()
                                End If

                            Case 2
                                If _LetzterBackup.AddDays(30) < Date.Now Then
                                    Call DoBackup()
                                End If
                            ' Status 3 backs up on every close but keeps only the newest backup of
                            ' the current day. The extension to match follows the BackupZip
                            ' setting, as in DoBackup.
                            Case 3
                                Dim _backupPfad As String = Einstellungen.getKonfigurationProgramm("BackupPfad", "HKCU")
                                Dim _backupOrdner As String = DoBackup()

                                If Not _backupOrdner = "" Then
                                    Dim DirSpecificName As New System.IO.DirectoryInfo(_backupPfad)

                                    Dim _endung As String = ".rkdb"
                                    Dim _Zipped As String = Einstellungen.getKonfigurationProgramm("BackupZip", "HKCU")
                                    If Not _Zipped = "" Then
                                        If _Zipped Then
                                            _endung = ".zip"
                                        End If
                                    End If


                                    ' The pattern matches the names DoBackup builds: company name,
                                    ' "A", then the zero-padded date, and "-*" for the time part.
                                    ' For 5 March 2024 and company "Muster" it is
                                    ' "MusterA20240305-*.zip" or "MusterA20240305-*.rkdb".
                                    Dim fisSpecificFiles() As System.IO.FileInfo = DirSpecificName.GetFiles(Variablen._RKDB.ToString & "A" & Date.Now.ToString("yyyyMMdd") & "-*" & _endung, System.IO.SearchOption.TopDirectoryOnly)

                                    If fisSpecificFiles.Length > 0 Then
                                        For i As Integer = 0 To fisSpecificFiles.Length - 1
                                            ' Every file of today's pattern except the one just
                                            ' written is deleted, so "MusterA20240305-083000.rkdb"
                                            ' is removed and "MusterA20240305-090730.rkdb" stays.
                                            If Not _backupOrdner = fisSpecificFiles(i).FullName Then
                                                My.Computer.FileSystem.DeleteFile(fisSpecificFiles(i).FullName)
                                            End If
                                        Next
                                    End If
                                End If


                        End Select
                        ' UserLog.KeinBackupHinw controls the notices: 0 shows both the
                        ' auto-backup and the no-backup notice, 1 only the auto-backup notice, 2
                        ' or more neither. Answering Yes to the no-backup notice opens the manual
                        ' Backup dialog.
                        If UserLog.KeinBackupHinw < 2 Then
                            Dim _backupMsg As New BackupMsg(True)
                            _backupMsg.ShowDialog()
                        End If

                    Else
                        If UserLog.KeinBackupHinw < 1 Then
                            Dim _backupMsg As New BackupMsg(False)
                            Dim _Dialog As Windows.Forms.DialogResult = _backupMsg.ShowDialog()
                            If _Dialog = Windows.Forms.DialogResult.Yes Then
                                Dim _bak As New Backup
                                _bak.ShowDialog()
                            End If
                        End If
                    End If

                Catch ex As Exception
                    XtraMessageBox.Show(Me, ex.ToString)
                End Try


            End If
            ' Reached for an already named database: the shortcut and recent entry use the current
            ' company name before the program ends.
            Call Einstellungen.CreateShortcut(Daten.PhysDBPath & "\Mandant\" & Variablen._RKDB.ToString & ".lnk", Daten.InstallDir & "\" & "Reisekosten6.exe", Replace(Variablen._RKDB.ToString, " ", "[]") & " " & Replace(Daten.PhysDBPath, " ", "[]"), "", "")
            DataAccess.WriteRecent(Daten.PhysDBPath & "\" & Variablen._RKDB.ToString)
            Application.Exit()
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the full path of the written backup. It returns "" if the backup folder is missing
    ''' or the copy or archive step fails. Callers treat "" as no backup.
    ''' </summary>
    Private Function DoBackup() As String
        ' Backups are written into the folder stored as BackupPfad. The company name from
        ' Variablen._RKDB is followed by "A" and the time stamp.
        Dim _Path As String
        Dim _zip As String = ""

        ' The stamp is zero-padded. 5 March 2024 at 09:07:30 gives "20240305-090730", so a backup
        ' file is named like "MusterA20240305-090730.rkdb".
        Dim _Backup As String = Date.Now.ToString("yyyyMMdd-HHmmss")
        Dim _backupPfad As String = Einstellungen.getKonfigurationProgramm("BackupPfad", "HKCU")
        Try
            If Not System.IO.Directory.Exists(_backupPfad) Then
                XtraMessageBox.Show(Me, "Ihre Datenbanken konnten nicht gesichert werden. Bitte prüfen Sie den Sicherungs-Pfad: " & vbCrLf & _backupPfad)
                Return ""
            End If
            ' The backup date is stored only after the copy or archive step succeeds.

            _zip = Einstellungen.getKonfigurationProgramm("BackupZip", "HKCU")
            ' BackupZip is a string converted to Boolean, so "True" selects the zip branch,
            ' "False" falls through to a plain copy, and any other text throws and is caught
            ' below, returning "".
            If Not _zip = "" Then
                If _zip = True Then
                    ' The database is first copied under the plain company name into the backup
                    ' folder and archived from there. The temporary copy is deleted before the
                    ' archive result is checked, so it never remains.
                    FileCopy(Daten.PhysDB, _backupPfad & "\" & Variablen._RKDB.ToString & ".rkdb")
                    Dim _gezippt As Boolean = ZipLib.CreateArchive(_backupPfad & "\" & Variablen._RKDB.ToString & "A" & _Backup & ".zip", _backupPfad & "\" & Variablen._RKDB.ToString & ".rkdb")

                    My.Computer.FileSystem.DeleteFile(_backupPfad & "\" & Variablen._RKDB.ToString & ".rkdb")
                    If Not _gezippt Then Return ""
                    _Path = _backupPfad & "\" & Variablen._RKDB.ToString & "A" & _Backup & ".zip"
                    Einstellungen.setKonfigurationProgramm("BackupDatum", Date.Now, "HKCU")
                    Return _Path
                End If
            End If
            ' A plain backup is a copy of the database file under the stamped name.
            FileCopy(Daten.PhysDB, _backupPfad & "\" & Variablen._RKDB.ToString & "A" & _Backup & ".rkdb")

            _Path = _backupPfad & "\" & Variablen._RKDB.ToString & "A" & _Backup & ".rkdb"
            Einstellungen.setKonfigurationProgramm("BackupDatum", Date.Now, "HKCU")
            Return _Path
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            Return ""
        End Try
    End Function
#End Region
#Region "Recent"
    ''' <summary>
    ''' Serves all four recent buttons. The caption is the full database path without ".rkdb", and a
    ''' click on the database already open is ignored.
    ''' </summary>
    Private Sub BarButton_last1_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_last1.ItemClick, BarButton_last2.ItemClick, BarButton_last3.ItemClick, BarButton_last4.ItemClick
        If GoDB Is Nothing Then GoDB = New DataAccess()
        Try
            If e.Item.Caption.ToString = Daten.PhysDBPath & "\" & Variablen._RKDB.ToString Then Exit Sub

            ' If no connection can be made to the selected path, the slot is cleared in Daten, in
            ' the ribbon and in the registry, so the dead entry does not come back on the next
            ' start.
            If Not DataAccess.CreateNewConn(e.Item.Caption.ToString) Then

                Dim _CReg As New CReg
                Select Case e.Item.Name
                    Case "BarButton_last1"
                        Daten.Recent1 = ""
                        BarButton_last1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        _CReg.WriteValue(_CReg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
                    Case "BarButton_last2"
                        Daten.Recent2 = ""
                        BarButton_last2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        _CReg.WriteValue(_CReg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent2", "")
                    Case "BarButton_last3"
                        Daten.Recent3 = ""
                        BarButton_last3.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        _CReg.WriteValue(_CReg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent3", "")
                    Case "BarButton_last4"
                        Daten.Recent4 = ""
                        BarButton_last4.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        _CReg.WriteValue(_CReg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent4", "")
                End Select
                Dim dr As DialogResult = XtraMessageBox.Show(Me, "Diese Firma existiert nicht mehr in Ihren Daten! Möchten Sie eine neue Firma anlegen?", "Firma exisitiert nicht", MessageBoxButtons.OKCancel)
                If dr = Windows.Forms.DialogResult.OK Then
                    CreteNewFirma()
                Else
                    Exit Sub
                End If
            Else


                Dim _AppVers As New crypto
                Dim _TAXX As New CReg


                Dim _Online As String
                Dim _User As String
                Dim _PhysLocal As String

                ' An AdminLanPath value in the local machine key takes priority. If it is empty,
                ' LocalPath is read instead. Without it, LocalPath and the user's LanPath are
                ' read.
                If _TAXX.ExistsValue(_TAXX.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
                    _TAXX.ReadValue(_TAXX.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", _User)
                    If _User.ToString = "" Then
                        _TAXX.ReadValue(_TAXX.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", _PhysLocal)
                    Else
                        _TAXX.ReadValue(_TAXX.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", _Online)
                    End If
                Else
                    _TAXX.ReadValue(_TAXX.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", _PhysLocal)
                    _TAXX.ReadValue(_TAXX.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", _Online)

                End If


                Dim _rdb As String = e.Item.Caption.ToString
                _rdb = Replace(_rdb, "/", "\")
                Dim _db As String
                Dim _array() As String = Split(_rdb, "\")
                ' The loop leaves the last path segment in _db. For "C:/Daten/Muster", after the
                ' slash replacement, that is "Muster".
                For i As Integer = 0 To UBound(_array)
                    _db = _array(i)
                Next


                ' Cutting the segment and its separator from the caption gives the folder,
                ' "C:\Daten" in the example above. Only the lengths are used, so the original
                ' caption with forward slashes gives the same folder.
                Dim _dbPath As String = Strings.Left(e.Item.Caption.ToString, (Len(e.Item.Caption.ToString) - (Len(_db.ToString) + 1)))
                ' A folder equal to the decrypted LocalPath stores AppVers "0". Any other folder
                ' stores "1" and remembers the folder as the user's LanPath, both encrypted with
                ' the crypto class.
                If _dbPath = _AppVers.Decrypt(_PhysLocal) Then
                    _TAXX.WriteValue(_TAXX.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", _AppVers.Encrypt("0"))
                Else
                    _TAXX.WriteValue(_TAXX.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", _AppVers.Encrypt("1"))
                    _TAXX.WriteValue(_TAXX.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", _AppVers.Encrypt(_dbPath.ToString))
                End If

                ' The caption plus ".rkdb" becomes the new physical database, the entry moves to
                ' the recent list, and the connection is built before the datasets and the form
                ' are reloaded.
                Daten.PhysDB = e.Item.Caption.ToString & ".rkdb"
                DataAccess.WriteRecent(e.Item.Caption.ToString)

                DataAccess.CreateNewConn(e.Item.Caption.ToString)

                DBDaten.CreateDataSets()

                Form1_Load(Me, System.EventArgs.Empty)

            End If
            ' Runs after both branches: after a successful switch the datasets are built and the
            ' form is reloaded a second time, and after CreteNewFirma once.
            DBDaten.CreateDataSets()
            Form1_Load(Me, System.EventArgs.Empty)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub


#End Region

#Region "datei"


    Private Sub BarButton_Dat_neu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Dat_neu.ItemClick
        ' _CheckEin is reset before CreteNewFirma runs, which is the same routine the recent
        ' handler offers for a missing company.
        _CheckEin = False
        CreteNewFirma()
    End Sub

#End Region

End Class
