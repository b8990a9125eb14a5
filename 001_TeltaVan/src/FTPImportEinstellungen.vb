' Downloads a zipped settings database from an FTP server's "/settings/" folder and, after several
' checks, replaces the local travel-expense master data with its tables. btn_ok_Click drives the
' whole import. It calls SetZugriffsdaten to build the credentials, then TestFTP to pick the
' remote file, then CheckDatum to skip files that are not newer, then DownloadFile, then unzips
' the archive and copies the tables from the extracted database into ConnReisen. Shared fields
' carry state between these steps: the credentials, and the remote file's path, name, size and
' timestamp. A progress bar is fed by a timer during the connection test and by the FTP client's
' events during the download.
Imports System
Imports System.Data
Imports System.Data.sqlClient
Imports System.Data.OleDb
Imports System.IO
Imports GalraLixFTPClient.Utilities.FTP

Imports ICSharpCode
Public Class FTPImportEinstellungen
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared WithEvents so the StatusChange handlers below move the progress bar; each of
    ''' TestFTP and DownloadFile replaces it with a new client.
    ''' </summary>
    Public WithEvents ftp As GalraLixFTPClient.Utilities.FTP.FTPclient

    ''' <summary>
    ''' Program code placed in the middle of the FTP user name built by SetZugriffsdaten.
    ''' </summary>
    Dim _Programm As String = "rk"
    ''' <summary>
    ''' These three hold the credentials and host computed by SetZugriffsdaten; TestFTP and
    ''' DownloadFile read them, so SetZugriffsdaten must run first.
    ''' </summary>
    Dim _FTPPassword As String = ""
    Dim _FTPUsername As String = ""
    Dim _FTPHost As String = ""
    Dim FTPTest As Boolean = False

    ''' <summary>
    ''' Cursor captured when the form is constructed; every exit path of the import puts it back.
    ''' </summary>
    Dim currentCursor As Cursor = System.Windows.Forms.Cursor.Current
    ''' <summary>
    ''' Tick counter shared by the timer; StartTimer and StopTimer reset it.
    ''' </summary>
    Dim _tic As Integer = 0
    Dim tt As Threading.Thread

    ''' <summary>
    ''' Set by TestFTP from the first remote file: full remote path, bare file name and byte size.
    ''' _SaveDate is set by CheckDatum and stored after a successful import.
    ''' </summary>
    Public _ReiseNr As Integer = 0
    Public _EinstellFileFull As String = ""
    Public _EinstellFile As String = ""
    Public _FileSize As Integer = 0
    Public _SaveDate As Date

    ''' <summary>
    ''' When True, the cancel button is hidden and the company-name check and final confirmation are
    ''' skipped, so the import runs without questions.
    ''' </summary>
    Public AutoAction As Boolean = False

    ''' <summary>
    ''' Cached delegates used to re-post SetProgress and StopProgress onto the UI thread.
    ''' </summary>
    Dim CallSetProgress As New MethodInvoker(AddressOf SetProgress)
    Dim CallSetStopProgress As New MethodInvoker(AddressOf StopProgress)

    Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Starts the bar's busy animation; DoEvents lets the form repaint before the blocking FTP call
    ''' that follows.
    ''' </summary>
    Sub StartTimer()
        _tic = 0
        Timer1.Start()
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Stops the animation and empties the bar.
    ''' </summary>
    Sub StopTimer()
        Timer1.Stop()
        _tic = 0
        PG1.EditValue = 0
        System.Windows.Forms.Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Advances the bar by one per tick through 1..99, then wraps to 0, so it loops as a busy
    ''' indicator while TestFTP talks to the server.
    ''' </summary>
    Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Try
            PG1.BeginUpdate()
            _tic += 1
            If _tic < 100 Then
                PG1.EditValue = _tic
            Else
                _tic = 0
                PG1.EditValue = _tic
            End If
            PG1.EndUpdate()

            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' When called from a worker thread, it only posts itself to the UI thread through BeginInvoke
    ''' and returns at once; the bar is touched only on the UI thread.
    ''' </summary>
    Sub SetProgress()

        If Me.InvokeRequired Then
            Me.BeginInvoke(CallSetProgress)
        Else
            Dim _tic As Integer = 0
            For _tic = 0 To 100
                System.Threading.Thread.Sleep(100)

                If _tic < 100 Then
                    PG1.EditValue = _tic
                    System.Windows.Forms.Application.DoEvents()
                Else
                    _tic = 0
                    PG1.EditValue = _tic
                    System.Windows.Forms.Application.DoEvents()
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Thread-safe reset of the bar to zero, marshalled the same way as SetProgress.
    ''' </summary>
    Sub StopProgress()
        If Me.InvokeRequired Then
            Me.BeginInvoke(CallSetStopProgress)
        Else
            PG1.EditValue = 0
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub


    ''' <summary>
    ''' Fills the access fields from the client configuration and sets the "check for updates" box.
    ''' With ConnLog on, a user holding the CheckEinstellungen right gets an editable box loaded
    ''' from their own key, while users without that right get a forced, locked tick. With ConnLog
    ''' off, the box is always editable. A missing or unconvertible stored value falls back to
    ''' ticked.
    ''' </summary>
    Private Sub ReiseExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            txt_ftpNr.Text = Einstellungen.getKonfigMandant("FTPNr")
            txt_username.Text = Einstellungen.getKonfigMandant("FTPUser")
            txt_password.Text = Einstellungen.getKonfigMandant("FTPPassword")

            If Daten.ConnLog = True Then
                If DBDaten.CheckZugriff("CheckEinstellungen") Then
                    CheckUpdate.Enabled = True
                    Try
                        CheckUpdate.Checked = Einstellungen.getKonfigMandant("FTPCheckEinstellungen_" & UserLog.UserName.ToString)
                    Catch ex As Exception
                        CheckUpdate.Checked = True
                    End Try
                Else
                    CheckUpdate.Checked = True
                    CheckUpdate.Enabled = False
                End If
            Else
                Try
                    CheckUpdate.Checked = Einstellungen.getKonfigMandant("FTPCheckEinstellungen_" & UserLog.UserName.ToString)
                Catch ex As Exception
                    CheckUpdate.Checked = True
                End Try
                CheckUpdate.Enabled = True
            End If

            ' An automatic run has no cancel option until some step fails and shows the button
            ' again.
            If AutoAction = True Then
                btn_cancel.Visible = False
            End If


        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try


    End Sub

    
    ''' <summary>
    ''' Import driver. Each step that fails or is declined restores the UI (bar hidden, panel
    ''' enabled, cursor back) and returns, so nothing is deleted locally before every check has
    ''' passed.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try
            Dim _Firma1StrVersion As String

            ' Both the company/advisor number and the account name are needed, because
            ' SetZugriffsdaten builds the FTP user from them.
            If txt_ftpNr.Text.ToString = "" Or txt_username.Text.ToString = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Felder 'Firmen-/Beraternummer' und 'Accountname' dürfen nicht leer bleiben")
            Else

                SetZugriffsdaten()

                ' Called without messages on success; it fills _EinstellFile, _EinstellFileFull
                ' and _FileSize, which every later step relies on. On success it leaves the panel
                ' disabled and the bar visible for the rest of the import.
                If Not (TestFTP(False)) Then
                    btn_cancel.Visible = True
                    Return
                End If

                PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                LabWait.Visible = True
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Panel1.Enabled = False
                Windows.Forms.Application.DoEvents()

                If Not Directory.Exists(PhysDBPath & "\EinstellungenImportFTP") Then
                    Directory.CreateDirectory(PhysDBPath & "\EinstellungenImportFTP")
                End If

                Threading.Thread.Sleep(1000)
                ' False means the remote file's timestamp is not later than the last imported one,
                ' so the user is told the settings are current.
                If CheckDatum(_EinstellFile.ToString) = False Then
                    PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    LabWait.Visible = False
                    DevExpress.XtraEditors.XtraMessageBox.Show("Sie haben die aktuellsten Einstellungen. Ein erneuter Import ist nicht nötig.")
                    Panel1.Enabled = True
                    Windows.Forms.Cursor.Current = currentCursor
                    Windows.Forms.Application.DoEvents()
                    Return
                End If

                ' The bar's maximum becomes the file size in bytes, matching the byte counts that
                ' the download events report.
                RepPG1.Maximum = _FileSize
                If Not (DownloadFile(False, False)) Then
                    PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    LabWait.Visible = False
                    DevExpress.XtraEditors.XtraMessageBox.Show("Die Datenübertragung ist fehlgeschlagen.")
                    Panel1.Enabled = True
                    btn_cancel.Visible = True
                    Windows.Forms.Cursor.Current = currentCursor
                    Windows.Forms.Application.DoEvents()
                    Return
                End If

                Threading.Thread.Sleep(2000)

                ' Extracts the archive into the same folder; a False result is treated as an
                ' archive without the expected data.
                If Not (ZipLib.ExtractImport1(PhysDBPath & "\EinstellungenImportFTP\" & _EinstellFile.ToString, PhysDBPath & "\EinstellungenImportFTP")) Then
                    PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    LabWait.Visible = False
                    Panel1.Enabled = True
                    btn_cancel.Visible = True
                    Windows.Forms.Cursor.Current = currentCursor
                    Windows.Forms.Application.DoEvents()

                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Dieses ZIP Verzeichnis enthält nicht die erforderlichen Daten!")
                    Return
                End If


                ' The extracted database is expected to carry the archive's name with ".zip"
                ' replaced by ".rke". Single quotes are doubled for the copy because the path is
                ' embedded in quoted IN '...' clauses below.
                Dim filename As String = PhysDBPath & "\EinstellungenImportFTP\" & Replace(_EinstellFile, ".zip", ".rke")
                Dim filenameSql As String = Replace(filename, "'", "''")

                If Not (filename = "") Then

                    Dim ConnString As String
                    ConnString = "Provider=" & DBProvider & ";Data Source="
                    ConnString = ConnString & filename.ToString
                    ' The database password is appended only for a ".rkn" suffix; other names open
                    ' without one.
                    If Strings.Right(filename, 4) = ".rkn" Then
                        ConnString = ConnString & ";Jet OLEDB:Database Password=" & UserLog.General
                    Else : ConnString = ConnString & ""
                    End If
                    ConnString = ConnString
                    Dim objADOconnection As New System.Data.OleDb.OleDbConnection(ConnString)

                    Dim oda_Version As OleDb.OleDbDataAdapter
                    ' The import file must contain an Optionen table with a DBVersion in its first
                    ' row; a missing table (Fill throws) or an empty table both abort with the
                    ' same message.
                    oda_Version = New OleDb.OleDbDataAdapter("SELECT * FROM Optionen", objADOconnection)
                    Dim ds_Version As New DataSet
                    ds_Version.Clear()

                    objADOconnection.Open()
                    Try
                        oda_Version.Fill(ds_Version)
                    Catch ex As Exception
                        objADOconnection.Close()
                        DevExpress.XtraEditors.XtraMessageBox.Show("Es wurden keine Versionsinformationen gefunden." & vbNewLine & "Ein Import ist nur möglich, wenn die Importdatei Versionsinformationen enthält.")
                        PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        LabWait.Visible = False
                        Panel1.Enabled = True
                        Windows.Forms.Cursor.Current = currentCursor
                        Windows.Forms.Application.DoEvents()
                        Return
                    End Try
                    objADOconnection.Close()

                    If ds_Version.Tables(0).Rows.Count > 0 Then
                        _Firma1StrVersion = ds_Version.Tables(0).Rows(0).Item("DBVersion").ToString
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("Es wurden keine Versionsinformationen gefunden." & vbNewLine & "Ein Import ist nur möglich, wenn die Importdatei Versionsinformationen enthält.")
                        PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        LabWait.Visible = False
                        Panel1.Enabled = True
                        Windows.Forms.Cursor.Current = currentCursor
                        Windows.Forms.Application.DoEvents()
                        Return
                    End If


                    ' Interactive runs compare the file's FirmendatenFirma value with the local
                    ' one and ask before importing data of another company. Any error while
                    ' reading the Einstellungen table is swallowed, and the import goes on to the
                    ' version check.
                    If AutoAction = False Then

                        Try

                            Dim oda_Firmendaten As OleDb.OleDbDataAdapter
                            oda_Firmendaten = New OleDb.OleDbDataAdapter("SELECT * FROM Einstellungen", objADOconnection)

                            ds_Version.Dispose()
                            ds_Version = New DataSet
                            ds_Version.Clear()
                            objADOconnection.Open()
                            oda_Firmendaten.Fill(ds_Version)
                            objADOconnection.Close()

                            Dim dr_FirmendatenFirma() As DataRow
                            dr_FirmendatenFirma = ds_Version.Tables(0).Select("Einstellung = 'FirmendatenFirma'")

                            If dr_FirmendatenFirma.Length > 0 Then
                                Dim _FirmendatenFirma As String = dr_FirmendatenFirma(0).Item("Wert").ToString
                                If _FirmendatenFirma = Einstellungen.getKonfigMandant("FirmendatenFirma") Then
                                    'OK
                                    Exit Try
                                Else
                                    If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Der Firmenname der Importdatei '" & dr_FirmendatenFirma(0).Item("Wert").ToString & "' und Ihr Firmenname" & vbNewLine & "dieser Datenbank '" & Einstellungen.getKonfigMandant("FirmendatenFirma") & "' stimmen nicht überein!" & vbNewLine & "Möchten Sie die Datei dennoch importieren?", "Import ausführen?", System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                        'OK
                                    Else
                                        PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                        LabWait.Visible = False
                                        Panel1.Enabled = True
                                        Windows.Forms.Cursor.Current = currentCursor
                                        Windows.Forms.Application.DoEvents()
                                        Return
                                    End If
                                End If
                            Else
                                If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Es wurden keine Angaben zum Firmennamen in der Importdatei gefunden." & vbNewLine & "Möchten Sie die Datei dennoch importieren?", "Import ausführen?", System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                    'OK
                                Else
                                    PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                    LabWait.Visible = False
                                    Panel1.Enabled = True
                                    Windows.Forms.Cursor.Current = currentCursor
                                    Windows.Forms.Application.DoEvents()
                                    Return
                                End If
                            End If

                        Catch ex As Exception
                            objADOconnection.Close()
                        End Try
                    End If



                    ' The file's DBVersion must equal the running database version exactly, as a
                    ' string; otherwise nothing is changed.
                    If Not (gl_dbVersion = _Firma1StrVersion) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Die gewählten Einstellungen wurden mit einer anderen Version der Reisekostenabrechnung erstellt." & vbNewLine & "Der Import wird abgebrochen.")
                        PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        LabWait.Visible = False
                        Panel1.Enabled = True
                        btn_cancel.Visible = True
                        Windows.Forms.Cursor.Current = currentCursor
                        Windows.Forms.Application.DoEvents()
                        Return
                    End If

                    If AutoAction = True Then
                        'Nichts
                    Else
                        If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie den Import jetzt starten?", "Aktion bestätigen", System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                            LabWait.Visible = False
                            Panel1.Enabled = True
                            Windows.Forms.Cursor.Current = currentCursor
                            Windows.Forms.Application.DoEvents()
                            Return
                        End If
                    End If


                    'Einstellungen löschen
                    sqlExecute("DELETE * FROM Einstellungen WHERE Einstellung Like 'Firmendaten%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", ConnReisen)
                    sqlExecute("DELETE * FROM Belegarten", ConnReisen)
                    sqlExecute("DELETE * FROM Mitarbeiter", ConnReisen)
                    sqlExecute("DELETE * FROM Fahrzeuge", ConnReisen)
                    sqlExecute("DELETE * FROM Zahlungsarten", ConnReisen)
                    sqlExecute("DELETE * FROM ÜbernachtungFI", ConnReisen)
                    sqlExecute("DELETE * FROM VerpflegungFI", ConnReisen)
                    sqlExecute("DELETE * FROM FahrtkostenpauschalenFI", ConnReisen)
                    sqlExecute("DELETE * FROM Waehrung", ConnReisen)
                    sqlExecute("DELETE * FROM Tageskurse", ConnReisen)
                    sqlExecute("DELETE * FROM Kost1", ConnReisen)
                    sqlExecute("DELETE * FROM Kost2", ConnReisen)

                    ' Jet's IN clause reads the same-named table straight from the extracted file
                    ' into ConnReisen. Each statement runs on its own, so a failing insert leaves
                    ' that table empty.
                    sqlExecute("INSERT INTO Einstellungen SELECT * FROM Einstellungen IN '" & filenameSql & "' WHERE Einstellung Like 'Firmendaten%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", ConnReisen)
                    sqlExecute("INSERT INTO Belegarten SELECT * FROM Belegarten IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO Fahrzeuge SELECT * FROM Fahrzeuge IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO Mitarbeiter SELECT * FROM Mitarbeiter IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO Zahlungsarten SELECT * FROM Zahlungsarten IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO ÜbernachtungFI SELECT * FROM ÜbernachtungFI IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO VerpflegungFI SELECT * FROM VerpflegungFI IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO FahrtkostenpauschalenFI SELECT * FROM FahrtkostenpauschalenFI IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO Waehrung SELECT * FROM Waehrung IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO Tageskurse SELECT * FROM Tageskurse IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO Kost1 SELECT * FROM Kost1 IN '" & filenameSql & "'", ConnReisen)
                    sqlExecute("INSERT INTO Kost2 SELECT * FROM Kost2 IN '" & filenameSql & "'", ConnReisen)


                    ' Zielorte, Startorte, Passtabelle and Entfernungen are replaced only if the
                    ' import file has them. Clear keeps the DataSet's tables, so the deciding case
                    ' is a missing table making Fill throw, which leaves the flag False and the
                    ' local table as it was.
                    Dim existZ As Boolean = False
                    Try
                        Dim oda_Zielorte As OleDb.OleDbDataAdapter
                        oda_Zielorte = New OleDb.OleDbDataAdapter("SELECT * FROM Zielorte", objADOconnection)
                        ds_Version.Clear()
                        objADOconnection.Open()
                        oda_Zielorte.Fill(ds_Version)
                        objADOconnection.Close()
                        If ds_Version.Tables.Count > 0 Then
                            existZ = True
                        Else
                            existZ = False
                        End If
                    Catch ex As Exception
                        objADOconnection.Close()
                        'Table nicht vorhanden
                        existZ = False
                    End Try
                    If existZ = True Then
                        sqlExecute("DELETE * FROM Zielorte", ConnReisen)
                        ' Short pause between the delete and the insert of the same table.
                        System.Threading.Thread.Sleep(50)
                        sqlExecute("INSERT INTO Zielorte SELECT * FROM Zielorte IN '" & filenameSql & "'", ConnReisen)
                    End If


                    Dim existS As Boolean = False
                    Try
                        Dim oda_Startorte As OleDb.OleDbDataAdapter
                        oda_Startorte = New OleDb.OleDbDataAdapter("SELECT * FROM Startorte", objADOconnection)
                        ds_Version.Clear()
                        objADOconnection.Open()
                        oda_Startorte.Fill(ds_Version)
                        objADOconnection.Close()
                        If ds_Version.Tables.Count > 0 Then
                            existS = True
                        Else
                            existS = False
                        End If
                    Catch ex As Exception
                        objADOconnection.Close()
                        'Table nicht vorhanden
                        existS = False
                    End Try
                    If existS = True Then
                        sqlExecute("DELETE * FROM Startorte", ConnReisen)
                        System.Threading.Thread.Sleep(50)
                        sqlExecute("INSERT INTO Startorte SELECT * FROM Startorte IN '" & filenameSql & "'", ConnReisen)
                    End If

                    Dim existP As Boolean = False
                    Try
                        Dim oda_Passtabelle As OleDb.OleDbDataAdapter
                        oda_Passtabelle = New OleDb.OleDbDataAdapter("SELECT * FROM Passtabelle", objADOconnection)
                        ds_Version.Clear()
                        objADOconnection.Open()
                        oda_Passtabelle.Fill(ds_Version)
                        objADOconnection.Close()
                        If ds_Version.Tables.Count > 0 Then
                            existP = True
                        Else
                            existP = False
                        End If

                    Catch ex As Exception
                        objADOconnection.Close()
                        'Table nicht vorhanden
                        existP = False
                    End Try
                    If existP = True Then
                        sqlExecute("DELETE * FROM Passtabelle", ConnReisen)
                        System.Threading.Thread.Sleep(50)
                        sqlExecute("INSERT INTO Passtabelle SELECT * FROM Passtabelle IN '" & filenameSql & "'", ConnReisen)
                    End If

                    Dim existE As Boolean = False
                    Try
                        Dim oda_Entfernungen As OleDb.OleDbDataAdapter
                        oda_Entfernungen = New OleDb.OleDbDataAdapter("SELECT * FROM Entfernungen", objADOconnection)
                        ds_Version.Clear()
                        objADOconnection.Open()
                        oda_Entfernungen.Fill(ds_Version)
                        objADOconnection.Close()
                        If ds_Version.Tables.Count > 0 Then
                            existE = True
                        Else
                            existE = False
                        End If
                    Catch ex As Exception
                        objADOconnection.Close()
                        'Table nicht vorhanden
                        existE = False
                    End Try
                    If existE = True Then
                        sqlExecute("DELETE * FROM Entfernungen", ConnReisen)
                        System.Threading.Thread.Sleep(50)
                        sqlExecute("INSERT INTO Entfernungen SELECT * FROM Entfernungen IN '" & filenameSql & "'", ConnReisen)
                    End If

                End If

                ' Deletes the extracted database; the downloaded zip stays until the next
                ' DownloadFile empties the folder.
                File.Delete(filename)

                Einstellungen.setKonfigMandant("FTPNr", txt_ftpNr.Text.ToString)
                Einstellungen.setKonfigMandant("FTPUser", txt_username.Text.ToString)
                Einstellungen.setKonfigMandant("FTPPassword", txt_password.Text.ToString)
                ' Stores the file's timestamp so the next CheckDatum can compare against it.
                Einstellungen.setKonfigMandant("FTPLetzteEinstellungen", _SaveDate.ToString)
                Einstellungen.setKonfigMandant("FTPCheckEinstellungen_" & UserLog.UserName.ToString, CheckUpdate.Checked.ToString)

                ' If saving the configuration reports failure, the load handler runs again to
                ' reload the fields from stored values.
                If DBDaten.Update_DSEinstellungen(True) = False Then
                    Call ReiseExport_Load(Me, System.EventArgs.Empty)
                End If

                ' Rebuilds the in-memory data sets and reloads the main form so it shows the
                ' imported data; errors from the main form reload are ignored.
                DBDaten.CreateDataSets()

                Try
                    MainForm.Form1_Load(Me, System.EventArgs.Empty)
                Catch
                End Try

                PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                LabWait.Visible = False

                ' Opacity 0 hides the form at once, before Close returns DialogResult.OK to the
                ' caller.
                Me.Opacity = 0
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If


        Catch ex As Exception

            ' Any unexpected error restores the UI and shows the full exception, including one
            ' thrown after local tables were already changed.
            btn_cancel.Visible = True

            PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            LabWait.Visible = False
            Panel1.Enabled = True
            Windows.Forms.Cursor.Current = currentCursor
            Windows.Forms.Application.DoEvents()

            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the remote file's timestamp from fixed positions in its name. Characters 0-3 give the
    ''' year, 5-6 the month, 8-9 the day, 11-12 the hour and 13-14 the minute; they are put together
    ''' as "DD.MM.YYYY hh:mm:00". It returns True when the import should go ahead.
    ''' </summary>
    Function CheckDatum(ByVal _file As String) As Boolean
        Dim _SaveDateFile As Date
        Try

            Dim strDatum As String = ""
            strDatum = strDatum & _file.Substring(8, 2)
            strDatum = strDatum & "."
            strDatum = strDatum & _file.Substring(5, 2)
            strDatum = strDatum & "."
            strDatum = strDatum & _file.Substring(0, 4)
            strDatum = strDatum & " "
            strDatum = strDatum & _file.Substring(11, 2)
            strDatum = strDatum & ":"
            strDatum = strDatum & _file.Substring(13, 2)
            strDatum = strDatum & ":00"

            Try
                ' Implicit string-to-Date conversion under the current culture. If it fails, the
                ' import is allowed and the current time is stored as the save date.
                _SaveDateFile = strDatum
                _SaveDate = _SaveDateFile
            Catch
                _SaveDate = Date.Now
                Return True
            End Try


            ' With no previous import recorded, any file counts as newer.
            If Einstellungen.getKonfigMandant("FTPLetzteEinstellungen") = "" Then
                Return True
            End If

            Dim _SaveDateLast As Date = Einstellungen.getKonfigMandant("FTPLetzteEinstellungen")

            ' Only a strictly later timestamp counts as newer; an equal timestamp means the file
            ' was already imported.
            If _SaveDateLast < _SaveDateFile Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' A name shorter than 15 characters makes Substring throw. After the alert, the
            ' function ends without a Return and yields the default False, which the caller
            ' reports as "settings are current".
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Downloads the remote file into the import folder and returns True on success. URI, IO and
    ''' network errors become an alert and False; other exceptions pass up to btn_ok_Click.
    ''' </summary>
    Function DownloadFile(Optional ByVal _del As Boolean = False, Optional ByVal _refresh As Boolean = True) As Boolean
        Try
            Dim _target As String = PhysDBPath & "\EinstellungenImportFTP/" & _EinstellFile.ToString
            Dim _source As String = _EinstellFileFull.ToString

            ' Resolves the target path and requires its folder to be exactly the import folder,
            ' ignoring case. A remote name containing path parts that lead elsewhere raises an
            ' IOException, which the IO catch below turns into False.
            Dim _targetDir As String = Path.GetFullPath(PhysDBPath & "\EinstellungenImportFTP").TrimEnd("\"c)
            If Not String.Equals(Path.GetDirectoryName(Path.GetFullPath(Replace(_target, "/", "\"))), _targetDir, StringComparison.OrdinalIgnoreCase) Then
                Throw New System.IO.IOException("Ungültiger Dateiname: " & _EinstellFile.ToString)
            End If

            PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Windows.Forms.Application.DoEvents()

            ftp = New FTPclient(_FTPHost, _FTPUsername, _FTPPassword)
            ftp.UsePassive = True

            ' Empties the import folder first, so only the new archive and what is extracted from
            ' it are there.
            Dim di As New DirectoryInfo(PhysDBPath & "\EinstellungenImportFTP")
            Dim aryFi As FileInfo() = di.GetFiles()
            Dim fi As FileInfo
            For Each fi In aryFi
                fi.Delete()
            Next fi

            Threading.Thread.Sleep(100)


            ' The mixed "/" in the target is turned into "\" before it is passed to the client.
            ftp.Download(_source, Replace(_target, "/", "\"), True)

            PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Windows.Forms.Cursor.Current = Cursors.Default
            Windows.Forms.Application.DoEvents()
            PG1.EditValue = 0

            Return True

        Catch ex As System.UriFormatException
            btn_cancel.Visible = True
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
            Return False
        Catch ex As System.IO.IOException
            btn_cancel.Visible = True
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
            Return False
        Catch ex As System.Net.WebException
            btn_cancel.Visible = True
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Runs one non-query on its own connection built from the given connection string. It returns
    ''' True after execution. An empty statement ends without a Return and yields False; an error
    ''' shows a message box and returns False.
    ''' </summary>
    Function sqlExecuteFTP(ByVal sqlString As String, ByVal db As String) As Boolean
        Try
            If Not (sqlString = "") Then
                Dim sqlConnection As OleDbConnection = New OleDbConnection(db)
                Dim sqlCommand As OleDbCommand = New OleDbCommand(sqlString, sqlConnection)
                sqlCommand.CommandType = CommandType.Text
                sqlConnection.Open()
                sqlCommand.ExecuteNonQuery()
                sqlConnection.Close()
                sqlConnection.Dispose()
                Return True
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, ex.Source)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Both client events set the bar to the reported value, capped at the maximum that
    ''' btn_ok_Click set to the file size, so the bar never goes past it.
    ''' </summary>
    Private Sub ftp_StatusChange(ByVal status As Integer) Handles ftp.StatusChange
        PG1.BeginUpdate()
        PG1.EditValue = Math.Min(RepPG1.Maximum, status)
        PG1.EndUpdate()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub ftp_StatusChangeDownload(ByVal status As Integer) Handles ftp.StatusChangeDownload
        PG1.BeginUpdate()
        PG1.EditValue = Math.Min(RepPG1.Maximum, status)
        PG1.EndUpdate()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Manual connection test: saves and builds the credentials, then runs TestFTP with messages.
    ''' </summary>
    Private Sub btn_ftptest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ftptest.Click
        If txt_ftpNr.Text.ToString = "" Or txt_username.Text.ToString = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Felder 'Firmen-/Beraternummer' und 'Accountname' dürfen nicht leer bleiben")
        Else
            SetZugriffsdaten()
            Call TestFTP()
        End If
    End Sub

    ''' <summary>
    ''' Connects, lists "/settings/" and keeps only the first file entry, storing its full path,
    ''' name and size for the download. Errors while listing are swallowed, so they end in "no
    ''' settings file found" rather than in the connection error. With _showmess False, success
    ''' shows no message and leaves the panel disabled for the caller; failure always restores the
    ''' UI and shows a message.
    ''' </summary>
    Function TestFTP(Optional ByVal _showmess As Boolean = True) As Boolean
        Try
            Call StartTimer()
            System.Windows.Forms.Application.DoEvents()

            PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Panel1.Enabled = False
            Windows.Forms.Application.DoEvents()

            ftp = New FTPclient(_FTPHost, _FTPUsername, _FTPPassword)
            ftp.UsePassive = True

            Dim i As Integer = 0
            Try
                Dim _dir As FTPdirectory
                Dim _files As FTPdirectory = ftp.ListDirectoryDetail("/settings/")
                ' Only the file entries are iterated; the loop leaves after the first one, so i is
                ' at most 1.
                _dir = _files.GetFiles("")

                Dim file As FTPfileInfo
                For Each file In _dir
                    i = i + 1
                    _EinstellFileFull = file.FullName
                    _EinstellFile = Path.GetFileName(file.Filename)
                    ' CInt throws if the size does not fit an Integer. That is swallowed by the
                    ' inner Catch, and because i was already raised, the test still succeeds.
                    _FileSize = CInt(file.Size)
                    Exit For
                Next file
            Catch
            End Try

            If _showmess = True Then
                PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Panel1.Enabled = True
                Windows.Forms.Cursor.Current = currentCursor
                Windows.Forms.Application.DoEvents()
            End If

            Call StopTimer()
            Windows.Forms.Application.DoEvents()


            If i > 0 Then

                If _showmess = True Then
                    PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Panel1.Enabled = True
                    Windows.Forms.Cursor.Current = currentCursor
                    Windows.Forms.Application.DoEvents()
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Verbindung wurde erfolgreich hergestellt und eine Einstellungsdatei gefunden!")
                End If
                Return True

            Else

                PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Panel1.Enabled = True
                Windows.Forms.Cursor.Current = currentCursor
                Windows.Forms.Application.DoEvents()
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Es wurde keine Einstellungsdatei gefunden!")
                Return False
            End If

        Catch ex As Exception
            btn_cancel.Visible = True
            Panel1.Enabled = True
            Windows.Forms.Cursor.Current = currentCursor
            Windows.Forms.Application.DoEvents()
            Call StopTimer()
            Windows.Forms.Application.DoEvents()
            FTPTest = False
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Verbindung konnte nicht hergestellt werden! Bitte überprüfen Sie Ihre Zugriffsdaten.")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves the typed access data and the checkbox to the configuration, then builds the FTP
    ''' session data. The typed password is used as is, and an empty one falls back to a decrypted
    ''' value. The user name is made of a decrypted prefix, "-", the program code, "-" and the typed
    ''' account name. The host is also a decrypted value.
    ''' </summary>
    Sub SetZugriffsdaten()
        Try
            Einstellungen.setKonfigMandant("FTPNr", txt_ftpNr.Text.ToString)
            Einstellungen.setKonfigMandant("FTPUser", txt_username.Text.ToString)
            Einstellungen.setKonfigMandant("FTPPassword", txt_password.Text.ToString)
            Einstellungen.setKonfigMandant("FTPCheckEinstellungen_" & UserLog.UserName.ToString, CheckUpdate.Checked.ToString)
            DBDaten.Update_DSEinstellungen(True)

            Dim crypt As New crypto
            If txt_password.Text.ToString = "" Then
                _FTPPassword = crypt.Decrypt("")
            Else
                _FTPPassword = txt_password.Text.ToString
            End If
            _FTPUsername = crypt.Decrypt("rKOryOsCLYA=") & "-" & _Programm.ToString & "-" & txt_username.Text.ToString
            _FTPHost = crypt.Decrypt("")
        Catch ex As Exception
            btn_cancel.Visible = True
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the typed fields even on cancel, so they appear the next time the form opens, then
    ''' hides and closes it with DialogResult.Cancel.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Try

            Einstellungen.setKonfigMandant("FTPNr", txt_ftpNr.Text.ToString)
            Einstellungen.setKonfigMandant("FTPUser", txt_username.Text.ToString)
            Einstellungen.setKonfigMandant("FTPPassword", txt_password.Text.ToString)
            Einstellungen.setKonfigMandant("FTPCheckEinstellungen_" & UserLog.UserName.ToString, CheckUpdate.Checked.ToString)
            DBDaten.Update_DSEinstellungen(True)

            Me.Opacity = 0
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub


End Class
