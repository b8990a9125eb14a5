' Exports completed trips (x_status 'abgeschlossen') from the Reisen database into a new Access
' file, zips it and uploads it over FTP. Load fills the month, traveller and trip pickers and
' builds a traveller filter from the logged-in user's rights. The OK handler turns the picker
' values into one WHERE clause, counts the matching trips, copies trips, child tables and
' optionally master tables with SELECT INTO ... IN, then zips, uploads, marks or locks, and saves
' the settings. SetZugriffsdaten fills the private host, user and password fields that TestFTP and
' UploadToFTP read, so it must run before either of them. The progress bar is driven by Timer1
' during the connection test and by the FTP client's status events during upload.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraEditors
Imports System.Data.OleDb

Public Class ReiseExportFTP

    ''' <summary>
    ''' Declared WithEvents so the StatusChange handlers below receive progress; TestFTP and
    ''' UploadToFTP each assign a new client here, which rebinds the handlers to that instance.
    ''' </summary>
    Public WithEvents ftp As GalraLixFTPClient.Utilities.FTP.FTPclient
    ''' <summary>
    ''' Inserted into the FTP user name by SetZugriffsdaten, between the decrypted prefix and the
    ''' account name typed by the user.
    ''' </summary>
    Dim _Programm As String = "rk"
    ''' <summary>
    ''' These three are empty until SetZugriffsdaten runs; a client built before that gets empty
    ''' credentials and host.
    ''' </summary>
    Dim _FTPPassword As String = ""
    Dim _FTPUsername As String = ""
    Dim _FTPHost As String = ""
    ''' <summary>
    ''' Set True only by a successful TestFTP and False by a failed one; btn_ok_Click skips its own
    ''' connection test while it is True.
    ''' </summary>
    Dim FTPTest As Boolean = False

    ''' <summary>
    ''' Captured when the form is constructed and put back after every wait phase and error path.
    ''' </summary>
    Dim currentCursor As Cursor = Cursor.Current

    ''' <summary>
    ''' Counter for Timer1_Tick; StartTimer and StopTimer both reset it so the bar restarts from
    ''' zero.
    ''' </summary>
    Dim _tic As Integer = 0
    Dim tt As System.Threading.Thread
    ''' <summary>
    ''' Set by the caller before the form loads; a value above 0 preselects that trip in the Reise
    ''' picker and clears the month and traveller filters.
    ''' </summary>
    Public _ReiseNr As Integer = 0
    ''' <summary>
    ''' SQL fragment beginning with " AND ", built in Load and appended both to the trip list query
    ''' and to the export WHERE when no traveller is picked; it stays empty when ConnLog is False.
    ''' </summary>
    Dim _strreisende As String = ""

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie jegliche initialisierende Vorgänge nach dem Aufruf "InitializeComponent" hinzu.

    End Sub

    Sub StartTimer()
        ' Reset before starting so the bar begins at 0; DoEvents lets the bar repaint before the
        ' blocking FTP call that follows in TestFTP.
        _tic = 0
        Me.Timer1.Start()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Sub StopTimer()
        Me.Timer1.Stop()
        _tic = 0
        ' Clearing the bar here leaves no stale position after the test finishes or fails.
        Me.PG1.EditValue = 0
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Advances the bar by one per tick and wraps at 100: when _tic is 99 the next tick makes it
    ''' 100, which fails the &lt; 100 test and resets both counter and bar to 0.
    ''' </summary>
    Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Try
            Me.PG1.BeginUpdate()
            _tic += 1
            If _tic < 100 Then
                Me.PG1.EditValue = _tic
            Else
                _tic = 0
                Me.PG1.EditValue = _tic
            End If
            Me.PG1.EndUpdate()
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            ' Errors during painting are shown rather than propagated, so a failing tick does not
            ' stop the timer.
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Delegate used to re-enter SetProgress on the UI thread through BeginInvoke.
    ''' </summary>
    Dim CallSetProgress As New MethodInvoker(AddressOf SetProgress)
    ''' <summary>
    ''' On the UI thread, steps the bar from 0 to 99 with a 100 ms sleep per step, which blocks the
    ''' thread for about ten seconds while DoEvents keeps the window painting; from another thread
    ''' it posts itself to the UI thread and returns at once.
    ''' </summary>
    Public Sub SetProgress()
        If Me.InvokeRequired = False Then
            Dim tic As Integer = 0
            For tic = 0 To 100
                System.Threading.Thread.Sleep(100)
                If tic < 100 Then
                    Me.PG1.EditValue = tic
                    System.Windows.Forms.Application.DoEvents()
                Else
                    ' At 100 the bar is reset and the loop is left, so it runs exactly one pass
                    ' from 0 to 99.
                    tic = 0
                    Me.PG1.EditValue = tic
                    System.Windows.Forms.Application.DoEvents()
                    Exit For
                End If
            Next
        Else
            Me.BeginInvoke(Me.CallSetProgress)
        End If

    End Sub
    ''' <summary>
    ''' Delegate used to marshal StopProgress onto the UI thread.
    ''' </summary>
    Dim CallSetStopProgress As New MethodInvoker(AddressOf StopProgress)
    ''' <summary>
    ''' Resets the bar to 0, posting itself to the UI thread when called from elsewhere.
    ''' </summary>
    Public Sub StopProgress()
        If Me.InvokeRequired = False Then
            Me.PG1.EditValue = 0
            System.Windows.Forms.Application.DoEvents()

        Else
            Me.BeginInvoke(Me.CallSetStopProgress)
        End If

    End Sub
    ''' <summary>
    ''' Any exception in this handler is shown as a message box and the remaining setup steps are
    ''' skipped, so the FTP fields may stay empty.
    ''' </summary>
    Private Sub ReiseExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dtMonate As New DataTable
            ' The returned rows carry dates in the "Monate" column; they are shown as MM.yyyy, the
            ' same format btn_ok_Click compares against x_Buchungsmonat.
            dtMonate = SetBuchungsMonat()
            For Each dr As DataRow In dtMonate.Rows
                Me.Monat.Properties.Items.Add(Format(dr.Item("Monate"), "MM.yyyy"))
            Next
            ' The empty Catch keeps loading going when the saved month cannot be read or selected;
            ' the picker then stays empty.
            Try
                Dim _letztermon As String = Einstellungen.getKonfigMandant("LetzterMonat")
                Me.Monat.SelectedItem = _letztermon
            Catch
            End Try
            Dim _dshelper As New DataSetHelper
            ' Distinct traveller names come from the first table of DBDaten.DSReisen, so the
            ' picker offers only travellers that already have trips.
            Dim _dtm As DataTable = _dshelper.SelectDistinct("DistinctMitarbeiter", DBDaten.DSReisen.Tables(0), "Reisender")
            _strreisende = ""
            Dim _strstring As String = ""
            ' For a restricted user (ConnLog on, not admin) a traveller is listed only if it
            ' appears in Owner or equals the user's own traveller; each listed name also adds a
            ' quoted literal with doubled single quotes and a trailing comma to _strstring. Admins
            ' and sessions without ConnLog see every name and collect no literals.
            For Each _dr As DataRow In _dtm.Rows
                If ConnLog = True Then
                    If Not UserLog.IstAdmin Then
                        ' Owner is split on ", ", so "Meier, Schulz" yields two names and a
                        ' traveller must match one of them exactly, including case.
                        If Array.IndexOf(Split(UserLog.Owner.ToString, ", "), _dr("Reisender").ToString) >= 0 Then
                            Me.Mitarbeiter.Properties.Items.Add(_dr.Item("Reisender"))
                            _strstring &= "'" & Replace(_dr("Reisender").ToString, "'", "''") & "',"
                        ElseIf _dr("Reisender").ToString = UserLog.Reisender.ToString Then
                            Me.Mitarbeiter.Properties.Items.Add(_dr.Item("Reisender"))
                            _strstring &= "'" & Replace(_dr("Reisender").ToString, "'", "''") & "',"
                        End If
                    Else
                        Me.Mitarbeiter.Properties.Items.Add(_dr.Item("Reisender"))
                    End If
                Else
                    Me.Mitarbeiter.Properties.Items.Add(_dr.Item("Reisender"))
                End If
            Next
            If ConnLog = True Then
                If Not UserLog.IstAdmin Then
                    Try
                        ' Left drops the trailing comma, turning "'A','B'," into "'A','B'". When
                        ' no name was collected the length is -1, Left throws, and the Catch falls
                        ' back to the user's own traveller name.
                        _strreisende = " AND Reisender IN(" & Microsoft.VisualBasic.Left(_strstring, Len(_strstring) - 1) & ") "
                    Catch
                        _strreisende = " AND Reisender = '" & Replace(UserLog.Reisender.ToString, "'", "''") & "' "
                    End Try
                Else
                    ' Admins get a filter that excludes only trips without a traveller.
                    _strreisende = " AND Reisender IS NOT NULL "
                End If
            End If
            Try
                Dim _letztermitarbeiter As String = Einstellungen.getKonfigMandant("LetzterMitarbeiter")
                Me.Mitarbeiter.SelectedItem = _letztermitarbeiter
            Catch
            End Try
            Dim ds As New DataSet
            ' The trip picker offers only completed trips within the user's traveller filter,
            ' sorted by traveller.
            ds = DBDaten.CreateDS(ConnReisen, "Select * from  Reisen where x_status = 'abgeschlossen' " & _strreisende & " Order by Reisender")
            Reise.Properties.DataSource = ds.Tables(0)
            If _ReiseNr > 0 Then
                Me.Reise.EditValue = _ReiseNr
            End If
            ' A preselected trip takes precedence, so month and traveller are cleared to keep the
            ' three filters exclusive.
            If Not Reise.EditValue Is Nothing Then
                Me.Monat.Text = "" : Me.Mitarbeiter.Text = ""
            End If
            ' Restores the FTP settings that btn_ok_Click and SetZugriffsdaten save under these
            ' same keys.
            Me.txt_ftpNr.Text = Einstellungen.getKonfigMandant("FTPNr")
            Me.txt_username.Text = Einstellungen.getKonfigMandant("FTPUser")
            Me.txt_password.Text = Einstellungen.getKonfigMandant("FTPPassword")
            Me.txt_mandant.Text = Einstellungen.getKonfigMandant("FTPMandant")
            'markiert exportierte
            If Einstellungen.getKonfigMandant("ExportKennzeichnen") = "1" Then
                Me.exportierteMarkieren.Checked = True
            End If
            If Einstellungen.getKonfigMandant("ExportSperren") = "1" Then
                Me.exportierteSperren.Checked = True
            End If
            ' Users with the "FTPEinstellungen" right get the settings export switched on and may
            ' change it; everyone else has it forced off and locked, so btn_ok_Click takes the
            ' minimal settings branch for them.
            If CheckZugriff("FTPEinstellungen") = True Then
                Me.CheckEinstellungen.Checked = True
                Me.CheckEinstellungen.Enabled = True
            Else
                Me.CheckEinstellungen.Checked = False
                Me.CheckEinstellungen.Enabled = False
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    Private Sub btn_alle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clearing all three filters makes btn_ok_Click export every completed trip inside the
        ' user's traveller filter.
        Me.Monat.Text = "" : Me.Mitarbeiter.Text = "" : Me.Reise.EditValue = Nothing
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        ' The form is made transparent before closing, so it vanishes at once while Close runs.
        Me.Opacity = 0
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Monat_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Monat.ButtonClick
        ' Button index 1 is treated as the clear button of the editor; other buttons leave the
        ' value alone.
        If e.Button.Index = 1 Then Me.Monat.Text = ""
    End Sub

    Private Sub Monat_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles Monat.CloseUp
        ' Picking a month discards any picked trip, because a trip overrides month and traveller
        ' in the export filter.
        If Not e.Value = "" Then Me.Reise.EditValue = Nothing
    End Sub

    Private Sub Mitarbeiter_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Mitarbeiter.ButtonClick
        If e.Button.Index = 1 Then Me.Mitarbeiter.Text = ""
    End Sub

    Private Sub Mitarbeiter_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles Mitarbeiter.CloseUp
        ' Picking a traveller likewise discards the picked trip.
        If Not e.Value = "" Then Me.Reise.EditValue = Nothing
    End Sub

    Private Sub Reise_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Reise.ButtonClick
        ' Button index 1 clears the trip selection.
        If e.Button.Index = 1 Then Me.Reise.EditValue = Nothing
    End Sub

    Private Sub Reise_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles Reise.CloseUp
        ' Picking a non-zero trip clears month and traveller; both assignments sit inside the
        ' single-line If, so neither runs for 0.
        If Not e.Value = 0 Then Me.Monat.Text = "" : Me.Mitarbeiter.Text = ""
    End Sub

    ''' <summary>
    ''' Runs the whole export in order: validate, test connection, build file name and WHERE, count,
    ''' create and fill the Access file, confirm, zip, upload, mark or lock, save settings, refresh
    ''' and close. Each early exit restores the panel, cursor and bar before leaving.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Try

            ' Both fields are required; the same check guards btn_ftptest_Click.
            If txt_ftpNr.Text.ToString = "" Or txt_username.Text.ToString = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Felder 'Firmen-/Beraternummer' und 'Accountname' dürfen nicht leer bleiben")
                Exit Sub
            End If
            ' When no successful test has been recorded, the credentials are rebuilt and tested
            ' silently; TestFTP still shows its failure message, and the export stops on False.
            If FTPTest = False Then
                Call SetZugriffsdaten()
                If TestFTP(False) = False Then Exit Sub
            End If
            PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Me.LabWait.Visible = True
            Cursor.Current = Cursors.WaitCursor
            Me.Panel1.Enabled = False
            System.Windows.Forms.Application.DoEvents()

            ' Staging folder beside the database; the .rkr and .zip files are both built here.
            If Not System.IO.Directory.Exists(Daten.PhysDBPath & "\ReisekostenExportFTP\") Then
                System.IO.Directory.CreateDirectory(Daten.PhysDBPath & "\ReisekostenExportFTP\")
            End If
            ' The database name, client suffix and user name go into the file name, so slashes and
            ' line breaks become spaces and ReplaceStr strips punctuation and transliterates
            ' umlauts.
            Dim strrk As String = TeltaVan.Variablen._RKDB.ToString
            strrk = Replace(strrk, "/", " ")
            strrk = Replace(strrk, "\", " ")
            strrk = Replace(strrk, vbCrLf, " ")
            strrk = ReplaceStr(strrk)
            Dim mandant As String = ""
            If Not Me.txt_mandant.Text.ToString = "" Then
                ' The client suffix is added only when the field is filled, and gets its leading
                ' hyphen here, so an empty field leaves no double hyphen.
                mandant = "-" & Me.txt_mandant.Text
                mandant = Replace(mandant, "/", " ")
                mandant = Replace(mandant, "\", " ")
                mandant = Replace(mandant, vbCrLf, " ")
                mandant = ReplaceStr(mandant)
            End If

            Dim USERNAME As String = UserLog.UserName.ToString
            USERNAME = Replace(USERNAME, "/", " ")
            USERNAME = Replace(USERNAME, "\", " ")
            USERNAME = Replace(USERNAME, vbCrLf, " ")
            USERNAME = ReplaceStr(USERNAME)

            Dim FTPfilename As String = ""
            ' Name layout is year-month-day-time, then the optional client suffix, database name
            ' and user name, with extension .rkr; month and day are zero-padded, and the short
            ' time loses its colons, so 9:05 becomes 905. The time text follows the current
            ' culture's short time format.
            FTPfilename += Date.Now.Year & "-" &
                             IIf(Len(Date.Now.Month.ToString) = 1, "0" & Date.Now.Month, Date.Now.Month) & "-" &
                             IIf(Len(Date.Now.Day.ToString) = 1, "0" & Date.Now.Day, Date.Now.Day) & "-" &
                             Replace(Date.Now.ToShortTimeString, ":", "") & mandant & "-" & strrk.ToString & "-" & USERNAME.ToString & ".rkr"

            Dim _tmpdir As String = Daten.PhysDBPath & "\ReisekostenExportFTP\" & FTPfilename
            ' Every branch starts from completed trips; all columns are qualified with Reisen so
            ' the same clause can be reused in the joined child-table queries below.
            Dim strWhere As String = "Reisen.x_status = 'abgeschlossen' "
            ' A picked trip overrides month and traveller completely, including the _strreisende
            ' restriction.
            If Reise.EditValue <> 0 Then
                strWhere &= " AND Reisen.ReiseID=" & CType(Me.Reise.EditValue, System.Int32)
            Else
                If Not Me.Monat.Text = "" Then
                    ' Month codes 99, 13 and 14 in the first two characters select the whole year
                    ' taken from the last four characters, so "13.yyyy" filters on
                    ' Year(x_Buchungsmonat) alone; any other entry must match the MM.yyyy text
                    ' exactly.
                    If Val(Microsoft.VisualBasic.Left(Me.Monat.Text, 2)) = 99 Or Val(Microsoft.VisualBasic.Left(Me.Monat.Text, 2)) = 13 Or Val(Microsoft.VisualBasic.Left(Me.Monat.Text, 2)) = 14 Then
                        strWhere &= " AND Year(Reisen.x_Buchungsmonat)=" & Microsoft.VisualBasic.Right(Me.Monat.Text, 4)
                    Else
                        strWhere &= " AND Format(Reisen.x_Buchungsmonat,'MM.yyyy')=" & notIsNull(Me.Monat.Text)
                    End If

                End If
                If Not Me.Mitarbeiter.Text = "" Then
                    strWhere &= " AND Reisen.Reisender=" & notIsNull(Me.Mitarbeiter.Text)
                Else
                    ' With no traveller picked, the user's rights filter from Load still limits
                    ' the export.
                    strWhere &= _strreisende
                End If
            End If
            ' Option value 0 restricts the export to trips not yet marked as exported.
            If Me.RG1.EditValue = 0 Then
                strWhere &= " AND Reisen.exportiert=False"
            End If

            ' The count uses the same WHERE as the copy queries, so the number reported at the end
            ' equals the Reisen rows written.
            Dim anzahlExportierte As Integer
            Dim oleCon As New OleDbConnection(Daten.ConnReisen)
            Dim oleSel As New OleDbDataAdapter("SELECT Count(ReiseID) AS anzahlExportierte FROM Reisen " & "WHERE " & strWhere, oleCon)
            Dim itest As New DataSet
            itest.Clear()
            oleCon.Open()
            oleSel.Fill(itest)
            oleCon.Close()
            If itest.Tables(0).Rows.Count > 0 Then
                anzahlExportierte = itest.Tables(0).Rows(0).Item("anzahlExportierte")
            End If
            ' With no matching trips the UI is restored and the export ends before any file is
            ' created.
            If IsDBNull(anzahlExportierte) Or anzahlExportierte = 0 Then
                PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.LabWait.Visible = False
                Me.Panel1.Enabled = True
                Cursor.Current = currentCursor
                Windows.Forms.Application.DoEvents()
                DevExpress.XtraEditors.XtraMessageBox.Show("Für die getroffene Auswahl wurden keine Reisen gefunden. Übertragung abgebrochen.")
                Exit Sub
            Else
                ' Deletes any file of the same name and creates an empty Access database that the
                ' following SELECT INTO statements write into.
                If createNewDatabase(_tmpdir) = True Then
                End If
            End If
            ' SELECT INTO ... IN creates each table inside the new file; the child tables are
            ' joined on ReiseID and filtered with the same WHERE, so only rows of exported trips
            ' are copied, under target names written as "Reisen - ...". A failing statement shows
            ' a message, but the export continues.
            sqlExecuteFTP("SELECT * INTO Reisen IN """ & _tmpdir & """ " &
                           "FROM Reisen WHERE " & strWhere, ConnReisen)
            sqlExecuteFTP("SELECT [ReisenBeköstigung].* INTO [Reisen - Beköstigung] IN """ & _tmpdir & """ " &
                           "FROM [ReisenBeköstigung] INNER JOIN Reisen ON [ReisenBeköstigung].ReiseID=Reisen.ReiseID WHERE " & strWhere, ConnReisen)
            sqlExecuteFTP("SELECT [ReisenBelege].* INTO [Reisen - Belege] IN """ & _tmpdir & """ " &
                           "FROM [ReisenBelege] INNER JOIN Reisen ON [ReisenBelege].ReiseID=Reisen.ReiseID WHERE " & strWhere, ConnReisen)
            sqlExecuteFTP("SELECT [ReisenMitfahrer].* INTO [Reisen - Mitfahrer] IN """ & _tmpdir & """ " &
                           "FROM [ReisenMitfahrer] INNER JOIN Reisen ON [ReisenMitfahrer].ReiseID=Reisen.ReiseID WHERE " & strWhere, ConnReisen)
            sqlExecuteFTP("SELECT [ReisenPauschalen].* INTO [Reisen - Pauschalen] IN """ & _tmpdir & """ " &
                           "FROM [ReisenPauschalen] INNER JOIN Reisen ON [ReisenPauschalen].ReiseID=Reisen.ReiseID WHERE " & strWhere, ConnReisen)
            sqlExecuteFTP("SELECT [ReisenTätigkeitsbericht].* INTO [Reisen - Tätigkeitsbericht] IN """ & _tmpdir & """ " &
                           "FROM [ReisenTätigkeitsbericht] INNER JOIN Reisen ON [ReisenTätigkeitsbericht].ReiseID=Reisen.ReiseID WHERE " & strWhere, ConnReisen)
            sqlExecuteFTP("SELECT [ReisenVorschüsse].* INTO [Reisen - Vorschüsse] IN """ & _tmpdir & """ " &
                           "FROM [ReisenVorschüsse] INNER JOIN Reisen ON [ReisenVorschüsse].ReiseID=Reisen.ReiseID WHERE " & strWhere, ConnReisen)
            ' With the option on, the selected Einstellungen entries and the full master tables
            ' are copied; otherwise only the Version and FirmendatenFirma entries plus Optionen go
            ' into the file.
            If CheckEinstellungen.Checked = True Then


                sqlExecuteFTP("SELECT * INTO Einstellungen IN """ & _tmpdir & """ " &
                             "FROM Einstellungen WHERE Einstellung Like 'Firmendaten%' or Einstellung like 'Version%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", ConnReisen)

                sqlExecuteFTP("SELECT * INTO Optionen IN """ & _tmpdir & """ " &
                              "FROM Optionen", ConnReisen)

                sqlExecuteFTP("SELECT * INTO Belegarten IN """ & _tmpdir & """ " &
                              "FROM Belegarten", ConnReisen)
                sqlExecuteFTP("SELECT * INTO Mitarbeiter IN """ & _tmpdir & """ " &
                              "FROM Mitarbeiter", ConnReisen)
                sqlExecuteFTP("SELECT * INTO Fahrzeuge IN """ & _tmpdir & """ " &
                              "FROM Fahrzeuge", ConnReisen)
                sqlExecuteFTP("SELECT * INTO Zahlungsarten IN """ & _tmpdir & """ " &
                              "FROM Zahlungsarten", ConnReisen)

                sqlExecuteFTP("SELECT * INTO ÜbernachtungFI IN """ & _tmpdir & """ " &
                              "FROM ÜbernachtungFI", ConnReisen)
                sqlExecuteFTP("SELECT * INTO VerpflegungFI IN """ & _tmpdir & """ " &
                               "FROM VerpflegungFI", ConnReisen)
                sqlExecuteFTP("SELECT * INTO FahrtkostenpauschalenFI IN """ & _tmpdir & """ " &
                               "FROM FahrtkostenpauschalenFI", ConnReisen)
                sqlExecuteFTP("SELECT * INTO Zielorte IN """ & _tmpdir & """ " &
                       "FROM Zielorte", ConnReisen)

                sqlExecuteFTP("SELECT * INTO Startorte IN """ & _tmpdir & """ " &
                              "FROM Startorte", ConnReisen)

                sqlExecuteFTP("SELECT * INTO Passtabelle IN """ & _tmpdir & """ " &
                              "FROM Passtabelle", ConnReisen)

                sqlExecuteFTP("SELECT * INTO Entfernungen IN """ & _tmpdir & """ " &
                             "FROM Entfernungen", ConnReisen)

                sqlExecuteFTP("SELECT * INTO Waehrung IN """ & _tmpdir & """ " &
                             "FROM Waehrung", ConnReisen)
                sqlExecuteFTP("SELECT * INTO Tageskurse IN """ & _tmpdir & """ " &
                               "FROM Tageskurse", ConnReisen)

                sqlExecuteFTP("SELECT * INTO Kost1 IN """ & _tmpdir & """ " &
                               "FROM Kost1", ConnReisen)
                If sqlExecuteFTP("SELECT * INTO Kost2 IN """ & _tmpdir & """ " &
                              "FROM Kost2", ConnReisen) = True Then


                End If
            Else
                Import.sqlExecute("SELECT * INTO Einstellungen IN """ & _tmpdir & """ " &
                                  "FROM Einstellungen WHERE Einstellung='Version' or Einstellung = 'FirmendatenFirma'", ConnReisen)
                Import.sqlExecute("SELECT * INTO Optionen IN """ & _tmpdir & """ " &
                                  "FROM Optionen", ConnReisen)
            End If

            ' Confirmation comes after the file is built; answering No restores the UI and leaves
            ' the .rkr file in the staging folder.
            If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Soll die Datenübertragung jetzt gestartet werden?", "Datenübertragung...", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                System.Threading.Thread.Sleep(1000)
            Else
                PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.LabWait.Visible = False
                Me.Panel1.Enabled = True
                Cursor.Current = currentCursor
                Windows.Forms.Application.DoEvents()
                Exit Sub
            End If

            ' The archive takes the same path with .zip; a leftover archive from an earlier run is
            ' deleted first.
            Dim _localZipFile As String = Replace(_tmpdir, ".rkr", ".zip")

            If System.IO.File.Exists(_localZipFile) Then
                System.IO.File.Delete(_localZipFile)
            End If
            System.Threading.Thread.Sleep(100)
            Try
                ' On success the .rkr is removed so only the archive remains; on failure or
                ' exception both files are deleted and the export stops.
                Dim createzip As Boolean = ZipLib.CreateArchive(_localZipFile, _tmpdir)
                If createzip = True Then
                    System.IO.File.Delete(_tmpdir)
                Else
                    PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Me.LabWait.Visible = False
                    System.IO.File.Delete(_tmpdir)
                    System.IO.File.Delete(_localZipFile)
                    DevExpress.XtraEditors.XtraMessageBox.Show("Das ZIP konnte nicht erstellt werden. Versuchen Sie es erneut.")
                    Me.Panel1.Enabled = True
                    Cursor.Current = currentCursor
                    Windows.Forms.Application.DoEvents()
                    Exit Sub
                End If

            Catch
                PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.LabWait.Visible = False
                Try
                    System.IO.File.Delete(_tmpdir)
                    System.IO.File.Delete(_localZipFile)
                Catch
                End Try
                DevExpress.XtraEditors.XtraMessageBox.Show("Das ZIP konnte nicht erstellt werden. Versuchen Sie es erneut.")
                Me.Panel1.Enabled = True
                Cursor.Current = currentCursor
                Windows.Forms.Application.DoEvents()
                Exit Sub
            End Try

            ' The remote name is the generated file name with .zip, placed in the FTP root by
            ' UploadToFTP; on failure the local archive is deleted and the UI restored.
            Dim res As Boolean = UploadToFTP(_localZipFile, Replace(FTPfilename, ".rkr", ".zip"))
            If res = True Then

            Else
                PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.LabWait.Visible = False
                System.IO.File.Delete(_localZipFile)
                DevExpress.XtraEditors.XtraMessageBox.Show("Die Datenübertragung ist fehlgeschlagen!" & vbCrLf & "Stellen Sie sicher, dass Sie mit dem " &
                "Internet verbunden sind und versuchen Sie es erneut.",
                "Übertragunsfehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Panel1.Enabled = True
                Cursor.Current = currentCursor
                Windows.Forms.Application.DoEvents()
                Exit Sub
            End If


            ' Marking reuses strWhere, so exactly the rows that were copied are flagged; with the
            ' not-yet-exported filter on, those rows still match the clause at this point.
            If Me.exportierteMarkieren.Checked = True Then
                Import.sqlExecute("UPDATE Reisen SET exportiert=True WHERE " & strWhere, ConnReisen)
            End If
            ' Locking stores the picked month as AbgeschlossenBis; without a month, such as when a
            ' single trip was picked, the user is asked whether to lock up to the current month.
            If Me.exportierteSperren.Checked = True Then
                If Not Me.Monat.Text.ToString = "" Then
                    Dim _Einstell As String = "AbgeschlossenBis"
                    Dim _Wert As String = Me.Monat.Text.ToString
                    Call setKonfigMandant(_Einstell, _Wert)
                    If DBDaten.Update_DSEinstellungen(True) = True Then

                    End If
                Else
                    If DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Möchten Sie den Monatsabschluss mit dem heutigen Monat durchführen?", "Monatsabschluss durchführen", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        Dim _Einstell As String = "AbgeschlossenBis"
                        Dim _Wert As String = Format(Date.Now(), "MM.yyyy")
                        Call setKonfigMandant(_Einstell, _Wert)
                        If DBDaten.Update_DSEinstellungen(True) = True Then

                        End If
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("Der Monatsabschluss wurde nicht durchgeführt.")
                    End If

                End If
            End If
            ' The options and FTP fields are saved under the keys Load reads, so the next opening
            ' shows the same choices.
            Dim _Einstellung As String = "ExportKennzeichnen"
            Dim _Wert2 As String = IIf(Me.exportierteMarkieren.Checked = True, "1", "0")
            Call setKonfigMandant(_Einstellung, _Wert2)
            _Einstellung = "ExportSperren"
            _Wert2 = IIf(Me.exportierteSperren.Checked = True, "1", "0")
            Call setKonfigMandant(_Einstellung, _Wert2)

            _Einstellung = "ExportEinstellungen"
            _Wert2 = IIf(Me.CheckEinstellungen.Checked = True, "1", "0")
            Call setKonfigMandant(_Einstellung, _Wert2)
            _Einstellung = "FTPNr"
            _Wert2 = Me.txt_ftpNr.Text.ToString
            Call setKonfigMandant(_Einstellung, _Wert2)
            _Einstellung = "FTPUser"
            _Wert2 = Me.txt_username.Text.ToString
            Call setKonfigMandant(_Einstellung, _Wert2)
            _Einstellung = "FTPPassword"
            _Wert2 = Me.txt_password.Text.ToString
            Call setKonfigMandant(_Einstellung, _Wert2)
            _Einstellung = "FTPMandant"
            _Wert2 = Me.txt_mandant.Text.ToString
            Call setKonfigMandant(_Einstellung, _Wert2)
            If DBDaten.Update_DSEinstellungen(True) = False Then

                ' When saving the settings fails, Load is run again to refill the form from the
                ' stored settings.
                ReiseExport_Load(Me, System.EventArgs.Empty)
            End If
            ' Flags the data as changed and not yet saved.
            Variablen.gl_DateiUngesichert = True
            If anzahlExportierte = 1 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Es wurden " & anzahlExportierte & " Reise erfolgreich zum Rechenzentrum übertragen.")
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Es wurden " & anzahlExportierte & " Reisen erfolgreich zum Rechenzentrum übertragen.")
            End If
            ' The datasets are rebuilt and the main form reloaded so it shows the new exported
            ' flags.
            DBDaten.CreateDataSets()
            MainForm.Form1_Load(Me, System.EventArgs.Empty)
            PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.LabWait.Visible = False
            Me.Opacity = 0
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ' Any unhandled error restores the bar, label, panel and cursor before the exception
            ' text is shown.
            PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            Me.LabWait.Visible = False
            Me.Panel1.Enabled = True
            Cursor.Current = currentCursor
            Windows.Forms.Application.DoEvents()
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Cleans a string for use in a file name: the comma-separated list is split, umlauts are
    ''' transliterated and every other entry is removed, so "Müller &amp; Co." becomes "Mueller
    ''' Co". The comma cannot be listed since it separates the entries, and ß is removed rather than
    ''' transliterated. On an exception a message is shown and the function returns Nothing.
    ''' </summary>
    Public Function ReplaceStr(ByVal Str As String) As String
        Try
            Dim Schmutzstring As String
            ' The last two entries remove doubled and then single quote characters.
            Schmutzstring = ".,;,:,<,>,ß,ä,ü,ö,Ä,Ö,Ü,*,+,~,#,!,§,$,%,&,/,(,),?,\,{,[,],},`,´,|,^,°,'','" 'Alles was aus dem String entfernet wird
            Dim Filtrieren() As String = Split(Schmutzstring, ",")

            For I As Integer = 0 To UBound(Filtrieren)
                If Filtrieren(I) = "ä" Then
                    Str = Replace(Str, Filtrieren(I), "ae")
                ElseIf Filtrieren(I) = "ü" Then
                    Str = Replace(Str, Filtrieren(I), "ue")
                ElseIf Filtrieren(I) = "ö" Then
                    Str = Replace(Str, Filtrieren(I), "oe")
                ElseIf Filtrieren(I) = "Ä" Then
                    Str = Replace(Str, Filtrieren(I), "Ae")
                ElseIf Filtrieren(I) = "Ö" Then
                    Str = Replace(Str, Filtrieren(I), "Oe")
                ElseIf Filtrieren(I) = "Ü" Then
                    Str = Replace(Str, Filtrieren(I), "Ue")
                Else
                    Str = Replace(Str, Filtrieren(I), "")
                End If
            Next
            Return Str
        Catch ex As Exception

            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Function
    ''' <summary>
    ''' Creates an empty Access database at dbPfad through an ADOX catalog using DBProvider. An
    ''' existing file is deleted first, and errors from that delete, such as a missing file, are
    ''' ignored. Returns False with a message when creation fails, and True otherwise, including
    ''' when the path is empty and nothing is created.
    ''' </summary>
    Public Shared Function createNewDatabase(ByRef dbPfad As Object)
        Dim cat As New ADOX.Catalog
        Try
            Kill(dbPfad)
        Catch
        End Try
        Dim strConnectString As String = "Provider=" & DBProvider & ";Data Source=" & dbPfad
        Try
            If dbPfad <> "" And Not IsDBNull(dbPfad) Then
                cat.Create(strConnectString)
            End If
        Catch COMExcp1 As System.Runtime.InteropServices.COMException
            DevExpress.XtraEditors.XtraMessageBox.Show(COMExcp1.ToString, COMExcp1.Source)
            Return False
        Catch excep1 As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(excep1.ToString, excep1.Source)
            Return False
        Finally
            ' The catalog's COM object is released and a collection forced so the wrapper is freed
            ' before the file is written through OLE DB.
            If System.Runtime.InteropServices.Marshal.IsComObject(cat) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(cat)
            cat = Nothing
            GC.Collect()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Opens a new connection for each statement and runs it without results; returns True on
    ''' success and False with a message on error. An empty statement skips execution and returns
    ''' the Boolean default, False.
    ''' </summary>
    Public Function sqlExecuteFTP(ByVal sqlString As String, ByVal db As String) As Boolean
        'Anlegen und Ausführen einer beliebigen Abfrage, bei der keine ausgabe einer Tabelle geschehen
        'soll, z.B. anlegen einer Tabelle über eine Access-Datenbank hinweg.

        Try
            If sqlString <> "" Then

                Dim ocwrite As New OleDbConnection(db)
                Dim ocinser As New OleDbCommand(sqlString, ocwrite)
                ocinser.CommandType = CommandType.Text

                ocwrite.Open()
                ocinser.ExecuteNonQuery()
                ocwrite.Close()
                ocwrite.Dispose()
                Return True
            End If
        Catch excep1 As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(excep1.ToString, excep1.Source)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Upload progress from the FTP client, clamped to the bar's maximum so values beyond it cannot
    ''' push the bar out of range.
    ''' </summary>
    Private Sub ftp_StatusChange(ByVal status As Integer) Handles ftp.StatusChange
        Me.PG1.BeginUpdate()
        Me.PG1.EditValue = Math.Min(RepPG1.Maximum, status)
        Me.PG1.EndUpdate()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Download progress is shown on the same bar with the same clamp.
    ''' </summary>
    Private Sub ftp_StatusChangeDownload(ByVal status As Integer) Handles ftp.StatusChangeDownload
        Me.PG1.BeginUpdate()
        Me.PG1.EditValue = Math.Min(RepPG1.Maximum, status)
        Me.PG1.EndUpdate()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Uploads with a new client in passive mode, converting "/" in the local path to "\" and
    ''' placing the file under "/" on the server. A second client then checks that the file exists;
    ''' when it does not, False is returned with the panel still disabled, leaving the restore to
    ''' the caller.
    ''' </summary>
    Public Function UploadToFTP(ByVal _localfile As String, ByVal _remotefile As String) As Boolean
        Try
            Dim _upload As String = _localfile
            Dim _remoteFilehwToSave As String = _remotefile
            Cursor.Current = Cursors.WaitCursor
            Me.Panel1.Enabled = False
            Windows.Forms.Application.DoEvents()
            ftp = New GalraLixFTPClient.Utilities.FTP.FTPclient(_FTPHost, _FTPUsername, _FTPPassword)
            ftp.UsePassive = True
            ftp.Upload(Replace(_upload, "/", "\"), "/" & _remoteFilehwToSave)
            Dim ftpc As New GalraLixFTPClient.Utilities.FTP.FTPclient(_FTPHost, _FTPUsername, _FTPPassword)
            ftpc.UsePassive = True
            If ftpc.FtpFileExists(_remoteFilehwToSave) = False Then
                Return False
            End If
            Me.Panel1.Enabled = True
            Cursor.Current = currentCursor
            Windows.Forms.Application.DoEvents()
            Return True
        Catch ex As System.UriFormatException
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.Message)
            Return False
        Catch ex As System.IO.IOException
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.Message)
            Return False
        Catch ex2 As System.Net.WebException
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex2.Message)
            Return False
        End Try
    End Function

    Private Sub btn_ftptest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ftptest.Click
        If Me.txt_ftpNr.Text.ToString = "" Or Me.txt_username.Text.ToString = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Felder 'Firmen-/Beraternummer' und 'Accountname' dürfen nicht leer bleiben")
            Exit Sub
        End If
        ' Credentials are saved and rebuilt from the fields before testing, so the test always
        ' uses what is currently typed.
        Call SetZugriffsdaten()
        TestFTP(True)
    End Sub

    ''' <summary>
    ''' Tests the connection by listing the server root with the stored credentials while Timer1
    ''' animates the bar. With _showmess False the success message is skipped and the panel and
    ''' cursor stay in wait state for the caller, but a failure still shows its message. A
    ''' successful test sets FTPTest, a failed one clears it.
    ''' </summary>
    Public Function TestFTP(Optional ByVal _showmess As Boolean = True) As Boolean
        Try
            StartTimer()
            Windows.Forms.Application.DoEvents()
            PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            Cursor.Current = Cursors.WaitCursor
            Me.Panel1.Enabled = False
            Windows.Forms.Application.DoEvents()

            ftp = New GalraLixFTPClient.Utilities.FTP.FTPclient(_FTPHost, _FTPUsername, _FTPPassword)
            ftp.UsePassive = True
            ftp.ListDirectory("")
            If _showmess = True Then
                PG1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.Panel1.Enabled = True
                Cursor.Current = currentCursor
                Windows.Forms.Application.DoEvents()
            End If


            StopTimer()
            Windows.Forms.Application.DoEvents()
            If _showmess = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Verbindung wurde erfolgreich hergestellt")
            End If

            FTPTest = True
            Return True
        Catch ex As Exception
            Me.Panel1.Enabled = True
            Cursor.Current = currentCursor
            Windows.Forms.Application.DoEvents()
            StopTimer()
            Windows.Forms.Application.DoEvents()
            FTPTest = False
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Die Verbindung konnte nicht hergestellt werden! Bitte überprüfen Sie Ihre Zugriffsdaten.")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Saves the four FTP fields, then builds the credentials: an empty password box falls back to
    ''' a decrypted built-in value, the user name joins a decrypted prefix, _Programm and the
    ''' account name with hyphens, and the host always comes from a decrypted value. The company or
    ''' adviser number is saved but not used in the credentials built here.
    ''' </summary>
    Public Sub SetZugriffsdaten()
        Try
            Dim _Einstellung As String = "FTPNr"
            Dim _Wert2 As String = Me.txt_ftpNr.Text.ToString
            Call setKonfigMandant(_Einstellung, _Wert2)
            _Einstellung = "FTPUser"
            _Wert2 = Me.txt_username.Text.ToString
            Call setKonfigMandant(_Einstellung, _Wert2)
            _Einstellung = "FTPPassword"
            _Wert2 = Me.txt_password.Text.ToString
            Call setKonfigMandant(_Einstellung, _Wert2)
            _Einstellung = "FTPMandant"
            _Wert2 = Me.txt_mandant.Text.ToString
            Call setKonfigMandant(_Einstellung, _Wert2)
            DBDaten.Update_DSEinstellungen(True)
            Dim _crypto As New crypto
            If txt_password.Text.ToString = "" Then
                _FTPPassword = _crypto.Decrypt("")
            Else
                _FTPPassword = txt_password.Text.ToString
            End If
            _FTPUsername = _crypto.Decrypt("rKOryOsCLYA=") & "-" & _Programm.ToString & "-" & txt_username.Text.ToString
            _FTPHost = _crypto.Decrypt("")
        Catch ex As Exception
            ' Errors are reported through DBDaten.Alert with the form name; any credential fields
            ' not yet assigned keep their previous values.
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub
End Class
