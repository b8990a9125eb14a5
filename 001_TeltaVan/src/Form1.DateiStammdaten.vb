' Implements the ribbon handlers for the file and master-data menus of the main form: creating,
' opening, compacting and copying a company database file, the activation dialog, minimizing to
' the tray, and modal editors for master data and flat rates. The three handlers that switch
' databases follow one sequence: set PhysDB, record the path as recent and open a connection,
' rebuild the datasets with DBDaten.CreateDataSets, then either require a login or sign in as the
' built-in administrator, and finally re-run Form1_Load. The two minimize options are saved to the
' registry, and Form1_Resize reads them back through the Down state of their buttons.
Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Datei"

    ''' <summary>
    ''' Creates a new company database from a freshly generated template. The template is copied
    ''' into the folder the user picks, compacted, upgraded to the current setup version and linked
    ''' by a shortcut, and then becomes the active database. Any exception along the way is shown in
    ''' a message box, and the previously active database stays as it was up to the point of
    ''' failure.
    ''' </summary>
    Private Sub CreteNewFirma()

        ' DataAccess is created lazily, so this handler also works before any other database call
        ' has happened.
        If GoDB Is Nothing Then GoDB = New DataAccess

        Try

            ' The save dialog is reused in a reduced form: cancel is hidden, the height is cut
            ' down, and the name starts out as the current company name.
            Dim mysaveform As New SaveReise
            mysaveform.btn_cancel.Visible = False
            mysaveform.Height = 194
            mysaveform.txt_name.Text = _RKDB.ToString

            If mysaveform.ShowDialog = Windows.Forms.DialogResult.OK Then

                'Create new DB
                DataAccess.CreateNewDB()

                ' The short pauses here and below give the file operations on the database a
                ' moment to finish before the next step touches the same file.
                Threading.Thread.Sleep(20)

                ' The copy source is the template "Neu.rkdb" in PhysDBPath. The copy overwrites
                ' any file of the same name in the target folder.
                System.IO.File.Copy(PhysDBPath & "\" & "Neu.rkdb", mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString & ".rkdb", True)

                ' The new file is compacted into "<name>_tmp.rkdb". The template is deleted only
                ' when compaction reports success, so after a failed compaction the template stays
                ' behind in PhysDBPath.
                If JRO.CompactDatabase(mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString & ".rkdb", mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString & "_tmp.rkdb") Then
                    Threading.Thread.Sleep(50)

                    'Disposal of tempoaraly Neu.rkdb
                    System.IO.File.Delete(PhysDBPath & "\" & "Neu.rkdb")

                End If

                ' PhysDB holds the full file path with extension. WriteRecent and CreateNewConn
                ' below receive the same path without ".rkdb".
                PhysDB = mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString & ".rkdb"

                '**************************************************************
                'jetzt noch datenbankkonforme daten einspuelen
                Dim oSetup As New Setup
                ' GetVersion supplies the version that UpdateDB then uses to bring the new
                ' database's contents up to date.
                Dim aktVersion As String = oSetup.GetVersion()


                Threading.Thread.Sleep(10)
                ' DoEvents lets the UI repaint between the long-running steps, because everything
                ' here runs on the UI thread.
                System.Windows.Forms.Application.DoEvents()

                oSetup.UpdateDB(aktVersion)

                Threading.Thread.Sleep(10)
                System.Windows.Forms.Application.DoEvents()

                ' The shortcut goes into the "Mandant" subfolder of the target folder. Spaces in
                ' the name and path are replaced by "[]", so the two values stay two separate
                ' space-delimited arguments. For example, "Firma A" in "C:\Daten X" becomes the
                ' arguments "Firma[]A C:\Daten[]X".
                Einstellungen.CreateShortcut(mysaveform._pfad & "\Mandant\" & mysaveform.txt_name.Text.ToString & ".lnk", InstallDir & "\Reisekosten6.exe", Replace(mysaveform.txt_name.Text.ToString, " ", "[]") & " " & Replace(mysaveform._pfad, " ", "[]"), "", "")

                'Direktiven an die DB
                DataAccess.WriteRecent(mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString)
                DataAccess.CreateNewConn(mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString)

                ' The datasets are rebuilt after the connection switch. The administrator lookup
                ' below reads DSBenutzer from this rebuilt data.
                DBDaten.CreateDataSets()

                'aktuellen MandantList aktualisieren 
                _RKDB = mysaveform.txt_name.Text.ToString


                'check ob uberhaupt benutzerverwaltung vorhanden ist! falls nicht overview starten
                Dim isUserCtrl As String = "Benutzersystem"
                ' Only the configuration value "1" turns on the user system. Any other value,
                ' including an empty one, skips the login.
                If Einstellungen.getKonfigMandant(isUserCtrl) = "1" Then
                    ConnLog = True
                Else
                    ConnLog = False
                End If

                If ConnLog = True Then

                    'instanz admin rechte anmelden, wenn nicht aktiviert wurde
                    Dim objfrmAdmini As LoginApp = New LoginApp(True)
                    ' The login is limited to the database just opened: the program choice is
                    ' locked and focus goes straight to the password field.
                    objfrmAdmini.ProgrammCombo.Enabled = False
                    objfrmAdmini.PWD.Focus()

                    ' If the login is cancelled or fails, the connections are closed and the
                    ' application is asked to exit instead of staying open without a signed-in
                    ' user.
                    If objfrmAdmini.ShowDialog() <> DialogResult.OK Then
                        'close all connections to db
                        DBDaten.CloseConnections()

                        'back to start page--for now close program
                        Try
                            Application.Exit()
                        Catch
                        End Try
                    Else

                        'load form
                        Me.Form1_Load(Me, System.EventArgs.Empty)

                    End If
                Else

                    ' Without a user system, the session runs as a fixed administrator with full
                    ' access. The two hint flags come from the user row named "Administrator". If
                    ' that row is missing, the (0) index throws, and the outer Catch reports the
                    ' error.
                    UserLog.IsLogged = True
                    UserLog.UserName = "Administrator"
                    UserLog.Kürzel = "[ADM]"
                    UserLog.IstAdmin = True
                    UserLog.Zugriff = "Vollzugriff"
                    UserLog.KeinEntwHinw = DBDaten.DSBenutzer.Tables(0).Select("Name='" & UserLog.UserName & "'")(0)("KeinEntwHinw")
                    ' toDec and then Convert.ToInt32 turn the stored field into an integer flag.
                    UserLog.KeinBackupHinw = Convert.ToInt32(Hilfsfunktionen.toDec(DBDaten.DSBenutzer.Tables(0).Select("Name='" & UserLog.UserName & "'")(0)("KeinBackupHinw")))

                    'load form
                    Me.Form1_Load(Me, System.EventArgs.Empty)

                End If

            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub
    ''' <summary>
    ''' Opens an existing company database chosen in OpenReise, which starts in PhysDBPath. Both
    ''' menu buttons use this handler.
    ''' </summary>
    Private Sub BarButton_Dat_open_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_OpenFirma2.ItemClick, BarButton_Dat_open.ItemClick

        If GoDB Is Nothing Then GoDB = New DataAccess

        Try
            _CheckEin = False
            Dim openform = New OpenReise(PhysDBPath)
            If openform.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' _pfad may or may not end in a backslash. Both branches build the same
                ' "<folder>\<name>" path, so exactly one separator ends up in it.
                If openform._pfad.EndsWith("\") Then
                    ' The list's selected value is the company name without extension; ".rkdb" is
                    ' added only for PhysDB.
                    PhysDB = openform._pfad & openform.ListBoxControl1.SelectedValue.ToString & ".rkdb"
                    DataAccess.WriteRecent(openform._pfad & openform.ListBoxControl1.SelectedValue.ToString)
                    DataAccess.CreateNewConn(openform._pfad & openform.ListBoxControl1.SelectedValue.ToString)
                Else
                    PhysDB = openform._pfad & "\" & openform.ListBoxControl1.SelectedValue.ToString & ".rkdb"
                    DataAccess.WriteRecent(openform._pfad & "\" & openform.ListBoxControl1.SelectedValue.ToString)
                    DataAccess.CreateNewConn(openform._pfad & "\" & openform.ListBoxControl1.SelectedValue.ToString)
                End If

                ' From here on, the login or administrator sign-in works the same as in
                ' CreteNewFirma.
                DBDaten.CreateDataSets()

                'check ob uberhaupt benutzerverwaltung vorhanden ist! falls nicht overview starten
                Dim isUserCtrl As String = "Benutzersystem"
                If Einstellungen.getKonfigMandant(isUserCtrl) = "1" Then
                    ConnLog = True
                Else
                    ConnLog = False
                End If

                If ConnLog = True Then

                    'instanz admin rechte anmelden, wenn nicht aktiviert wurde
                    Dim objfrmAdmini As LoginApp = New LoginApp(True)
                    objfrmAdmini.ProgrammCombo.Enabled = False
                    objfrmAdmini.PWD.Focus()

                    If objfrmAdmini.ShowDialog() <> DialogResult.OK Then
                        'close all connections to db
                        DBDaten.CloseConnections()

                        'back to start page--for now close program
                        Try
                            Application.Exit()
                        Catch
                        End Try
                    Else

                        'load form
                        Me.Form1_Load(Me, System.EventArgs.Empty)

                    End If
                Else

                    UserLog.IsLogged = True
                    UserLog.UserName = "Administrator"
                    UserLog.Kürzel = "[ADM]"
                    UserLog.IstAdmin = True
                    UserLog.Zugriff = "Vollzugriff"
                    UserLog.KeinEntwHinw = DBDaten.DSBenutzer.Tables(0).Select("Name='" & UserLog.UserName & "'")(0)("KeinEntwHinw")
                    UserLog.KeinBackupHinw = Convert.ToInt32(Hilfsfunktionen.toDec(DBDaten.DSBenutzer.Tables(0).Select("Name='" & UserLog.UserName & "'")(0)("KeinBackupHinw")))

                    'load form
                    Me.Form1_Load(Me, System.EventArgs.Empty)

                End If

            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Although its name says save, this handler is wired to the repair button. It compacts the
    ''' active database into a file named PhysDB plus "_tmp.rkdb", for example
    ''' "C:\Daten\A.rkdb_tmp.rkdb".
    ''' </summary>
    Private Sub BarButton_Dat_save_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_einstell_repair.ItemClick
        Try

            ' The success message appears only when CompactDatabase returns True. A False result
            ' ends the handler without any notice.
            If JRO.CompactDatabase(PhysDB, PhysDB & "_tmp.rkdb") Then
                Threading.Thread.Sleep(50)

                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Datenbank wurde erfogreich komprimiert/gespeichert!")
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the active company under a new name or folder, and the copy becomes the active
    ''' database. After that, the sequence matches CreteNewFirma, except that the template and setup
    ''' upgrade steps are left out.
    ''' </summary>
    Private Sub BarButton_Dat_saveas_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Dat_saveas.ItemClick
        Try

            _CheckEin = False
            Dim mysaveform = New SaveReise
            mysaveform.btn_cancel.Visible = False
            mysaveform.Height = 194
            mysaveform.txt_name.Text = _RKDB.ToString

            If mysaveform.ShowDialog = Windows.Forms.DialogResult.OK Then

                'save pd to new name
                System.IO.File.Copy(PhysDB, mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString & ".rkdb", True)

                ' The result of compaction only decides whether to pause; the handler carries on
                ' either way.
                If JRO.CompactDatabase(mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString & ".rkdb", mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString & "_tmp.rkdb") Then
                    Threading.Thread.Sleep(50)
                End If

                PhysDB = mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString & ".rkdb"

                Einstellungen.CreateShortcut(mysaveform._pfad & "\Mandant\" & mysaveform.txt_name.Text.ToString & ".lnk", InstallDir & "\Reisekosten6.exe", Replace(mysaveform.txt_name.Text.ToString, " ", "[]") & " " & Replace(mysaveform._pfad, " ", "[]"), "", "")

                'Direktiven an die DB
                DataAccess.WriteRecent(mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString)
                DataAccess.CreateNewConn(mysaveform._pfad & "\" & mysaveform.txt_name.Text.ToString)

                DBDaten.CreateDataSets()

                'aktuellen MandantList aktualisieren 
                _RKDB = mysaveform.txt_name.Text.ToString

                'check ob uberhaupt benutzerverwaltung vorhanden ist! falls nicht overview starten
                Dim isUserCtrl As String = "Benutzersystem"
                If Einstellungen.getKonfigMandant(isUserCtrl) = "1" Then
                    ConnLog = True
                Else
                    ConnLog = False
                End If

                If ConnLog = True Then

                    'instanz admin rechte anmelden, wenn nicht aktiviert wurde
                    Dim objfrmAdmini As LoginApp = New LoginApp(True)
                    objfrmAdmini.ProgrammCombo.Enabled = False
                    objfrmAdmini.PWD.Focus()

                    If objfrmAdmini.ShowDialog() <> DialogResult.OK Then
                        'close all connections to db
                        DBDaten.CloseConnections()

                        'back to start page--for now close program
                        Try
                            Application.Exit()
                        Catch
                        End Try
                    Else

                        'load form
                        Me.Form1_Load(Me, System.EventArgs.Empty)

                    End If
                Else

                    UserLog.IsLogged = True
                    UserLog.UserName = "Administrator"
                    UserLog.Kürzel = "[ADM]"
                    UserLog.IstAdmin = True
                    UserLog.Zugriff = "Vollzugriff"
                    UserLog.KeinEntwHinw = DBDaten.DSBenutzer.Tables(0).Select("Name='" & UserLog.UserName & "'")(0)("KeinEntwHinw")
                    UserLog.KeinBackupHinw = Convert.ToInt32(Hilfsfunktionen.toDec(DBDaten.DSBenutzer.Tables(0).Select("Name='" & UserLog.UserName & "'")(0)("KeinBackupHinw")))

                    'load form
                    Me.Form1_Load(Me, System.EventArgs.Empty)

                End If

                ' This message follows both login branches, so it also appears after the
                ' administrator sign-in.
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Firma erfolgreich gespeichert!")
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub

    ''' <summary>
    ''' Works out how many days remain from a date stored in the registry and shows them in the
    ''' activation dialog. Both the ribbon button and the menu item use this handler.
    ''' </summary>
    Private Sub BarButton_hilfe_freischalten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiProgrammfreiMenu.ItemClick, BarButton_hilfe_freischalten.ItemClick
        Try

            Dim oReg As New CReg
            Dim data As New crypto
            Dim dtest As Object

            'check szenarium ob installation 1 mal aufgesetzt wurde und ausgeliefert ist bei kunden
            oReg.ReadValue(oReg.HKeyCurrentUser, "Software\Microsoft\Windows\CurrentVersion", "ShellTRKNET20_10", dtest)

            ' The registry value is decrypted, and the result is passed as the reference date for
            ' the remaining-days calculation.
            Dim restAnzTage As Integer = ermittleRestTestdauer(data.Decrypt(dtest))

            Dim myFrei As New Freischaltung(False)
            myFrei._resttage = restAnzTage
            myFrei.ShowDialog()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.ToString, ex.Source)
        End Try

    End Sub
    '******************************************************************
    'Testdaten aus der Registry holen und auswerten
    Private Function ermittleRestTestdauer(ByVal _wert As Date) As Integer

        ' With a licence expiry in LicExpire, the function returns the days left until that date.
        ' Otherwise it returns the days left in a 30-day window counted from _wert. Both results
        ' are clamped at 0. An exception is shown and returns whatever value was set so far, 0 by
        ' default.
        Dim _restTestTage As Integer
        Dim _hinwTestzeitraum As Integer = 30

        Try

            ' A licence expiry replaces the registry date, and the window becomes 0. The formula
            ' below then gives the plain number of days until expiry.
            If LicExpire <> "" Then
                _wert = LicExpire
                _hinwTestzeitraum = 0
            End If


            If IsDBNull(_wert) Then
                _restTestTage = 0
                Return _restTestTage
            End If

            ' Example with an expiry 10 days ahead: DateDiff gives -10, so 0 - (-10) = 10. Example
            ' without an expiry and a date 5 days ago: 30 - 5 = 25.
            _restTestTage = _hinwTestzeitraum - DateDiff(DateInterval.Day, _wert, Today)

            If LicExpire <> "" Then
                If _restTestTage < 0 Then _restTestTage = 0
            Else
                ' In the trial case, a result above 30 means the date lies in the future. Such a
                ' result, like a negative one, becomes 0. For example, a date 3 days ahead would
                ' give 33, which becomes 0.
                If _restTestTage < 0 Or _restTestTage > _hinwTestzeitraum Then _restTestTage = 0
            End If

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try


        Return _restTestTage

    End Function
    ''' <summary>
    ''' Saves the "minimize to tray" option as the string "True" or "False", using the button's Down
    ''' state after the click. Form1_Resize reads this option back from the same button.
    ''' </summary>
    Private Sub BarButton_Einstell_mini_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Einstell_mini.ItemClick
        BarButton_Einstell_mini.Down = IIf(BarButton_Einstell_mini.Down, True, False)
        Dim oReg As New CReg
        oReg.WriteValue(oReg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "ZuSymbolMinimieren", IIf(BarButton_Einstell_mini.Down, "True", "False"))
    End Sub
    ''' <summary>
    ''' Saves the option for minimizing with the close button in the same way, under its own
    ''' registry value name.
    ''' </summary>
    Private Sub BarButton_Einstell_xbutton_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_Einstell_xbutton.ItemClick
        BarButton_Einstell_xbutton.Down = IIf(BarButton_Einstell_xbutton.Down, True, False)
        Dim oReg As New CReg
        oReg.WriteValue(oReg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "MitXMinimieren", IIf(BarButton_Einstell_xbutton.Down, "True", "False"))
    End Sub
    ''' <summary>
    ''' When the tray option is on, minimizing hides the taskbar entry and shows the tray icon, with
    ''' the company name in brackets as its tooltip. Only a maximized window brings the taskbar
    ''' entry back, which matches the tray click below always maximizing.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized And BarButton_Einstell_mini.Down Then
            Me.ShowInTaskbar = False
            ntfSysteminfo.Visible = True
            ntfSysteminfo.Text = "[" & _RKDB.ToString & "]"
        End If

        If Me.WindowState = FormWindowState.Maximized And BarButton_Einstell_mini.Down Then
            Me.ShowInTaskbar = True
            ntfSysteminfo.Visible = False
        End If
    End Sub
    Private Sub ntfSysteminfo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ntfSysteminfo.MouseDown
        ' Only the left mouse button restores the window; other buttons leave the tray icon as it
        ' is.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.WindowState = FormWindowState.Maximized
            ntfSysteminfo.Visible = False
        End If
    End Sub

#End Region

#Region "Stammdaten"

    ''' <summary>
    ''' After the company data is saved, the window title shows the configured company name, with
    ''' line breaks replaced by spaces so the title stays on one line.
    ''' </summary>
    Private Sub OpenFirma(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_stamm_firma.ItemClick
        Dim frm_addFirma As New Firmendaten
        If frm_addFirma.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Text = Setup.ProgName & " - [" & _
                Replace(getKonfigMandant("FirmendatenFirma"), Chr(13) & Chr(10), " ") & "]"
            Try
                ' The status field prefers _RKDB. If reading it throws, for example because it is
                ' Nothing, the field falls back to the configured company name, and then to an
                ' empty string.
                BarStatic_firmenname.EditValue = _RKDB.ToString
            Catch
                Try
                    BarStatic_firmenname.EditValue = Replace(getKonfigMandant("FirmendatenFirma"), Chr(13) & Chr(10), " ")
                Catch
                    BarStatic_firmenname.EditValue = ""
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This handler and the master-data and flat-rate handlers below each open their editor as a
    ''' modal dialog. Nothing more happens on OK, because each dialog does its own saving.
    ''' </summary>
    Private Sub BarButton_stamm_mitarb_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMitarbeiterMenu.ItemClick, BarButton_stamm_mitarb.ItemClick
        Dim frm_addMitarb As New Mitarbeiter
        If frm_addMitarb.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub BarButton_stamm_kfz_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_stamm_kfz.ItemClick
        Dim frm_addFhz As New Fahrzeuge
        If frm_addFhz.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub BarButton_stamm_beleg_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_stamm_beleg.ItemClick
        Dim frm_addBel As New Belegarten
        If frm_addBel.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub BarButton_stamm_zahlung_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_stamm_zahlung.ItemClick
        Dim frm_addZhlng As New Zahlungsarten
        If frm_addZhlng.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

#End Region

#Region "Pauschalen"

    ''' <summary>
    ''' Each flat-rate editor for meals, travel costs, overnight stays and benefits in kind opens
    ''' modally, and the handler ignores the dialog result.
    ''' </summary>
    Private Sub BarButton_psch_verpflegung_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_psch_verpflegung.ItemClick
        Dim frm_addPsch As New pschVerpflegung
        If frm_addPsch.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub BarButton_psch_fahrtkosten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_psch_fahrtkosten.ItemClick
        Dim frm_addPsch As New pschFahrtkosten
        If frm_addPsch.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub BarButton_psch_übernacht_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_psch_übernacht.ItemClick
        Dim frm_addPsch As New pschUebernachtung
        If frm_addPsch.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    Private Sub BarButton_psch_sachbezuege_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButton_psch_sachbezuege.ItemClick
        Dim frm_addPsch As New pschBekoestigung
        If frm_addPsch.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

#End Region

End Class
