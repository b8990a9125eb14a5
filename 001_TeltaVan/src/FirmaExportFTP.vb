' A dialog that copies the current database file into a "FirmaExportFTP" subfolder under a
' timestamped name, zips it, uploads the zip over FTP and opens a prefilled support email. The OK
' handler drives the sequence: SetZugriffsdaten fills the three credential fields, TestFTP checks
' the connection with them, UploadToFTP sends the archive and then checks that it exists on the
' server. The ftp field is shared, and its status events move the PG1 progress bar during
' transfers. The Timer1 routines animate PG1 while the connection test runs. Every failure branch
' hides the progress UI, re-enables Panel1 and restores the saved cursor.
Imports System.Threading
Imports System.Net
Imports System.IO

Public Class FirmaExportFTP
#Region "Deklarationen und Variablen"
    ''' <summary>
    ''' Declared WithEvents so that the status handlers below receive progress events from whichever
    ''' client instance was assigned last.
    ''' </summary>
    Public WithEvents ftp As GalraLixFTPClient.Utilities.FTP.FTPclient
    Private _Programm As String = "rk"

    Private _FTPPassword As String = ""
    Private _FTPUsername As String = ""
    Private _FTPHost As String = ""
    ''' <summary>
    ''' Set to True after a successful directory listing in TestFTP and to False when it fails.
    ''' </summary>
    Private FTPTest As Boolean = False

    ''' <summary>
    ''' Captured when the form is constructed, so every branch that ends a wait restores the cursor
    ''' that was active before the form first set the wait cursor.
    ''' </summary>
    Private currentCursor As Cursor = Cursor.Current

    ''' <summary>
    ''' Tick counter for the progress animation. StartTimer and StopTimer both reset it, so each run
    ''' starts again from zero.
    ''' </summary>
    Private _tic As Integer = 0

    Private tt As Thread

    Public _ReiseNr As Integer = 0
#End Region
    Private _strreisende As String = ""

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Public Sub StartTimer()
        _tic = 0
        Timer1.Start()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Also sets PG1 back to 0, so the bar does not stay partly filled after the connection test.
    ''' </summary>
    Public Sub StopTimer()
        Timer1.Stop()
        _tic = 0
        PG1.EditValue = 0
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each tick moves PG1 up by one. When the count reaches 100, both the counter and the bar go
    ''' back to 0, so the bar shows 1 to 99 and then starts over.
    ''' </summary>
    Public Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            PG1.BeginUpdate()
            _tic = _tic + 1

            If _tic < 100 Then
                Me.PG1.EditValue = _tic
            Else
                _tic = 0
                Me.PG1.EditValue = _tic
            End If
            PG1.EndUpdate()
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' These delegates let SetProgress and StopProgress call themselves again on the UI thread
    ''' through BeginInvoke when they are called from another thread.
    ''' </summary>
    Dim CallSetProgress As New MethodInvoker(AddressOf SetProgress)
    Dim CallSetStopProgress As New MethodInvoker(AddressOf StopProgress)

    ''' <summary>
    ''' On the UI thread, sets PG1 to 0 through 99 with a 100 ms pause between steps. Whenever the
    ''' index reaches 100 it is set back to 0.
    ''' </summary>
    Public Sub SetProgress()
        If InvokeRequired = False Then


            Dim i As Integer = 0
            For i = 0 To 100
                System.Threading.Thread.Sleep(100)

                If i < 100 Then
                    PG1.EditValue = CInt(i)
                    Application.DoEvents()
                Else
                    i = 0
                    PG1.EditValue = CInt(i)
                    Application.DoEvents()
                End If
            Next
        Else
            BeginInvoke(CallSetProgress)
        End If
    End Sub


    Public Sub StopProgress()
        If InvokeRequired = False Then
            PG1.EditValue = 0
            Application.DoEvents()
        Else
            BeginInvoke(CallSetStopProgress)
        End If
    End Sub

    ''' <summary>
    ''' Shows the path of the physical database file that will be exported.
    ''' </summary>
    Private Sub ReiseExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.MemoFirma.Text = Daten.PhysDB.ToString
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Setting Opacity to 0 hides the form at once while Close runs.
    ''' </summary>
    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.Opacity = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the whole export. It stops early if the connection test fails, if the user answers No,
    ''' if zipping fails or if the upload fails, and each of those exits undoes the busy UI state.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try

            ' Credentials have to be loaded before TestFTP, because TestFTP builds its client from
            ' the three fields.
            SetZugriffsdaten()
            ' Passing False keeps the progress bar visible and the panel disabled after a
            ' successful test, because the export continues straight away.
            If TestFTP(False) = False Then
                Exit Sub
            End If
            Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.LabWait.Visible = True
            Cursor.Current = Cursors.WaitCursor
            Me.Panel1.Enabled = False
            Application.DoEvents()

            Dim backup As Object = True
            If Directory.Exists(Daten.PhysDBPath & "\FirmaExportFTP\") = False Then
                System.IO.Directory.CreateDirectory(Daten.PhysDBPath & "\FirmaExportFTP\")
            End If

            ' Builds the name part from the database name. Slashes, backslashes and line breaks
            ' become spaces, and ReplaceStr then removes or transliterates special characters.
            Dim RKBackUpName As String = Variablen._RKDB.ToString
            RKBackUpName = Replace(RKBackUpName, "/", " ")
            RKBackUpName = Replace(RKBackUpName, "\", " ")
            RKBackUpName = Replace(RKBackUpName, vbCrLf, " ")
            RKBackUpName = ReplaceStr(RKBackUpName)
            Dim myFilepath As String = ""


            ' Month and day are padded to two digits, so month 3 becomes "03" and month 11 stays
            ' "11". The pattern is year-month-day.
            myFilepath = myFilepath & DateTime.Now.Year.ToString & "-" & IIf(Len(DateAndTime.Now.Month.ToString) = 1, "0" + DateAndTime.Now.Month.ToString, DateAndTime.Now.Month) & "-" & IIf(Len(DateAndTime.Now.Day.ToString) = 1, "0" + DateAndTime.Now.Day.ToString, DateAndTime.Now.Day)

            ' Removes the colons from the short time string, so "14:05" becomes "1405". The exact
            ' format depends on the current culture.
            myFilepath = myFilepath + "-" + Replace(DateTime.Now.ToShortTimeString, ":", "")
            myFilepath = myFilepath + "-Support-rk-" + RKBackUpName.ToString + ".rkdb"

            Dim RKBackUpAdressAndName As String = Daten.PhysDBPath & "\FirmaExportFTP\" & myFilepath
            ' The copy overwrites an existing file of the same name, which happens when the export
            ' runs twice within the same minute.
            File.Copy(Daten.PhysDB, RKBackUpAdressAndName, True)
            Thread.Sleep(100)
            ' The copy already exists at this point. Answering No leaves it in the export folder
            ' and only resets the UI.
            If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie jetzt die Übertragung Ihrer Datenbank an das solvero Rechenzentrum, zu Supportzwecken starten?", "Datenübertragung...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Thread.Sleep(1000)
            Else
                Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.LabWait.Visible = False
                Me.Panel1.Enabled = True
                Cursor.Current = currentCursor
                Application.DoEvents()
                Exit Sub

            End If
            ' The zip path is the same as the copy's path with the extension changed. Any older
            ' zip with that name is deleted first so the archive is created fresh.
            Dim RKBackUpAdressAndNameZIP As String = Replace(RKBackUpAdressAndName, ".rkdb", ".zip")
            If File.Exists(RKBackUpAdressAndNameZIP) Then File.Delete(RKBackUpAdressAndNameZIP)
            Thread.Sleep(100)
            Try
                ' On success only the zip is kept. On failure or an exception, both files are
                ' deleted and the user is asked to try again.
                If ZipLib.CreateArchive(RKBackUpAdressAndNameZIP, RKBackUpAdressAndName) = True Then
                    File.Delete(RKBackUpAdressAndName)
                Else
                    Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Me.LabWait.Visible = False
                    File.Delete(RKBackUpAdressAndName)
                    File.Delete(RKBackUpAdressAndNameZIP)
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das ZIP konnte nicht erstellt werden. Versuchen Sie es erneut.")
                    Me.Panel1.Enabled = True
                    Cursor.Current = currentCursor
                    Application.DoEvents()
                    Exit Sub
                End If
            Catch
                Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.LabWait.Visible = False
                ' This cleanup has its own Try block, so a failed delete cannot stop the error
                ' message and the UI reset that follow.
                Try
                    File.Delete(RKBackUpAdressAndName)
                    File.Delete(RKBackUpAdressAndNameZIP)
                Catch
                End Try

                DevExpress.XtraEditors.XtraMessageBox.Show("Das ZIP konnte nicht erstellt werden. Versuchen Sie es erneut.")
                Me.Panel1.Enabled = True
                Cursor.Current = currentCursor
                Application.DoEvents()
                Exit Sub
            End Try

            ' The remote name is the bare file name with the .zip extension. On failure the local
            ' zip is deleted and a connection hint is shown.
            If UploadToFTP(RKBackUpAdressAndNameZIP, Replace(myFilepath, ".rkdb", ".zip")) Then
            Else
                Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.LabWait.Visible = False
                File.Delete(RKBackUpAdressAndNameZIP)
                DevExpress.XtraEditors.XtraMessageBox.Show("Die Datenübertragung ist fehlgeschlagen!" + vbCrLf + "Stellen Sie sicher, dass Sie mit dem Internet verbunden sind und versuchen Sie es erneut.", "Übertragunsfehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Panel1.Enabled = True
                Cursor.Current = currentCursor
                Application.DoEvents()
                Exit Sub
            End If

            DevExpress.XtraEditors.XtraMessageBox.Show("Datenbank: '" & Variablen._RKDB.ToString & "' wurde erfolgreich an das solvero Rechenzentrum übertragen.")
            Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.LabWait.Visible = False
            Dim Info As String
            Try
                Info = "Lizenz: " & ModuleMain.Lizenzversion.ToString()
                ' The company name is added only when it is set. Errors while reading it are
                ' ignored, so the email still opens without it.
                Try
                    If Einstellungen.getKonfigMandant("FirmendatenFirma") <> "" Then
                        Info += vbCrLf & vbCrLf & "Firmenname: " & Replace(Einstellungen.getKonfigMandant("FirmendatenFirma"), vbCrLf, " ")
                    End If
                Catch ex As Exception
                End Try
                Info += vbCrLf & vbCrLf & "Sie haben soeben folgende Datenbank an das solvero Rechenzentrum übertragen bekommen:" + vbCrLf + vbCrLf
                Info = Info + Replace(myFilepath, ".rkdb", ".zip")
                ' Line breaks are reduced to LF before percent-encoding, so the body can be
                ' appended to the mailto URI.
                Info = Uri.EscapeDataString(Replace(Info, vbCrLf, vbLf))

                ' Starts the system's default mail handler. Any error from here up to the email is
                ' swallowed, so the dialog still closes with OK after a successful upload.
                System.Diagnostics.Process.Start("mailto:" & Setup.Support & "?subject=Datenbankübertragung an das solvero Rechenzentrum&body=" + Info)
            Catch
            End Try

            Me.Opacity = 0
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception

            ' Any unexpected exception leaves the form open with its controls enabled again, so
            ' the user can retry.
            Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.LabWait.Visible = False
            Me.Panel1.Enabled = True
            Cursor.Current = currentCursor
            Application.DoEvents()
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the characters in the list and turns German umlauts into two-letter forms, so
    ''' "Müller/Ä" becomes "MuellerAe" once "/" has been removed. Replacements run in list order. On
    ''' an exception it shows the error and returns Nothing.
    ''' </summary>
    Public Function ReplaceStr(ByVal Str As String) As String
        Try
            Dim Ersetzen As String = ".,;,:,<,>,ß,ä,ü,ö,Ä,Ö,Ü,*,+,~,#,!,§,$,%,&,/,(,),?,\,{,[,],},`,´,|,^,°,'','"
            Dim mArray As Array = Split(Ersetzen, ",")

            ' Any list entry that is not an umlaut, including "ß", is replaced with the empty
            ' string.
            For i As Integer = 0 To UBound(mArray)
                If mArray(i) = "ä" Then
                    Str = Replace(Str, mArray(i), "ae")
                ElseIf mArray(i) = "ü" Then
                    Str = Replace(Str, mArray(i), "ue")
                ElseIf mArray(i) = "ö" Then
                    Str = Replace(Str, mArray(i), "oe")
                ElseIf mArray(i) = "Ä" Then
                    Str = Replace(Str, mArray(i), "Ae")
                ElseIf mArray(i) = "Ö" Then
                    Str = Replace(Str, mArray(i), "Oe")
                ElseIf mArray(i) = "Ü" Then
                    Str = Replace(Str, mArray(i), "Ue")
                Else
                    Str = Replace(Str, mArray(i), "")

                End If
            Next
            Return Str
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Clamps the reported value to the bar's maximum, so with a maximum of 100 a status of 150
    ''' shows as 100.
    ''' </summary>
    Private Sub ftp_StatusChange(ByVal status As Integer) Handles ftp.StatusChange
        PG1.BeginUpdate()

        PG1.EditValue = Math.Min(RepPG1.Maximum, status)
        PG1.EndUpdate()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Uses the same clamping as the upload handler, applied to download events.
    ''' </summary>
    Private Sub ftp_StatusChangeDownload(ByVal status As Integer) Handles ftp.StatusChangeDownload
        PG1.BeginUpdate()

        PG1.EditValue = Math.Min(RepPG1.Maximum, status)
        PG1.EndUpdate()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns True only when the file exists on the server after the upload. UriFormatException,
    ''' IOException and WebException are reported and return False, and any other exception reaches
    ''' the caller's handler.
    ''' </summary>
    Public Function UploadToFTP(ByVal _localfile As String, ByVal _remotefile As String) As Boolean
        Try
            Dim localfile As String = _localfile
            Dim remotefile As String = _remotefile
            Cursor.Current = Cursors.WaitCursor
            Me.Panel1.Enabled = False
            Application.DoEvents()
            ' A new client is assigned to the WithEvents field, so its upload progress reaches
            ' ftp_StatusChange.
            ftp = New GalraLixFTPClient.Utilities.FTP.FTPclient(_FTPHost, _FTPUsername, _FTPPassword)
            ftp.UsePassive = True
            ' Forward slashes in the local path become backslashes, and the remote name gets a
            ' leading "/".
            ftp.Upload(Replace(localfile, "/", "\"), "/" & remotefile)
            ' A second, separate client performs the existence check after the upload.
            Dim CheckFile As New GalraLixFTPClient.Utilities.FTP.FTPclient(_FTPHost, _FTPUsername, _FTPPassword)
            CheckFile.UsePassive = True
            If CheckFile.FtpFileExists(remotefile) = False Then
                Return False
            End If
            Me.Panel1.Enabled = True
            Cursor.Current = currentCursor
            Application.DoEvents()
            Return True
        Catch d As UriFormatException
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, d.Message)
            Return False
        Catch c As IO.IOException
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, c.Message)
            Return False
        Catch b As WebException
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, b.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Listing the root directory serves as the connection check. Any exception counts as failure
    ''' and shows the credentials message whatever the value of _showmess.
    ''' </summary>
    Public Function TestFTP(Optional ByVal _showmess As Boolean = True) As Boolean
        Try
            StartTimer()
            Application.DoEvents()
            Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Cursor.Current = Cursors.WaitCursor

            Me.Panel1.Enabled = False
            Application.DoEvents()
            ftp = New GalraLixFTPClient.Utilities.FTP.FTPclient(_FTPHost, _FTPUsername, _FTPPassword)
            ftp.UsePassive = True
            ftp.ListDirectory("")
            ' Only an interactive test restores the UI. The export path leaves it busy for the
            ' steps that follow.
            If _showmess = True Then
                Me.PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.Panel1.Enabled = True
                Cursor.Current = currentCursor
                Application.DoEvents()
            End If
            StopTimer()
            Application.DoEvents()
            If _showmess = True Then DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Verbindung wurde erfolgreich hergestellt")
            FTPTest = True
            Return True
        Catch f As Exception
            Me.Panel1.Enabled = True
            Cursor.Current = currentCursor
            Application.DoEvents()
            StopTimer()
            Application.DoEvents()
            FTPTest = False
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Verbindung konnte nicht hergestellt werden! Bitte überprüfen Sie Ihre Zugriffsdaten.")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Decrypts the stored credentials into the fields used by TestFTP and UploadToFTP. A failure
    ''' raises an alert and leaves the previous values in place.
    ''' </summary>
    Public Sub SetZugriffsdaten()
        Try
            Dim trpl As New crypto
            _FTPPassword = trpl.Decrypt("<ENCRYPTED_FTP_PASSWORD>")
            _FTPUsername = trpl.Decrypt("")
            _FTPHost = trpl.Decrypt("")
        Catch ex As Exception

            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' The test button reloads the credentials and runs the test with a result message.
    ''' </summary>
    Private Sub btn_ftptest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ftptest.Click
        Try
            SetZugriffsdaten()
            TestFTP(True)
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

End Class
