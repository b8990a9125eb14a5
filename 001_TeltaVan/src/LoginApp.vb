Imports Microsoft.Win32
Imports System.Threading
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors

''' <summary>
''' Login dialog that picks a user and a company database file, checks the password and fills the
''' shared UserLog values. The Load handler reads the "Benutzersystem" setting, fills the user
''' lookup with active users, preselects the last user, lists the *.rkdb files in Daten.PhysDBPath,
''' then sets _initload and sends F12. Choosing another company switches the connection and rebuilds
''' the data sets while a progress dialog runs on a background thread. It then reruns the Load
''' handler, and StopPBTX closes the dialog once _pbShown shows it is on screen. Logging in stores
''' the chosen user as LastUserName and saves the settings.
''' </summary>
Public Class LoginApp
    ''' <summary>
    ''' Set from the constructor; when True, Cancel leaves UserLog.IsLogged as it is.
    ''' </summary>
    Public _Load As Boolean
    Public _path As String = ""
    Dim tt As System.Threading.Thread
    ''' <summary>
    ''' Stays False during the first load, so the combo selection made there does not trigger a
    ''' database switch.
    ''' </summary>
    Private _initload As Boolean = False
    Dim PB As New Ladebalken1()
    ''' <summary>
    ''' Signalled by PB_Shown; StopPBTX waits on it so Invoke is not attempted before the dialog's
    ''' window exists.
    ''' </summary>
    Private _pbShown As New ManualResetEvent(False)
    Public Sub New(Optional ByVal _loadprogramm As Boolean = False)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _Load = _loadprogramm

    End Sub

    ''' <summary>
    ''' Runs on the background thread: ShowDialog blocks here until ClosePB sets DialogResult, then
    ''' the dialog is disposed on the same thread that created it.
    ''' </summary>
    Public Sub StartPBTX()
        Dim f As New Ladebalken1()
        f.Label1.Text = "Die Datenbank wird geladen." + vbNewLine + "Bitte haben Sie Geduld, dies kann einige Sekunden dauern..."
        AddHandler f.Shown, AddressOf PB_Shown
        PB = f
        f.ShowDialog()
        f.Dispose()
        Application.DoEvents()
    End Sub

    Public Sub StopPBTX()
        ' Control.Invoke needs a created window handle, so this blocks until the Shown event has
        ' fired.
        _pbShown.WaitOne()
        PB.Invoke(New MethodInvoker(AddressOf ClosePB))
        Application.DoEvents()
    End Sub

    Private Sub PB_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        _pbShown.Set()
    End Sub

    Private Sub ClosePB()
        ' Setting DialogResult ends the ShowDialog call in StartPBTX.
        PB.DialogResult = Windows.Forms.DialogResult.OK
        PB.Close()
    End Sub
    Private Sub loginApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Start: Anmeldedaten
            If Einstellungen.getKonfigMandant("Benutzersystem") = "1" Then
                Daten.ConnLog = True
            Else
                Daten.ConnLog = False
            End If

            ' With login off the form closes as OK, but the rest of this handler still runs
            ' because Close does not leave the method.
            If Daten.ConnLog = False Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If

            ' Makes the form visible again after Cancel or a company switch set Opacity to 0.
            Me.Opacity = 100

            Dim myuserid As Integer

            Lab_Pfad.Text = "Datenpfad: " + Daten.PhysDBPath

            ' The lookup offers only rows whose Aktiv column is true.
            Dim dsview As GridDataView = New GridDataView(DBDaten.DSBenutzer.Tables(0))
            dsview.InternalRowFilter = "Aktiv = true"
            BenutzerLookUp.Properties.DataSource = dsview

            myuserid = 0
            ' A missing or non-numeric stored user gives 0, so no user is preselected.
            Try
                myuserid = CInt(Einstellungen.getKonfigMandant("LastUserName"))
            Catch ex As Exception
                myuserid = 0
            End Try

            If Not myuserid = 0 Then
                BenutzerLookUp.EditValue = myuserid
            End If

            Dim di2 As New System.IO.DirectoryInfo(Daten.PhysDBPath)
            Dim aryFi2 As System.IO.FileInfo() = di2.GetFiles()
            Dim fi2 As System.IO.FileInfo
            Dim myint_m As Integer
            Dim myprogramm As String
            myint_m = 0
            ProgrammCombo.Properties.Items.Clear()

            ' Example: "Neu.rkdb", "Firma.rkdb" and "liste.txt" add only "Firma" and leave myint_m
            ' at 1.
            For Each fi2 In aryFi2
                Try
                    If (Not fi2.Name = "Neu.rkdb" And fi2.Name.EndsWith(".rkdb")) = True Then
                        myprogramm = Replace(fi2.Name, ".rkdb", "")
                        ProgrammCombo.Properties.Items.Add(myprogramm)

                        myint_m = myint_m + 1
                    End If

                Catch ex As Exception
                    Alert(ex.ToString, "Formular: " & Me.Name.ToString)

                End Try
            Next

            If myint_m = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Es sind noch keine Firmen angelegt!", "Keine Daten")
            Else
                ' Selects the entry matching the current database; during the first load this does
                ' not switch databases because _initload is still False.
                ProgrammCombo.SelectedItem = Variablen._RKDB.ToString
            End If


            _initload = True
            ' The F12 key is handled in export_KeyDown, which moves focus to the password field.
            SendKeys.Send("{F12}")

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        If _Load = False Then
            UserLog.IsLogged = False
        End If
        Me.Opacity = 0
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub export_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter runs the same login as the button.
        If e.KeyData = Keys.Enter Then
            Log_In_Click_1(Me, System.EventArgs.Empty)
        End If
        If e.KeyData = Keys.F12 Then
            PWD.Focus()
        End If
    End Sub



    Private Sub GridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        PWD.Focus()
    End Sub

    Private Sub GridView1_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs)

        PWD.Focus()
    End Sub

    Private Sub Log_In_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Log_In.Click

        ' A user must be chosen before either password check runs.
        If BenutzerLookUp.GetColumnValue("Name") Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Bitte wählen Sie einen Benutzer aus.")
            Exit Sub
        End If
        Try
            ' The general password logs in as Administrator with full access regardless of the
            ' chosen user. Only the chosen user's owner, traveller, email and print name fields
            ' are copied.
            If UserLog.General = PWD.Text Then
                UserLog.GPWD = True
                UserLog.IsLogged = True
                UserLog.UserName = "Administrator"
                UserLog.Kürzel = "[GADM]"
                UserLog.IstAdmin = True
                UserLog.Zugriff = "Vollzugriff"

                If UserLog.cellid > 0 Then
                    ' cellid comes from BenutzerLookUp_EditValueChanged and selects the chosen
                    ' user's row by a_ID.
                    Dim currRows03() As Data.DataRow = DBDaten.DSBenutzer.Tables(0).Select("a_ID = " & UserLog.cellid, "")
                    For Each currRow03 As Data.DataRow In currRows03
                        UserLog.Owner = currRow03.Item("x_owner").ToString
                        UserLog.Reisender = currRow03.Item("x_reisender").ToString
                        UserLog.UserEmail = currRow03.Item("Email").ToString
                        UserLog.DruckName = currRow03.Item("DruckName").ToString
                    Next
                End If
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            Else
                UserLog.GPWD = False
                ' With no chosen user id (0) the form closes as Cancel and skips saving
                ' LastUserName.
                If UserLog.cellid > 0 Then
                    Dim currRows04() As Data.DataRow = DBDaten.DSBenutzer.Tables(0).Select("a_ID = " & UserLog.cellid, "")
                    For Each currRow04 As Data.DataRow In currRows04
                        ' Both the password and the name must match the row with the chosen a_ID.
                        If (PWD.Text.ToString = currRow04.Item("passwort").ToString()) And (BenutzerLookUp.GetColumnValue("Name").ToString() = currRow04.Item("Name").ToString) Then
                            UserLog.IsLogged = True
                            UserLog.UserName = currRow04.Item("Name").ToString
                            UserLog.IstAdmin = CBool(currRow04.Item("IstAdmin_RK"))
                            UserLog.Zugriff = currRow04.Item("Zugriff_RK").ToString
                            UserLog.Kürzel = currRow04.Item("Kuerzel").ToString
                            UserLog.Owner = currRow04.Item("x_owner").ToString
                            UserLog.Reisender = currRow04.Item("x_reisender").ToString
                            UserLog.UserEmail = currRow04.Item("Email").ToString
                            UserLog.DruckName = currRow04.Item("DruckName").ToString
                            UserLog.KeinEntwHinw = CBool(currRow04.Item("KeinEntwHinw"))
                            ' Unlike KeinEntwHinw, this column is converted with
                            ' Hilfsfunktionen.toDec rather than CBool.
                            UserLog.KeinBackupHinw = Hilfsfunktionen.toDec(currRow04.Item("KeinBackupHinw"))

                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()

                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("Das eingegebene Passwort ist falsch!")
                        End If
                    Next
                Else
                    UserLog.IsLogged = False
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If


            End If
            ' Reached after the general password branch and after the row loop above, whether or
            ' not the password matched. The stored id is read back as LastUserName on the next
            ' load.
            Einstellungen.setKonfigMandant("LastUserName", BenutzerLookUp.EditValue)

            DBDaten.Update_DSEinstellungen(True)

        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub BenutzerLookUp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BenutzerLookUp.EditValueChanged
        Try
            ' Keeps the chosen user's a_ID for the login lookup.
            UserLog.cellid = CInt(BenutzerLookUp.GetColumnValue("a_ID"))
            PWD.Focus()
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try

    End Sub

    Private Sub btn_passwort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_passwort.Click
        Try
            Dim myrows() As System.Data.DataRow

            If BenutzerLookUp.GetColumnValue("Name") Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Bitte wählen Sie einen Benutzer aus.")
                Exit Sub
            End If


            ' Doubling apostrophes keeps the DataTable filter valid: a name like O'Neil becomes
            ' 'O''Neil'.
            myrows = DBDaten.DSBenutzer.Tables(0).Select("Name = '" + Replace(BenutzerLookUp.GetColumnValue("Name").ToString, "'", "''") + "'")
            Dim alt_pwd As String = myrows(0).Item("Passwort").ToString

            If myrows.Length = 0 Then
                Exit Sub
            End If
            Dim confpwd As New ConfirmPWD
            ' ConfirmPWD is given the current password; on OK its txt_pwd value becomes the new
            ' one.
            confpwd._pwd = alt_pwd.ToString
            confpwd.Lab_header.Text = BenutzerLookUp.GetColumnValue("Name").ToString + ": Bitte geben Sie Ihr bisheriges Passwort ein."

            If (confpwd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                'Passwort ändern
                myrows(0).Item("Passwort") = confpwd.txt_pwd.EditValue
                DBDaten.Update_DSBenutzer(True)
                ' Reloading refills the lookup from the updated user data.
                loginApp_Load(Me, System.EventArgs.Empty)
            End If
            confpwd.Dispose()
        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub

    Private Sub ProgrammCombo_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgrammCombo.EditValueChanged
        Try
            If _initload = True Then
                ' Hides the login form while the database is being switched.
                Me.Opacity = 0
                Application.DoEvents()

                ' Example: a PhysDBPath of "Daten" and the entry "Firma" give "Daten\Firma.rkdb".
                ' WriteRecent and CreateNewConn below receive the path without the extension.
                Daten.PhysDB = Daten.PhysDBPath + "\" + ProgrammCombo.SelectedItem.ToString() + ".rkdb"

                DataAccess.WriteRecent(Daten.PhysDBPath + "\" + ProgrammCombo.SelectedItem.ToString())
                DataAccess.CreateNewConn(Daten.PhysDBPath + "\" + ProgrammCombo.SelectedItem.ToString())
                ' Reset before each new dialog so StopPBTX waits for this dialog's Shown, not an
                ' earlier one.
                _pbShown.Reset()
                ' The progress dialog gets its own thread because this thread stays busy in
                ' CreateDataSetsChange and the reload.
                tt = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf StartPBTX))
                tt.IsBackground = True
                tt.Priority = System.Threading.ThreadPriority.Lowest
                tt.Start()
                DBDaten.CreateDataSetsChange()

                ' Repopulates the lists from the new data sets and restores the form's opacity.
                loginApp_Load(Me, System.EventArgs.Empty)

                Try
                    ' Closes the progress dialog once loading has finished; an error here is
                    ' reported without stopping the switch.
                    StopPBTX()
                Catch ex As Exception
                    Alert(ex.ToString, "Formular: " & Me.Name.ToString)
                End Try
            End If


        Catch ex As Exception
            Alert(ex.ToString, "Formular: " & Me.Name.ToString)
        End Try
    End Sub
End Class
