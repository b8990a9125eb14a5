Imports GalraLixFTPClient.Utilities
Imports System.Threading
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Each tick rewrites the status bar with the current date and the current time including
    ''' seconds, so the shown time is only as fresh as the timer interval.
    ''' </summary>
    Public Sub timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer.Tick
        StatusDatum.Caption = DateTime.Now.ToShortDateString()
        StatusZeit.Caption = DateTime.Now.ToLongTimeString()
    End Sub
    Private Sub BarLargeButton_reload_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLargeButton_reload.ItemClick
        Try
            ' The data sets are rebuilt before Form1_Load runs again, so the reload reads fresh
            ' data. Any failure in these steps is shown with the full exception text, and the
            ' success message is then skipped.
            DBDaten.CreateDataSets()
            WSet.FlushMemory()
            Me.Form1_Load(Me, System.EventArgs.Empty)
            XtraMessageBox.Show(Me, "Ihre Daten wurden erfolgreich erneuert!")
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on form load and is called again after a reload, an import and an accepted settings
    ''' import, so every step here repeats on each call. The _CheckEin flag stops CheckEinstellungen
    ''' from running more than once.
    ''' </summary>
    Public Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim reg As New CReg

            Try
                Dim key As String = "WriteTest"
                Dim wert As String = "ok"

                ' Writing the WriteTest key is a write probe. A False result only warns; an
                ' exception is shown separately, and loading continues in both cases.
                If Einstellungen.CheckSetKonfigMandant(key, wert) = False Then
                    XtraMessageBox.Show("Sie verfügen entweder nicht über Schreibrechte auf dieser Firma oder die Verbindung zur Datenbank ist gescheitert!" & vbNewLine & _
                    "Bitte informieren Sie den Administrator.", "Kein Schreiben möglich...")
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString, ex.Source)
            End Try

            Try
                Dim key As String = "Runtime"
                ' The version check runs only when a Runtime value is stored. A stored version
                ' above the running ProductVersion brings a warning, and any error in the check is
                ' ignored silently.
                If Einstellungen.getKonfigMandant(key).ToString <> "" Then
                    Dim daten_ProgVersion As Boolean = False
                    key = "Runtime"
                    daten_ProgVersion = (AutoUpdate.GetVersion(Einstellungen.getKonfigMandant(key).ToString) > AutoUpdate.GetVersion(Application.ProductVersion.ToString))
                    If daten_ProgVersion = True Then
                        XtraMessageBox.Show("Diese Datenbank wurde mit einer höheren Programmversion erstellt als dieser!" & vbNewLine _
                        & "Bitte downloaden- und installieren Sie die neueste Programmversion.", "Firma wurde mit höherer Version erstellt...")
                    End If
                End If
            Catch ex As Exception

            End Try

            Me.Text = Setup.ProgName.ToString

            'Auswahl reisender laden
            Try
                Dim key1 As String = "LetzterMitarbeiter"
                Dim quo As String = Einstellungen.getKonfigMandant(key1)
                ' Both "Alle Mitarbeiter" and "Nach Mitarbeiter" show as "alle"; any other stored
                ' value is shown as the selected traveller's name.
                Select Case quo.ToString
                    Case "Alle Mitarbeiter"
                        bbiReisendeAusw.Caption = "alle"
                    Case "Nach Mitarbeiter"
                        bbiReisendeAusw.Caption = "alle"
                    Case Else
                        bbiReisendeAusw.Caption = quo
                End Select

            Catch ex As Exception
            End Try
            Try
                'Zahlungstatus auch auf alle setzen
                bbiZahlStatus.Caption = "alle"
            Catch ex As Exception
            End Try
            'Den letzten zeitlichen Filter übertragen...
            Dim key2 As String = "LetztesGridDatum"
            ' The values "01.0001", "Nach Monat", "Alle Monate" and an empty string all clear the
            ' month filter. Any other value is put into the date editor as text, which fires its
            ' EditValueChanged handler and refills the trip list.
            If Einstellungen.getKonfigMandant(key2) <> "" Then
                Try
                    Dim key3 As String = "LetztesGridDatum"
                    Dim quoL As String = Einstellungen.getKonfigMandant(key3)
                    Select Case quoL.ToString
                        Case "01.0001"
                            AuswahlDatum1.EditValue = Nothing
                        Case "Nach Monat"
                            AuswahlDatum1.EditValue = Nothing
                        Case "Alle Monate"
                            AuswahlDatum1.EditValue = Nothing
                        Case ""
                            AuswahlDatum1.EditValue = Nothing
                        Case Else
                            AuswahlDatum1.EditValue = quoL
                    End Select
                Catch ex As Exception
                    AuswahlDatum1.EditValue = Nothing
                End Try
                If Not IsNothing(AuswahlDatum1.EditValue) Then
                    ' A stored value that CDate cannot convert throws here. The outer handler then
                    ' shows it, and the remaining load steps up to SetAbschlussText are skipped.
                    _datumedit = CDate(AuswahlDatum1.EditValue)

                End If
            Else
                AuswahlDatum1.EditValue = Nothing
            End If
            'Prüfen auf automatische Updates,
            Dim key4 As String = "AutoUpdate"
            Dim autoup As String = Einstellungen.getKonfigMandant(key4)
            ' Only the exact text "True" presses the auto-update button. This code never releases
            ' the button.
            If autoup = "True" Then
                'Das Buttondown ist auf "true"
                Me.BarButton_hilfe_updates_auto.Down = True
            End If
            Try
                Dim key5 As String = "AutoNummerAktiv"
                Dim autonr As String = Einstellungen.getKonfigMandant(key5)
                ' gl_autonummer is only ever set to True here. A later reload with the setting off
                ' leaves an earlier True in place.
                If autonr = "True" Then
                    gl_autonummer = True
                End If
            Catch ex As Exception
            End Try

            'Programm OBEN PictureEdit

            Try
                Dim pic As String = Setup.ProgLogo
                Try
                    ' The program logo loads only when the file exists. Errors while reading the
                    ' image are ignored, which leaves the picture box unchanged.
                    If System.IO.File.Exists(pic) Then
                        PictureEdit1.Image = System.Drawing.Image.FromFile(pic)
                    End If
                Catch ex As Exception
                End Try

            Catch ex As Exception
                XtraMessageBox.Show(Me, ex.ToString, ex.Source)
            End Try

            'Rechts oben Firmenlogo, falls belegt
            Try
                ' The company logo slot is made visible first and hidden again if reading the logo
                ' setting throws.
                PictureEdit2.Visible = True
                key4 = "FirmendatenFirmenlogo"
                PictureEdit2.EditValue = Einstellungen.getKonfigFirmenDatenLogo(key4)
            Catch ex As Exception
                PictureEdit2.Visible = False

            End Try
            Me.PictureEdit1.Cursor = Cursors.Hand
            Try
                Dim rndmPic As New Random
                ' The advertising images fill the free slots. With no program logo and no company
                ' logo, both slots get advertising. With only one of the two, the other slot gets
                ' one of two adverts, picked by whether Next(0, 100) is even. With both set,
                ' nothing changes here. The Tag holds the link for the clicked picture.
                If IsNothing(Setup.ProgLogo) And IsNothing(Einstellungen.getKonfigFirmenDatenLogo("FirmendatenFirmenlogo")) Then
                    PictureEdit1.Image = Setup.Werbung1Img
                    PictureEdit1.Tag = Setup.Werbung1Link

                    PictureEdit2.Image = Setup.Werbung2Img
                    PictureEdit2.Tag = Setup.Werbung2Link

                    PictureEdit2.Cursor = Cursors.Hand
                ElseIf IsNothing(Setup.ProgLogo) And Not IsNothing(Einstellungen.getKonfigFirmenDatenLogo("FirmendatenFirmenlogo")) Then
                    If rndmPic.Next(0, 100) Mod 2 = 0 Then
                        PictureEdit1.Image = Setup.Werbung1Img
                        PictureEdit1.Tag = Setup.Werbung1Link
                    Else
                        PictureEdit1.Image = Setup.Werbung2Img
                        PictureEdit1.Tag = Setup.Werbung2Link
                    End If
                ElseIf Not IsNothing(Setup.ProgLogo) And IsNothing(Einstellungen.getKonfigFirmenDatenLogo("FirmendatenFirmenlogo")) Then
                    If rndmPic.Next(0, 100) Mod 2 = 0 Then
                        PictureEdit2.Image = Setup.Werbung1Img
                        PictureEdit2.Tag = Setup.Werbung1Link
                    Else
                        PictureEdit2.Image = Setup.Werbung2Img
                        PictureEdit2.Tag = Setup.Werbung2Link
                    End If
                    PictureEdit2.Cursor = Cursors.Hand
                End If

            Catch ex As Exception

            End Try


            ' The license group shows when the expiry date lies less than seven days ahead or has
            ' already passed. For example, with expiry on the 10th, on the 4th the check gives the
            ' 11th, which is later than the 10th, so the group is visible.
            If Date.Today.AddDays(7) > LizenzAblaufDatum Then
                Me.rpgUpdateLiz.Visible = True
            Else
                Me.rpgUpdateLiz.Visible = False
            End If

            'Netzwerkversion oder nicht ?
            Try
                ' _nw is the suffix appended to the status text, and _NWOK marks that network use
                ' is allowed.
                If PROG_VERSION_NETZWERK Then
                    _nw = " (Netzwerkversion)"
                    _NWOK = True
                Else
                    _NWOK = False
                End If
            Catch ex As Exception
            End Try
            If _NWOK = False Then
                ' A single-seat version inside a remote desktop session shows the license dialog
                ' and then ends the process, so nothing after this point runs.
                If System.Windows.Forms.SystemInformation.TerminalServerSession = True Then
                    XtraMessageBox.Show("Einplatz-Version kann nicht innerhalb einer Remotedesktop-Sitzung verwendet werden!" & vbNewLine _
                    & "Erwerben Sie eine Netzwerkversion!", "Terminalserver", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Dim fs As New Freischaltung(True)
                    fs.ShowDialog()
                    Application.Exit()
                    End
                End If
            End If

            ' The path-settings button is shown only to users with the EinstellPfad right.
            If DBDaten.CheckZugriff("EinstellPfad") = True Then
                Me.BarButton_einstell_path.Visibility = BarItemVisibility.Always
            Else
                Me.BarButton_einstell_path.Visibility = BarItemVisibility.Never
            End If
            BarButton_Einstell_mini.Down = False
            Dim wert1 As Object
            ' The minimize-on-X option is read from a current-user registry value. A missing value
            ' converts to an empty string, which leaves the button up.
            reg.ReadValue(reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "MitXMinimieren", wert1)
            If CStr(wert1) = "True" Then
                BarButton_Einstell_xbutton.Down = True
            End If
            ' teeee marks the demo branch. Variants 0, 1 and 3 get fixed labels, and any other
            ' value is treated as the demo.
            Dim teeee As Integer = 0
            Select Case Variablen.gl_programmVariante
                Case 0
                    Me.lblProgrammversion.Text = "Standard-Version freigeschaltet"
                Case 1
                    Me.lblProgrammversion.Text = "Pro-Version - " & gl_anzahlMitarbeiter & " Reisende freigeschaltet"
                Case 3
                    Me.lblProgrammversion.Text = "COMPLETE-Version - " & gl_anzahlMitarbeiter & " Reisende freigeschaltet"
                Case Else ' 2
                    teeee = 1
                    'DEMO
                    Dim cry As New crypto
                    Dim wert As Object
                    reg.ReadValue(reg.HKeyCurrentUser, "Software\Microsoft\Windows\CurrentVersion", "ShellTRKNET20_10", wert)

                    ' The demo start date is kept encrypted in the registry. It is decrypted,
                    ' converted with CDate and turned into the remaining days. A result of 0 means
                    ' expired, 1 uses the singular "Tag", and anything else uses "Tage".
                    Dim restTestDauer As Integer = ermittleRestTestdauer(CDate(cry.Decrypt(CStr(wert))))
                    Me.lblProgrammversion.Text = "DEMO PRO-Version mit Kontierung - 30 Tage Testdauer "
                    If restTestDauer = 0 Then
                        Me.lblProgrammversion.Text += "- Testzeitraum abgelaufen"
                    ElseIf restTestDauer = 1 Then
                        Me.lblProgrammversion.Text += "- Es verbleibt " & restTestDauer & " Tag Testdauer"
                    Else
                        Me.lblProgrammversion.Text += "- Es verbleiben " & restTestDauer & " Tage Testdauer"
                    End If
                    ' The demo also enables network mode and turns the update button into a
                    ' license purchase button without its tooltip.
                    _nw = " (Netzwerkversion)"
                    _NWOK = True
                    bbiUpdate.Caption = "Lizenz erwerben"
                    bbiUpdate.SuperTip = Nothing
            End Select
            'DEMO oder nicht?
            If teeee = 0 And (LicExpire <> "") Then
                Try
                    Dim ber As Date = CDate(LicExpire)
                    Dim restTestDauer As Integer = ermittleRestTestdauer(ber)

                    If restTestDauer = 0 Then
                        Me.lblProgrammversion.Text += "- Nutzungszeitraum abgelaufen"
                    ElseIf restTestDauer = 1 Then
                        Me.lblProgrammversion.Text += "- Es verbleibt " & restTestDauer & " Tag Nutzungsdauer"
                    Else
                        Me.lblProgrammversion.Text += "- Es verbleiben " & restTestDauer & " Tage Nutzungsdauer"
                    End If
                Catch ex As Exception
                End Try
            End If


            Label_ProgVersion.Text = Setup.ProgName & " - Version " & Application.ProductVersion.ToString
            Dim lizenzname As String = ""

            ' For example, a license name and LicUser = 5 add ", lizenziert für <name>, (5 User),"
            ' to the version text. SBText and ModuleMain.Lizenzversion keep copies of the composed
            ' status line.
            If LicName.ToString <> "" Then
                lizenzname = ", lizenziert für " & LicName.ToString & ","
            End If
            If LicUser > 0 Then
                lizenzname += " (" & LicUser.ToString & " User),"
            End If
            Me.StatusText.Caption = Label_ProgVersion.Text + lizenzname + " " + lblProgrammversion.Text + _nw
            SBText = Me.StatusText.Caption
            Me.StatusLogin.Caption = UserLog.UserName & " " & UserLog.Kürzel.ToString
            ModuleMain.Lizenzversion = Me.StatusText.Caption

            ' The grid and ribbon toolbar layouts are restored from XML files in the database
            ' folder, and only when those files exist.
            Dim layoutpath As String = Daten.PhysDBPath & "\Layout.xml"
            If System.IO.File.Exists(layoutpath) = True Then
                'Wenn existiert, dann laden
                Me.GridView1.RestoreLayoutFromXml(layoutpath)
            End If

            layoutpath = Daten.PhysDBPath & "\Main.xml"
            If System.IO.File.Exists(layoutpath) = True Then
                'Wenn existiert, dann laden
                Me.RibbonControl1.Toolbar.RestoreLayoutFromXml(layoutpath)
            End If

            'AutoCheck auf Updates...
            If Me.BarButton_hilfe_updates_auto.Down Then
                ' The update check starts only while the auto-update button is down.
                Dim uu As New CheckUpdate
                uu.StartVersion()
            End If
            InitRecent()
            ReisenFüllen()

            Dim key222 As String = "FirmendatenFirma"
            ' With no company name stored, the company data dialog is forced. The settings check
            ' then runs only if that dialog returns OK; otherwise it runs directly, once per
            ' session.
            If Einstellungen.getKonfigMandant(key222) = "" Then
                Dim fd As New Firmendaten
                fd._mustset = True
                If fd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    If _CheckEin = False Then
                        _CheckEin = True
                        CheckEinstellungen()
                    End If
                End If
            Else
                If _CheckEin = False Then
                    _CheckEin = True
                    CheckEinstellungen()
                End If
            End If

            Dim programm As String = Setup.ProgName

            ' Line breaks in the company name become spaces so the title stays on one line.
            Me.Text = programm & " - [" & Replace(Einstellungen.getKonfigMandant(key222), vbNewLine, " ") & "]"

            Try
                ' The database name is preferred for the status field. If reading it fails, the
                ' company name is used, and if that also fails, the field is emptied.
                Me.BarStatic_firmenname.EditValue = Variablen._RKDB.ToString
            Catch ex As Exception
                Try
                    Me.BarStatic_firmenname.EditValue = Replace(Einstellungen.getKonfigMandant(key222), vbNewLine, " ")
                Catch exx As Exception
                    Me.BarStatic_firmenname.EditValue = ""
                End Try
            End Try

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

        ' These steps sit outside the main Try, so they run even when loading failed part way.
        SetAbschlussText()

        ' The listed bars are hidden on every load.
        Me.Bar_Reise.Visibility = BarItemVisibility.Never
        Me.Bar_Stammdaten.Visibility = BarItemVisibility.Never
        Me.BarSub_Online.Visibility = BarItemVisibility.Never
        Me.Bar_Kontierung.Visibility = BarItemVisibility.Never
        Me.Bar_Hilfe.Visibility = BarItemVisibility.Never

        Try
            ' Errors from this call are ignored so the rest of the load continues.
            osoftRESTAPI()
        Catch ex As Exception

        End Try


        ' The news shows from seven days before expiry up to and including the expiry day. With
        ' expiry on the 10th, it shows from the 3rd to the 10th. Unlike the license group above,
        ' it does not show once the date has passed.
        If Date.Today.AddDays(7) >= LizenzAblaufDatum And Date.Today <= LizenzAblaufDatum Then
            ShowNews(2, "")
        ElseIf LizenzAblaufDatum <= CDate("31.05.2017") Then
        End If
        Try
            ' Errors from this call are ignored.
            osoft(False, False, "", "")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Starts CheckEinstellOnline on a background thread at lowest priority, so it neither blocks
    ''' the UI nor keeps the process alive. When logged in without the CheckEinstellungen right, the
    ''' thread always starts. With that right, or without ConnLog, it starts only when the per-user
    ''' FTPCheckEinstellungen_ flag converts to True. A missing or unconvertible flag exits without
    ''' starting. Each call overwrites tt.
    ''' </summary>
    Sub CheckEinstellungen()
        If Daten.ConnLog = True Then
            If DBDaten.CheckZugriff("CheckEinstellungen") = True Then
                Try
                    Dim key2 As String = "FTPCheckEinstellungen_" & UserLog.UserName.ToString
                    If Einstellungen.getKonfigMandant(key2) <> "" Then
                        Dim key As String = "FTPCheckEinstellungen_" & UserLog.UserName.ToString
                        If CBool(Einstellungen.getKonfigMandant(key)) = True Then
                            GoTo erwjjj
                        End If
                    End If

                Catch ex As Exception

                End Try
                Exit Sub
erwjjj:
                tt = New Thread(AddressOf CheckEinstellOnline)

                tt.IsBackground = True
                tt.Priority = ThreadPriority.Lowest
                tt.IsBackground = True
                tt.Start()
            Else
                tt = New Thread(AddressOf CheckEinstellOnline)

                tt.IsBackground = True
                tt.Priority = ThreadPriority.Lowest
                tt.IsBackground = True
                tt.Start()
            End If

        Else
            Try
                Dim key2 As String = "FTPCheckEinstellungen_" & UserLog.UserName.ToString
                If Einstellungen.getKonfigMandant(key2) <> "" Then
                    Dim key As String = "FTPCheckEinstellungen_" & UserLog.UserName.ToString
                    If CBool(Einstellungen.getKonfigMandant(key)) = True Then
                        GoTo erwjjj2
                    End If
                End If

            Catch ex As Exception

            End Try
            Exit Sub
erwjjj2:
            tt = New Thread(AddressOf CheckEinstellOnline)

            tt.IsBackground = True
            tt.Priority = ThreadPriority.Lowest
            tt.IsBackground = True
            tt.Start()
        End If
    End Sub


    ''' <summary>
    ''' Runs on the worker thread. It lists /settings/ over passive FTP and stops at the first name
    ''' ending in ".zip". This check is case-sensitive, so a name ending in ".ZIP" is not counted. A
    ''' found file shows the import only when CheckDatum returns True; no zip file shows it
    ''' unconditionally. Every error is swallowed, so a failed connection shows nothing.
    ''' </summary>
    Private Sub CheckEinstellOnline()
        Try
            Dim prognam As String = "rk"
            Dim usr As String = ""
            Dim pwd As String = ""
            Dim url As String = ""
            Dim datei As String = ""
            Dim cc As New crypto
            If Einstellungen.getKonfigMandant("FTPPassword") = "" Then
                pwd = cc.Decrypt("")
            Else
                ' A stored FTPPassword is used whenever one is set.
                pwd = Einstellungen.getKonfigMandant("FTPPassword")
            End If

            usr = cc.Decrypt("rKOryOsCLYA=") & "-" & prognam.ToString & "-" & Einstellungen.getKonfigMandant("FTPUser")
            url = cc.Decrypt("")

            Dim ftp As New FTP.FTPclient(url, usr, pwd)
            ftp.UsePassive = True
            Dim slage As Integer = 0
            Dim dirinfo As FTP.FTPdirectory
            Dim files As FTP.FTPdirectory

            dirinfo = ftp.ListDirectoryDetail("/settings/")
            files = dirinfo.GetFiles("")
            For Each fi As FTP.FTPfileInfo In files
                If fi.Filename.ToString.EndsWith(LCase(".zip")) Then
                    slage += 1
                    datei = fi.Filename
                    Exit For
                End If
            Next

            If slage > 0 Then
                If CheckDatum(datei.ToString) = True Then
                    ShowImport()

                End If
            Else
                ShowImport()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Called from the worker thread, so InvokeRequired is True there and the work is posted to the
    ''' UI thread through CallSetEinstellungen. On the UI thread, the import dialog opens in
    ''' automatic mode, and an OK result reloads the form.
    ''' </summary>
    Private Sub ShowImport()
        Try
            If Not Me.InvokeRequired Then
                Dim ssf As New FTPImportEinstellungen
                ssf.AutoAction = True
                If ssf.ShowDialog = DialogResult.OK Then
                    Form1_Load(Me, System.EventArgs.Empty)
                End If
            Else
                Me.BeginInvoke(CallSetEinstellungen)
            End If
        Catch ex As Exception
            DBDaten.Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the folder only if it is missing. CreateDirectory also creates any missing parent
    ''' folders.
    ''' </summary>
    Sub CreateFolder(ByVal Path As String)
        If Not Directory.Exists(Path) Then
            System.IO.Directory.CreateDirectory(Path)
        End If
    End Sub
End Class
