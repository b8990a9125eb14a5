' Startup entry point and license handling for a Windows Forms app. `main` sets the thread culture
' and currency symbol, and reads a company database and folder from the command line. It then
' records in the user's registry key whether the program runs locally (AppVers "0") or from a
' network folder (AppVers "1", with LanPath). After that it creates registry defaults and `Setup`
' values, shows the splash, validates the license and either shows the login dialog or signs in as
' Administrator before `Application.Run`. The other members locate the System\Lizenz.rkdb license
' database through the same registry lookup order, read or update it, and check the key's
' checksum, registration name, product code and modules. `CheckConnTempl` and `GetLizenzKey` run
' first because they can copy or pick the license files that later steps open, and several steps
' end the process outright with `End`.
Imports System.Threading
Imports System.Globalization
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports DevExpress.UserSkins
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Win32

Module ModuleMain

    ''' <summary>
    ''' Cyclic key strings for `Codier` and `Decodier`: character n of the text is shifted by one
    ''' character from each string, and both positions restart at 1 after the string's end, so the
    ''' two strings can have different lengths. Changing either one makes every previously encoded
    ''' value decode differently.
    ''' </summary>
    Private Const c1 As String = "KEY_PART_1"
    Private Const c2 As String = "KEY_PART_2"
    Private Const LeerId As String = "-     "

    ''' <summary>
    ''' Created in `main` before `CheckApplication` runs and later handed to `Application.Run`, so a
    ''' license failure can end the process without this form ever being shown.
    ''' </summary>
    Public MainForm As Form1
    Public ReiseForm As Reisen
    ''' <summary>
    ''' True from just before the culture is built until the user mode (`ConnLog`) has been decided,
    ''' then reset to False before the splash result is checked.
    ''' </summary>
    Public _Loadaction As Boolean = False
    ''' <summary>
    ''' Currency symbol text kept in step with the culture's `CurrencySymbol`; it stays "€" unless
    ''' the first field of a line in Waehrung.ini replaces it.
    ''' </summary>
    Public _whrg As String = "€"
    Public RepMonatSQL As String = ""
    Public Lizenzversion As String = ""

    Public LicName As String = ""
    ''' <summary>
    ''' Set by `CheckApplication` to the part of `GetLizenzKey`'s "key|name" result before the bar.
    ''' </summary>
    Public LicKey As String = ""
    Public LicNetzkey As String = ""
    Public LicBewegungen As Integer = 0
    Public LicUser As Integer = 0
    ''' <summary>
    ''' When not empty, `ermittleRestTestdauer` parses this as a date and counts the days down to it
    ''' instead of using the 30-day trial window.
    ''' </summary>
    Public LicExpire As String = ""
    Public UpgradeKosten As Boolean = False

    ''' <summary>
    ''' Reverses `Codier`. Each pair of letters holds one character: the first letter minus 'A' is
    ''' the low nibble and the second minus 'A' is the high nibble. The key characters that `Codier`
    ''' subtracted are added back, and 256 is taken off while the value is above 256. For example,
    ''' the pair "FC" gives 5 + 2*16 = 37 before the key is added. An odd-length text leaves the
    ''' last `Mid` empty, which `Asc` rejects with an exception.
    ''' </summary>
    Private Function Decodier(ByRef text As String) As String

        Dim i1, i2 As Short
        Dim seg1, seg2 As Short
        Dim code As String

        code = ""

        ' Steps by 2 because each plain character was written as two letters, while the key
        ' positions below advance once per pair.
        For i1 = 1 To text.Length Step 2

            'Zeichen aus Schlüsseln ermitteln
            seg1 = seg1 + 1
            ' Restarting at 1 after the last character makes the key repeat for texts longer than
            ' the key string.
            If seg1 > Len(c1) Then seg1 = 1
            seg2 = seg2 + 1
            If seg2 > Len(c2) Then seg2 = 1

            'Code aus zwei Zeichen rückrechnen
            i2 = Asc(Mid(text, i1, 1)) - 65
            i2 = i2 + (Asc(Mid(text, i1 + 1, 1)) - 65) * 16

            ' Undoes the subtraction in `Codier`, and the loop below brings the sum back into
            ' range.
            i2 = i2 + Asc(Mid(c1, seg1, 1)) + Asc(Mid(c2, seg2, 1))
            Do Until i2 <= 256
                i2 = i2 - 256
            Loop

            'Zeichen rückwandeln und dranhängen
            code = code & Chr(i2)
        Next

        Return code

    End Function

    ''' <summary>
    ''' Turns each character into two letters from 'A' to 'P'. Every character code has the code
    ''' points of the current c1 and c2 characters subtracted, and 256 is added until the result is
    ''' not negative. That value is written low nibble first, so the output is twice as long as the
    ''' input. For example, a shifted value of 37 gives i3 = 5 and i4 = 2, which is written as "FC".
    ''' `CheckName` relies on this output.
    ''' </summary>
    Private Function Codier(ByRef Code As String) As String

        Dim i1, i2, i3, i4 As Short
        Dim seg1 As Short
        Dim seg2 As Short
        Dim text As String

        text = ""

        'Code Zeichen für Zeichen verschlüsseln
        For i1 = 1 To Code.Length
            'Zeichen aus Schlüsseln ermitteln
            seg1 = seg1 + 1
            If seg1 > Len(c1) Then seg1 = 1
            seg2 = seg2 + 1
            If seg2 > Len(c2) Then seg2 = 1

            'Zeichen in Zahl umrechnen
            i2 = Asc(Mid(Code, i1, 1))
            'Verschlüsseln
            i2 = i2 - Asc(Mid(c1, seg1, 1)) - Asc(Mid(c2, seg2, 1))
            ' Wraps differences below zero back into the 0..255 range, so that the two nibbles
            ' each fit one letter.
            Do Until i2 >= 0
                i2 = i2 + 256
            Loop
            'Code aus zwei Zeichen bilden
            i3 = i2 Mod 16
            ' `i2 - i3` is a multiple of 16, so the division is exact even though `/` produces a
            ' Double before it is stored in the Short.
            i4 = (i2 - i3) / 16
            ' Both nibbles are 0..15, so the two letters always fall between 'A' (65) and 'P'
            ' (80).
            text = text & Chr(i3 + 65) & Chr(i4 + 65)
        Next

        Return text

    End Function

    ''' <summary>
    ''' Single-threaded apartment, as Windows Forms needs for dialogs such as the folder browser
    ''' used in `GetLizenzKey`.
    ''' </summary>
    <STAThread()>
    Public Sub main()

        Dim rkDB As String = ""
        Dim rkPath As String = ""
        Dim tarray As System.Collections.ArrayList
        Dim Value As Object
        Dim loopvar As Int32
        Dim Reg As CReg
        Dim arg0 As Int32
        Dim s As String
        Dim LanPath As String
        Dim LocalPath As String
        Dim AdminLanPath As String
        Dim PhysDBPath As String
        Dim DBPath As String
        Dim i As Integer
        Dim arrDBPath As Array

        Dim TrimDBPath As String

        Try


            ' Both calls run before any form exists. Their return values are ignored, but
            ' `GetLizenzKey` can prompt for a license folder, copy files, rewrite HKLM LocalPath
            ' or end the process, so by the time `CheckApplication` calls it again the license
            ' file is where the registry points.
            CheckConnTempl()
            GetLizenzKey()

            ' Skin libraries are registered and form skinning turned on before the first form is
            ' created. The splash step may switch skinning off again.
            DevExpress.UserSkins.BonusSkins.Register()
            DevExpress.UserSkins.OfficeSkins.Register()

            DevExpress.Skins.SkinManager.EnableFormSkins()

            Application.EnableVisualStyles()

            _Loadaction = True

            ' German culture whose currency symbol may be overridden below. It becomes the thread
            ' culture only after the ini file is read, so every later number, currency and date
            ' formatting uses the final symbol.
            Dim _cpDE As New CultureInfo("de-DE")
            _cpDE.NumberFormat.CurrencySymbol = "€"
            _whrg = "€"

            'Für Sonderwährungen lokale INI einbinden, falls gewünscht
            If File.Exists(Application.StartupPath & "\Waehrung.ini") Then

                Dim _sr As System.IO.StreamReader
                Dim _st As String
                Dim _parts() As String

                _sr = System.IO.File.OpenText(Application.StartupPath & "\Waehrung.ini")
                Do While (_sr.Peek <> -1)
                    _st = _sr.ReadLine
                    _parts = Split(_st, ";", -1, CompareMethod.Text)

                    ' Walks all fields of the line, but only index 0 matches a `Case`, so fields
                    ' after the first are ignored.
                    For i = 0 To _parts.Length - 1
                        Select Case i
                            Case 0 'Waehrung
                                Try
                                    _cpDE.NumberFormat.CurrencySymbol = _parts(i).ToString()
                                    _whrg = _parts(i).ToString()
                                Catch ex As Exception
                                    'Keine auswertbare Info, verwende €
                                    _cpDE.NumberFormat.CurrencySymbol = "€"
                                    _whrg = "€"
                                End Try
                        End Select
                    Next

                Loop

                ' Closed before the culture is applied. An exception while reading skips this line
                ' and goes to the outer handler.
                _sr.Close()
                _sr = Nothing


            End If

            ' From here on `CDate`, `ToShortDateString` and currency formatting follow this
            ' culture, including the first-run date written in `WriteRegistry` and parsed in
            ' `CheckApplication`.
            Thread.CurrentThread.CurrentCulture = _cpDE

            Try

                ' Collects the command-line arguments without element 0: `arg0` counts the
                ' elements seen, and only those after the first are added.
                tarray = New System.Collections.ArrayList
                For Each arg As String In System.Environment.GetCommandLineArgs
                    If arg0 > 0 Then tarray.Add(arg)
                    arg0 += 1
                Next arg

                Reg = New CReg
                Value = String.Empty
                ' Reads the OLE DB provider name from the user key. If it is absent or empty, the
                ' current `DBProvider` value is stored as the default; otherwise the stored value
                ' replaces it for every connection string built later.
                Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DBProvider", Value)
                If IsNothing(Value) OrElse Value = "" Then
                    Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DBProvider", DBProvider)
                Else
                    DBProvider = Value.ToString
                End If

                ' With arguments, element 0 is the company database name and element 1 its folder,
                ' with "[]" standing for a space in both. With only one argument, `tarray(1)`
                ' throws, and the empty Catch below lets startup continue with the mode unchanged.
                If tarray.Count > 0 Then

                    _RKDB = Replace(tarray(0).ToString, "[]", " ")
                    _RKP = Replace(tarray(1).ToString, "[]", " ")

                    ' The company file must be <folder>\<name>.rkdb. Otherwise a message is shown
                    ' and `End` stops the process at once, without the later cleanup calls.
                    If File.Exists(_RKP & "\" & _RKDB & ".rkdb") = False Then
                        XtraMessageBox.Show("Diese Firma wurde unter diesem Pfad nicht gefunden. Das Programm wird geschlossen.")
                        End
                    End If

                    'Ermitteln, in welchem Pfad die Lizenz liegt => gestartet vom AdminLan oder vom Client
                    Dim crReg As New crypto
                    Dim lanReg As String
                    Dim localreg As String
                    Dim adminlanreg As String
                    Dim LocalPath2 As String

                    ' Works out which HKLM path to compare with. `localreg` is read only when
                    ' AdminLanPath is missing or empty; a non-empty AdminLanPath leaves `localreg`
                    ' unset for the comparison below.
                    If Reg.ExistsValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
                        Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", adminlanreg)
                        If adminlanreg.ToString = "" Then
                            Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", localreg)
                        Else
                            Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", LocalPath2)
                        End If
                    Else
                        Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", localreg)
                        Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", LocalPath2)
                    End If

                    ' The folder and name are joined here only to be split again, so that the last
                    ' path segment can be cut off below.
                    PhysDBPath = _RKP.ToString & "\" & _RKDB.ToString
                    DBPath = PhysDBPath

                    DBPath = Replace(DBPath, "/", "\")
                    arrDBPath = Split(DBPath, "\")

                    ' After the loop, `TrimDBPath` holds the last segment after splitting on
                    ' backslashes (slashes were turned into backslashes first).
                    For i = 0 To UBound(arrDBPath)
                        TrimDBPath = arrDBPath(i)

                    Next i

                    ' Removes the last segment and its separator. For example, _RKP "D:\Daten" and
                    ' _RKDB "Muster" give "D:\Daten\Muster"; cutting 6 + 1 characters leaves
                    ' "D:\Daten".
                    PhysDBPath = Left(PhysDBPath.ToString, Len(PhysDBPath.ToString) - (Len(TrimDBPath.ToString) + 1))

                    ' A folder equal to the decrypted HKLM LocalPath means local mode (AppVers
                    ' "0"). Any other folder is stored as encrypted LanPath with AppVers "1".
                    ' `WorkstationUpdate`, later in this run, and `CheckConnTempl`, on the next
                    ' start, read these values.
                    If PhysDBPath = crReg.Decrypt(localreg) Then
                        Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", crReg.Encrypt("0"))
                    Else
                        Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", crReg.Encrypt("1"))
                        Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", crReg.Encrypt(PhysDBPath.ToString))
                    End If

                Else

                    ' Without arguments only the company label is set, and the AppVers and LanPath
                    ' stored earlier stay in force.
                    _RKDB = "Kein Mandant gewählt"

                End If

            Catch ex As Exception

            End Try

            ' Registry defaults come before `CheckSetup`. `CheckSetup` reads AppVers and needs it
            ' to exist, and it also fills the `Setup` values used later by the support mail and
            ' help.
            WriteRegistry()
            'Setup-Info in Registry prüfen
            CheckSetup()
            Dim Splash As New Splash()
            Splash.Show()
            Thread.Sleep(50)
            ' A StartFormSkins value of "True" turns form skinning off, and any other non-empty
            ' value turns it on. A missing value is stored as "True", skinning is turned off, and
            ' the settings dataset is saved through `Update_DSEinstellungen`.
            If Einstellungen.getKonfigMandant("StartFormSkins") <> "" Then
                If Einstellungen.getKonfigMandant("StartFormSkins") = "True" Then
                    DevExpress.Skins.SkinManager.DisableFormSkins()
                Else
                    DevExpress.Skins.SkinManager.EnableFormSkins()
                End If
            Else
                Einstellungen.setKonfigMandant("StartFormSkins", "True")
                DevExpress.Skins.SkinManager.DisableFormSkins()
                DBDaten.Update_DSEinstellungen(True)
            End If
            ' Built before the license check, so the form's construction happens even if
            ' `CheckApplication` then ends the process.
            MainForm = New Form1
            ' Sets the module flags that the next lines read, such as `MODUL_BENUTZER`, or ends
            ' the process on a failed or expired license.
            CheckApplication()
            ' Without the user module, `ConnLog` keeps whatever value it had before. With it, the
            ' mandant setting Benutzersystem = "1" switches the login dialog on.
            If MODUL_BENUTZER Then
                If Einstellungen.getKonfigMandant("Benutzersystem") = "1" Then
                    ConnLog = True
                Else
                    ConnLog = False
                End If
            End If
            _Loadaction = False
            ' `Splash.action` False means no data could be loaded, which leads to the reinstall
            ' message and exit further down.
            If Splash.action Then
                If ConnLog Then
                    ' Login path: only an OK result goes on to `WorkstationUpdate` and the message
                    ' loop. Any other result closes the connections and exits.
                    Dim LogForm As New LoginApp(True)
                    LogForm.PWD.Focus()
                    If LogForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Splash.Close()
                        Application.DoEvents()

                        ' `WorkstationUpdate` runs before `Application.Run` because it can end the
                        ' process to launch an installer.
                        Try
                            WorkstationUpdate()
                            Application.Run(MainForm)
                        Catch ex As Exception
                            MsgBox(ex.ToString)
                            Exit Sub
                        End Try


                    Else
                        Splash.Close()
                        Application.DoEvents()
                        CloseConnections()
                        Try

                            Application.Exit()

                        Catch ex As Exception

                        End Try

                    End If
                Else
                    ' No login system: the session is filled in as a fixed full-access
                    ' Administrator. The two hint settings come from the DSBenutzer row named
                    ' "Administrator"; if that row is missing, the `(0)` index throws and the
                    ' outer handler shows the startup error.
                    UserLog.IsLogged = True
                    UserLog.UserName = "Administrator"
                    UserLog.Kürzel = "[ADM]"
                    UserLog.IstAdmin = True
                    UserLog.Zugriff = "Vollzugriff"
                    UserLog.KeinEntwHinw = CBool(DSBenutzer.Tables(0).Select("Name='" & UserLog.UserName & "'")(0)("KeinEntwHinw"))
                    UserLog.KeinBackupHinw = CInt(toDec(DSBenutzer.Tables(0).Select("Name='" & UserLog.UserName & "'")(0)("KeinBackupHinw")))
                    Splash.Close()
                    Application.DoEvents()
                    ' Unlike the login path, an exception from the update or message loop here is
                    ' swallowed without a message.
                    Try

                        WorkstationUpdate()

                        Application.Run(MainForm)

                    Catch ex As Exception

                    End Try

                End If
            Else
                Splash.Close()
                Application.DoEvents()
                XtraMessageBox.Show("es können keine Daten geladen werden. Bitte installieren Sie das Programm erneut!")
                CloseConnections()
                Try

                    Application.Exit()

                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception
            ' Any unhandled startup exception ends here with its full text and a request to
            ' reinstall, and `main` then returns, which ends the program.
            XtraMessageBox.Show("Beim Start des Programms wurde folgender Fehler ausgelöst:" & vbCrLf & vbCrLf & ex.ToString & vbCrLf & vbCrLf & "Bitte installieren Sie das Programm erneut!", ex.Source)

        End Try

    End Sub

    ''' <summary>
    ''' Makes sure the network data folder has its System and Templates content. AppVers is
    ''' decrypted first. Local mode ("0") clears HKCU LanPath and returns True without further
    ''' checks. Network mode decrypts HKCU LanPath, creates missing folders and copies the license
    ''' database and template set from CommonApplicationData when they are missing or the template
    ''' cannot be queried. Any exception, such as a missing AppVers value whose `ToString` fails,
    ''' returns False.
    ''' </summary>
    Public Function CheckConnTempl() As Boolean

        Dim RegAppVers As Object
        Dim Reg As CReg
        Dim iAppVers As Integer
        Dim Crypt As crypto
        Dim InstallDir As Object
        Dim crypt2 As String
        Dim _LocalPath As Object
        Dim ConnStrTempl As String
        Dim ConnTempl As OleDbConnection
        Dim strPhysConn As String

        Dim _ret As Boolean = False
        Dim _mustSys As Boolean = False
        Dim _mustTmpl As Boolean = False
        Dim findTmpl As Boolean = False

        Try

            ' Connection zur Lizenz prüfen
            Reg = New CReg
            ' Encrypted value that is decrypted into `UserLog.General` below and used as the
            ' template database password.
            crypt2 = "EkmN4hpu2Ns="

            Crypt = New crypto

            Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", RegAppVers)
            ' The decrypted text is converted to Integer implicitly, so text that is not a number
            ' throws and the function returns False.
            iAppVers = Crypt.Decrypt(RegAppVers.ToString)
            Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "InstallDir", InstallDir)
            ' Set before the mode branch, so both local and network mode get the install folder.
            Daten.InstallDir = InstallDir.ToString

            If iAppVers = 0 Then
                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", _LocalPath)
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", "")
                Return True
            Else
                Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", _LocalPath)
                strPhysConn = Crypt.Decrypt(_LocalPath.ToString)
            End If

            ' The password and physical path are set only in network mode, because local mode has
            ' already returned.
            UserLog.General = Crypt.Decrypt(crypt2)
            Daten.PhysDBPath = strPhysConn
            If Not Directory.Exists(String.Concat(strPhysConn, "\System")) Then
                IO.Directory.CreateDirectory(String.Concat(strPhysConn, "\System"))
                _mustSys = True
            End If
            If Not Directory.Exists(String.Concat(strPhysConn, "\Templates")) Then
                IO.Directory.CreateDirectory(String.Concat(strPhysConn, "\Templates"))
                _mustSys = True
            End If


            ' Existing folders still need Lizenz.rkdb; if it is missing, everything is copied.
            If Not _mustSys Then
                If Not File.Exists(String.Concat(strPhysConn, "\System\Lizenz.rkdb")) Then
                    _mustSys = True
                End If
            End If

            ' When the license database is present, the template must exist and answer the
            ' `Setup.DBNewFieldCheck` query with the password. A failure to open or query it marks
            ' only the template set for copying.
            If Not _mustSys Then
                If Not File.Exists(String.Concat(strPhysConn, "\Templates\Reisekosten_tmp.rkdb")) Then
                    _mustTmpl = True
                Else
                    ConnStrTempl = [String].Concat("Provider=", DBProvider, ";Data Source=")
                    ConnStrTempl = [String].Concat(ConnStrTempl, strPhysConn.ToString, "\Templates")

                    crypt2 = "Reisekosten_tmp.rkdb"

                    ConnStrTempl = [String].Concat(ConnStrTempl, "\", crypt2)
                    ConnStrTempl = [String].Concat(ConnStrTempl, ";Jet OLEDB:Database Password=", UserLog.General)
                    Try
                        ConnTempl = New OleDbConnection(ConnStrTempl)
                        Dim bAdp As New OleDbDataAdapter(Setup.DBNewFieldCheck, ConnTempl)
                        Dim tAdp As New DataSet
                        tAdp.Clear()
                        ConnTempl.Open()
                        bAdp.Fill(tAdp)
                        ConnTempl.Close()
                        ConnTempl = Nothing
                        tAdp.Dispose()
                    Catch ex As Exception
                        ConnTempl.Close()
                        ConnTempl = Nothing
                        _mustTmpl = True
                    End Try

                End If
            End If

            ' Copies with overwrite. Copying the license database always forces the template copy
            ' too, so the two sets stay together.
            If _mustSys Then

                File.Copy(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System\Lizenz.rkdb"), String.Concat(strPhysConn, "\System\Lizenz.rkdb"), True)
                _mustTmpl = True

            End If

            ' Five files are copied in order from CommonApplicationData. A missing source throws,
            ' the remaining files are skipped and the function returns False.
            If _mustTmpl Then
                File.Copy(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\Templates\Reisekosten_tmp.rkdb"), String.Concat(strPhysConn, "\Templates\Reisekosten_tmp.rkdb"), True)
                File.Copy(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\Templates\Pauschalen.rkdb"), String.Concat(strPhysConn, "\Templates\Pauschalen.rkdb"), True)
                File.Copy(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System\Reisekosten6.pdf"), String.Concat(strPhysConn, "\System\Reisekosten6.pdf"), True)
                File.Copy(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System\pcvisit.exe"), String.Concat(strPhysConn, "\System\pcvisit.exe"), True)
                File.Copy(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System\WSSetupRK.exe"), String.Concat(strPhysConn, "\System\WSSetupRK.exe"), True)
            End If

            Return True

        Catch ex As Exception
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Runs once per user profile for the main part. If the CurrentVersion value is missing, it
    ''' records the encrypted first-run date that `CheckApplication` uses for the trial days. If the
    ''' program's HKCU key is missing, it creates it, sets LanPath and AppVers from HKLM
    ''' AdminLanPath, writes default print, selection and recent-file values, and then copies
    ''' non-empty values from the previous "_09" key over those defaults.
    ''' </summary>
    Private Sub WriteRegistry()

        Dim _ret As Boolean



        Try
            Dim HelpMeMap As Object
            Dim Reg As CReg
            Dim Crypt As crypto
            Dim _regDB As RegistryKey
            Dim LanPath As String
            Dim LocalPath As Object

            Reg = New CReg
            Crypt = New crypto

            _ret = False

            Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Microsoft\Windows\CurrentVersion", "ShellTRKNET20_10", HelpMeMap)
            ' `ToShortDateString` uses the thread culture that `main` set before calling this, and
            ' `CheckApplication` parses the value back with `CDate` under the same culture.
            If HelpMeMap Is Nothing Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Microsoft\Windows\CurrentVersion", "ShellTRKNET20_10", Crypt.Encrypt(Now.ToShortDateString))


            _regDB = Registry.CurrentUser.OpenSubKey("Software\Jalsavel\Reisekosten_NET20_10")

            ' `_ret` records that HKLM AdminLanPath exists, which decides both the initial mode
            ' and whose LanPath wins during migration.
            If Reg.ExistsValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
                _ret = True
                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", LanPath)
            End If

            ' Everything below runs only when the user key does not exist yet, so later starts
            ' never reset these values.
            If _regDB Is Nothing Then
                Reg.CreateSubKey(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10")
                If _ret Then
                    ' An empty AdminLanPath means local mode ("0"). Otherwise the value is copied
                    ' unchanged into LanPath with network mode ("1").
                    If LanPath.ToString = "" Then
                        Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", "")
                        Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", Crypt.Encrypt("0"))
                    Else
                        Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", LanPath)
                        Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", Crypt.Encrypt("1"))
                    End If
                Else
                    Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", "")
                    Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", Crypt.Encrypt("0"))
                End If
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckAbrechnung", "0")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckEinzeldarstellung", "0")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckLohnsteuerbericht", "0")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckTätigkeitsbericht", "0")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AuswahlMitarbeiter", "")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AuswahlMonat", "")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "MitXMinimieren", "False")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Skin", "")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent2", "")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent3", "")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent4", "")
                Dim Values As Object = Nothing
                ' Migration from the earlier key: each value is copied only when it exists and is
                ' not empty. For LanPath, an existing AdminLanPath takes precedence over the old
                ' path. AppVers is also copied, so it can replace the mode chosen above.
                Dim _regDB09 As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Jalsavel\Reisekosten_NET20_09")

                If Not _regDB09 Is Nothing Then

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "LanPath", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then
                            If _ret Then
                                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", LanPath.ToString)
                            Else
                                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", Values.ToString)
                            End If
                        End If
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "DruckAbrechnung", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckAbrechnung", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "DruckEinzeldarstellung", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckEinzeldarstellung", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "DruckLohnsteuerbericht", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckLohnsteuerbericht", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "DruckTätigkeitsbericht", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckTätigkeitsbericht", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "AuswahlMitarbeiter", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AuswahlMitarbeiter", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "AuswahlMonat", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AuswahlMonat", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "MitXMinimieren", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "MitXMinimieren", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "Skin", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Skin", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "AppVers", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "Recent1", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "Recent2", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent2", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "Recent3", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent3", Values.ToString)
                    End If
                    Values = Nothing

                    Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_09", "Recent4", Values)
                    If Not Values Is Nothing Then
                        If Not (Values.ToString = "") Then Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent4", Values.ToString)
                    End If
                    Values = Nothing
                End If
            End If
        Catch ex As Exception
            ' Any registry error is reported through `Alert` and startup continues.
            Alert(ex.ToString, "Modul: ")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the license to the module flags. The homepage value comes from HKLM, with a default
    ''' when it is empty. `GetLizenzKey`'s "key|name" is split, and a non-empty key is validated by
    ''' `CheckLizKey` and then decoded into program variant, employee count, modules and network
    ''' mode. An invalid key shows the activation dialog and ends the process. An empty key enables
    ''' a demo with all modules, and remaining trial days are counted from the first-run date stored
    ''' by `WriteRegistry`.
    ''' </summary>
    Private Sub CheckApplication()
        Dim Reg As New CReg
        Dim _uRegName As String = ""
        Dim crypt As New crypto
        Dim _restTage As Integer


        Try
            Application.DoEvents()

            Dim HKeyName As Object
            Dim HKeyName2 As Object
            Dim _HelpMeMap As Object

            Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "URLHomepage", gl_url_homepage)
            Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Microsoft\Windows\CurrentVersion", "ShellTRKNET20_10", _HelpMeMap)

            If gl_url_homepage = "" Then
                'Hartkodierung für die Tests
                gl_url_homepage = "www.vendor-app.example"
            End If


            '2016 - Änderungen für Folgelizenz
            Dim tmp As String
            Dim strLizArray As String()
            Dim _erstanmeldung As Boolean = False

            ' `GetLizenzKey` returns at least "|", so splitting on the bar always yields the two
            ' elements read next.
            LicKey = GetLizenzKey()

            strLizArray = LicKey.Split("|")
            LicKey = strLizArray(0)
            tmp = strLizArray(1)

            If LicKey <> "" Then

                ' `CheckLizKey` shows its own error messages, so this branch only decides between
                ' unlocking and the activation dialog.
                If CheckLizKey(LicKey, tmp) = True Then

                    Dim strLizenzArray As String()

                    Dim tmpLizKey = LicKey
                    ' Dash-separated parts used here: part 2 holds the variant letter and four
                    ' module characters, part 3 the employee count and part 4 the limit that
                    ' switches network mode.
                    strLizenzArray = tmpLizKey.Split("-")

                    Dim bKontierung As Boolean = False
                    Dim iAnzahlMitarbeiterTax As Integer = 0

                    Dim Themenkreise() As Integer
                    Dim sThemenkreise As String
                    Dim a As Integer
                    Dim iAnzahlMitarbeiter As Integer

                    Dim version As String
                    Dim kopien As String
                    Dim bewegungslimit As String
                    Dim strAblaufdatum As String

                    version = strLizenzArray(0).Substring(2, 2)
                    sThemenkreise = strLizenzArray(2)
                    kopien = strLizenzArray(3)
                    bewegungslimit = strLizenzArray(4)
                    strAblaufdatum = strLizenzArray(5)

                    Dim st As Integer


                    ' The first letter of part 2 picks the variant: "s" is 0 with a fixed single
                    ' employee, "p" is 1 and "c" is 3. `CheckLizKey` has already rejected other
                    ' letters.
                    If sThemenkreise.Substring(0, 1).ToLower = "s" Then
                        gl_programmVariante = 0 'Small
                        iAnzahlMitarbeiterTax = 1
                        gl_anzahlMitarbeiter = 1
                    ElseIf sThemenkreise.Substring(0, 1).ToLower = "p" Then
                        gl_programmVariante = 1 'Profi
                    ElseIf sThemenkreise.Substring(0, 1).ToLower = "c" Then
                        gl_programmVariante = 3 'Canadian
                    End If

                    'Themenkreise kodiert
                    a = 0
                    ' Characters 1 to 4 of part 2 switch modules on when their code point is even.
                    ' For example, "p2A3B" gives '2' (50) for the user module, 'A' (65) and '3'
                    ' (51) for nothing, and 'B' (66) for accounting, which also switches the user
                    ' module on. Flags are only ever set to True here.
                    ReDim Themenkreise(10)
                    For st = 1 To 4
                        Themenkreise(st - 1) = Asc(sThemenkreise.Substring(st, 1))
                    Next
                    If Themenkreise(0) Mod 2 = 0 Then MODUL_BENUTZER = True
                    If Themenkreise(1) Mod 2 = 0 Then MODUL_RECHENZENTRUM = True
                    If Themenkreise(2) Mod 2 = 0 Then MODUL_ANTRAG = True : MODUL_BENUTZER = True
                    If Themenkreise(3) Mod 2 = 0 Then bKontierung = True : MODUL_KONTIERUNG = True : MODUL_BENUTZER = True


                    ' Variant "s" keeps its count of 1; the others take the count from part 3.
                    If iAnzahlMitarbeiterTax = 0 Then iAnzahlMitarbeiterTax = CInt(toDec(kopien))

                    ' A "p" license with accounting is raised to variant 3, and both 1 and 3 use
                    ' the count from part 3. For example, "p...B" with part 3 "25" gives variant 3
                    ' with 25 employees.
                    If gl_programmVariante = 1 Then
                        gl_anzahlMitarbeiter = iAnzahlMitarbeiterTax
                        If bKontierung = True Then gl_programmVariante = 3
                    End If
                    If gl_programmVariante = 3 Then gl_anzahlMitarbeiter = iAnzahlMitarbeiterTax

                    ' Any limit above zero in part 4 means the network edition.
                    If CDec(toDec(bewegungslimit)) > 0 Then
                        PROG_VERSION_NETZWERK = True
                    Else
                        PROG_VERSION_NETZWERK = False
                    End If

                Else

                    ' `_restTage` is still 0 in this branch. After the dialog closes, the process
                    ' ends whatever the user did there.
                    Dim freischalt As Freischaltung = New Freischaltung(True)
                    freischalt._resttage = _restTage
                    freischalt.ShowDialog()
                    Application.Exit()
                    End
                End If

            Else

                If LicKey = "" Then
                    'Demolizenz unabhängig von Datum freigeben
                    MODUL_ANTRAG = True
                    MODUL_BENUTZER = True
                    PROG_VERSION_NETZWERK = True
                    MODUL_RECHENZENTRUM = True
                    gl_programmVariante = 2
                    gl_anzahlMitarbeiter = 250

                    Try
                        ' An unreadable or missing first-run value makes the decryption or `CDate`
                        ' throw, which counts as 0 days left.
                        _restTage = ermittleRestTestdauer(CDate(crypt.Decrypt(CStr(_HelpMeMap))))
                    Catch ex As Exception
                        _restTage = 0
                    End Try

                    ' Wenn Restzeit um ist Pop-up öffnen => Programm beenden
                    If _restTage = 0 Then
                        Dim freischalt As Freischaltung = New Freischaltung(False)
                        freischalt._resttage = _restTage
                        freischalt.ShowDialog()
                    End If


                    'Testdatum abgelaufen
                    If _restTage = 0 Or gl_freischaltungAbgebrochen Then

                        Application.Exit()
                        End

                    End If
                End If

            End If
        Catch ex As Exception
            ' Any exception in the license evaluation, such as part 2 being shorter than five
            ' characters, is shown and ends the program.
            XtraMessageBox.Show(ex.ToString, ex.Source)
            Application.Exit()
            End
        End Try

    End Sub

    ''' <summary>
    ''' Clears the stored key in the license database. The folder is found with the shared lookup
    ''' order: a non-empty HKLM AdminLanPath, else HKLM LocalPath when AdminLanPath exists but is
    ''' empty; without AdminLanPath, HKCU LanPath with HKLM LocalPath as fallback when it is missing
    ''' or empty. The first row of Lizenz gets an empty Lizenzkey and today's Datum. There is no
    ''' `Return`, so the result is always False. Exceptions, including an empty table, reach the
    ''' caller.
    ''' </summary>
    Private Function ClearLiz() As Boolean

        Dim _ret As Boolean
        Dim LanPath As Object
        Dim LanPathString As String
        Dim Crypt As crypto
        Dim FinalLanPath As String
        Dim DoSetting As Boolean
        Dim Reg As CReg
        Dim conn As OleDbConnection
        Dim ConnString As String
        Dim conn1 As String
        Dim conn2 As String
        Dim conn3 As String
        Dim conn4 As String
        Dim bAdp As OleDbDataAdapter
        Dim bCBuild As OleDbCommandBuilder
        Dim tAdp As DataSet
        Dim dta As DataTable
        Dim row As DataRow

        Crypt = New crypto
        Dim AdminLanPath As String
        Reg = New CReg

        If Reg.ExistsValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
            Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", AdminLanPath)
            If AdminLanPath.ToString = "" Then
                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", LanPath)
            Else
                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", LanPath)
            End If
        Else
            Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", LanPath)
            If IsNothing(LanPath) Then
                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", LanPath)
            ElseIf LanPath = "" Then
                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", LanPath)
            End If
        End If

        ' No registry path at all means nothing is changed.
        If LanPath Is Nothing Then
            Exit Function
        End If
        LanPathString = Crypt.Decrypt(LanPath.ToString)


        conn1 = "Provider=" & DBProvider & ";Data Source="
        conn2 = LanPathString.ToString
        ' The database password comes from decrypting a fixed stored value, the same one used in
        ' the other connection strings of this module.
        conn4 = ";Jet OLEDB:Database Password=" & Crypt.Decrypt("DB_PASSWORD_CIPHERTEXT")
        conn3 = conn1 & conn2 & "\System\Lizenz.rkdb" & conn4
        ConnString = conn3

        conn = New OleDbConnection(ConnString)

        bAdp = New OleDbDataAdapter("SELECT * FROM Lizenz", conn)
        ' The command builder creates the UPDATE statement that `bAdp.Update` runs, and it needs
        ' the Lizenz table to have a primary key.
        bCBuild = New OleDbCommandBuilder(bAdp)
        tAdp = New DataSet
        dta = New DataTable
        bAdp.Fill(tAdp)
        dta = tAdp.Tables(0)
        row = dta.Rows(0)

        row("Lizenzkey") = ""
        row("Datum") = DateTime.Today
        bAdp.Update(tAdp)

        conn.Close()
        conn = Nothing
        bAdp.Dispose()

    End Function

    ''' <summary>
    ''' Validates a license key against the registration name. A six-part key is treated as the old
    ''' format: the user may clear it, and it is rejected either way. Otherwise the key needs at
    ''' least 49 characters and at least seven dash-separated parts. The checks run in order:
    ''' checksum (part 6), name number (part 5), product "RK" and version "10" in part 0, variant
    ''' letter in part 2, and a non-zero number in part 3. Each failure shows its own message and
    ''' returns False. An expired key only warns and still returns True.
    ''' </summary>
    Public Function CheckLizKey(ByVal cLizenzKey As String, ByVal cRegName As String, Optional ByVal bCheckOnly As Boolean = False) As Boolean
        Dim cName As String
        Dim meldung As String
        Dim tmpLizArray As String()
        Dim cLayer1 As String
        Dim cLayer2 As String
        Dim cLayer3 As String
        Dim cLayer4 As String
        Dim dlizDatum As Date
        Dim dMandanten As Decimal
        Dim icAnzahl As Integer
        Dim icInfo As Integer
        Dim icSecAnzahl As Integer
        Dim i As Integer
        Dim j As Integer
        Dim cVersion As String
        Dim cKopien As String

        Dim icCheckAnzahl As Integer
        Dim crypt As crypto

        Dim solveRo As String
        Dim oTaxs As String

        ' Split before the length check, because the part count identifies the old format.
        tmpLizArray = cLizenzKey.Split("-")

        If tmpLizArray.Length = 6 Then
            'alte Lizenz gefunden.. soll eine neue her
            Dim answer As DialogResult = XtraMessageBox.Show("Der Lizenzkey gilt für eine frühere Version!" & vbCrLf &
                                                             "Möchten Sie den Key löschen?", "Lizenz", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If answer = DialogResult.Yes Then
                ClearLiz()
            End If
            Return False
        End If

        If cLizenzKey.Length >= 49 Then

            icInfo = 0
            CheckBL(cLizenzKey, cRegName)


            ' Part 0 packs a two-letter product code and a two-character version, for example
            ' "RK10".
            solveRo = tmpLizArray(0).Substring(0, 2)
            oTaxs = tmpLizArray(0).Substring(2, 2)
            cLayer1 = tmpLizArray(1)
            cLayer2 = tmpLizArray(2)
            cLayer3 = tmpLizArray(3)
            cLayer4 = tmpLizArray(4)
            dMandanten = toDec(tmpLizArray(5))
            icAnzahl = CInt(toDec(tmpLizArray(6)))

            ' Part 1 is an encoded expiry: after `Decodier` the first two characters are the year
            ' and the rest the month.
            cName = Decodier(cLayer1)

            ' The 1st of the decoded month minus one day, so a month part of "07" gives the last
            ' day of month 06 of that year.
            dlizDatum = DateSerial(cName.Substring(0, 2), cName.Substring(2), 1).AddDays(-1)

            icSecAnzahl = 0
            icCheckAnzahl = 0

            ' Checksum over parts 0 to 5 without the dashes: each character code is multiplied by
            ' 3 and added up.
            For j = 0 To 5
                For i = 0 To tmpLizArray(j).Length - 1
                    icSecAnzahl = icSecAnzahl + (Asc(tmpLizArray(j).Substring(i, 1)) * 3)
                Next
            Next

            ' Part 6 divided by 3 is rounded when stored in the Integer. Part 6 values 899, 900
            ' and 901 all give 300, so each matches a weighted sum of 300 (code points adding up
            ' to 100).
            If icAnzahl > 0 Then
                icCheckAnzahl = icAnzahl / 3
            End If

            If icSecAnzahl = icCheckAnzahl Then
                ' `CheckName` shows its own message, so this branch returns False silently.
                If CheckName(cRegName, dMandanten) Then
                    If solveRo = "RK" Then
                        If oTaxs = "10" Then
                            ' An empty comment branch means the variant letter is accepted; only a
                            ' letter other than s, p or c reaches the error.
                            If cLayer2.Substring(0, 1).ToLower = "s" Or
                               cLayer2.Substring(0, 1).ToLower = "p" Or
                               cLayer2.Substring(0, 1).ToLower = "c" Then
                                'Prüfung auf gültigen Modul- bzw. Programmkey
                            Else
                                XtraMessageBox.Show("Der Lizenzkey ist ungültig!", "Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return False
                            End If

                            ' `icInfo` is always 0 at this point, so part 3 must always parse to a
                            ' non-zero number.
                            If icInfo = 0 Then
                                icInfo = CInt(toDec(cLayer3))
                                If icInfo = 0 Then
                                    XtraMessageBox.Show("Der Lizenzkey ist ungültig!", "Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Return False
                                End If
                            End If

                            ' Stored before the expiry test, so an expired key still publishes its
                            ' end date, which the expiry message refers to.
                            LizenzAblaufDatum = dlizDatum

                            If dlizDatum < Date.Today Then
                                Dim _msg As String

                                _msg = "Ihre Lizenz ist abgelaufen!" & vbCrLf
                                _msg = _msg & "Sie können nur Reisen mit Startdatum bis zum " & dlizDatum.ToShortDateString & " erfassen." & vbCrLf & vbCrLf
                                _msg = _msg & "Verlängern Sie Ihre Lizenz unter www.vendor-app.example oder wenden Sie sich an den Support!"

                                XtraMessageBox.Show(_msg, "Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If

                            Return True

                        Else

                            XtraMessageBox.Show("Der Lizenzkey gilt für eine frühere Version!", "Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End If

                    Else

                        XtraMessageBox.Show("Der Lizenzkey gilt für ein anderes Produkt!", "Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                XtraMessageBox.Show("Der Lizenzkey ist ungültig!", "Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

        Else
            XtraMessageBox.Show("Der Lizenzkey hat die falsche Länge!", "Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Compares a registration name with the key's name number. The name is encoded with `Codier`
    ''' and the code points of the encoded letters are added up. Integer halving or doubling then
    ''' brings the sum into 1000000..9999999. A 10-character name encodes to 20 letters between 'A'
    ''' and 'P', so its sum lies between 1300 and 1600. For example, 1450 is doubled ten times to
    ''' 1484800. A mismatch shows a message and returns False.
    ''' </summary>
    Private Function CheckName(ByVal cRegName As String, ByVal dLizKeyName As Decimal) As Boolean

        Dim cName As String = ""
        Dim mex As String = ""
        Dim cNumber As String = ""
        Dim zufall As Random = New Random
        Dim icSecCode As Decimal

        cName = Codier(cRegName)

        'Name des Inhabers aus Key ermitteln
        icSecCode = 0
        For j As Integer = 0 To cName.Length - 1
            icSecCode = icSecCode + (Asc(cName.Substring(j, 1)))
        Next

        ' Halving uses integer division, so odd values lose their remainder. For example, 20000000
        ' becomes 10000000 and then 5000000.
        If icSecCode > 9999999 Then
            Do Until icSecCode <= 9999999
                icSecCode = icSecCode \ 2
            Loop
        ElseIf icSecCode < 1000000 Then
            Do Until icSecCode >= 1000000
                icSecCode = icSecCode * 2
            Loop
        End If

        cName = icSecCode.ToString

        ' `toDec` turns the seven-digit text back into a number, so formatting differences in part
        ' 5 such as leading zeros do not matter.
        If toDec(cName) = dLizKeyName Then
            Return True
        Else
            XtraMessageBox.Show("Der Lizenzkey passt nicht zum Registrierungsnamen!", "Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the remaining days. Without `LicExpire` this is a 30-day window starting at `_wert`.
    ''' With `LicExpire` set, that date replaces `_wert`, the window becomes 0 and the result is the
    ''' number of days until it. For example, a first run 10 days ago gives 30 - 10 = 20, and an
    ''' expiry 5 days ahead gives 0 - (-5) = 5.
    ''' </summary>
    Public Function ermittleRestTestdauer(ByVal _wert As Date) As Integer
        Dim _resttage As Integer
        Try
            Dim _testdauer As Integer = 30
            If LicExpire <> "" Then
                _wert = CDate(LicExpire)
                _testdauer = 0
            End If
            If IsDBNull(_wert) Then Return 0
            ' `DateDiff` counts from `_wert` to today, so past dates give positive values and
            ' future dates negative ones.
            _resttage = _testdauer - DateDiff(DateInterval.Day, _wert, Today)
            If LicExpire <> "" Then
                ' With an expiry date, only negative results are clipped to 0.
                If _resttage < 0 Then _resttage = 0
            Else
                ' In the trial, a first-run date in the future (result above 30) also counts as 0
                ' days, just like an elapsed trial.
                If _resttage < 0 Or _resttage > _testdauer Then _resttage = 0
            End If
        Catch ex As Exception
            ' A `LicExpire` that `CDate` cannot parse shows the exception, and the function
            ' returns 0 from the initial value.
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
        Return _resttage
    End Function

    ''' <summary>
    ''' Two jobs. When HKCU AppVers is missing, it sets the mode from HKLM AdminLanPath the way
    ''' `WriteRegistry` does and rewrites the default user values. It then fills the static `Setup`
    ''' fields: program name, asset paths in the startup folder, links, mail settings and support
    ''' text. AppVers is decrypted and converted to Integer; text that is not a number throws to
    ''' `main`'s handler.
    ''' </summary>
    Private Sub CheckSetup()
        Dim InstallDir As String
        Dim Reg As New CReg
        Dim LocalPath As Object
        Dim AppVers As Object
        Dim morigen As Boolean
        Dim Crypt As New crypto
        Dim bSetup As Boolean = False
        Dim DS As New DataSet
        Dim iAppVers As Integer
        Dim AdminLanPath As String

        InstallDir = String.Empty
        Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", LocalPath)
        Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", AppVers)

        If IsNothing(AppVers) Then

            morigen = False

            If Reg.ExistsValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then
                morigen = True
                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", AdminLanPath)
            End If

            If morigen Then
                If AdminLanPath.ToString = "" Then
                    Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", "")
                    Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", Crypt.Encrypt("0"))
                    ' The local `AppVers` is updated as well, because the decryption below uses
                    ' this variable and not a new registry read.
                    AppVers = Crypt.Encrypt("0")
                Else
                    Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", AdminLanPath)
                    Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", Crypt.Encrypt("1"))
                    AppVers = Crypt.Encrypt("1")
                End If
            Else
                'Falls kein Netzwerk läuft sofort anlegen von LocalPath an!
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", "")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", Crypt.Encrypt("0"))
                AppVers = Crypt.Encrypt("0")
            End If

            ' Runs after the branch, so LanPath always ends up empty here, even when the branch
            ' above stored the AdminLanPath. Only the AppVers choice survives.
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", "")

            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckAbrechnung", "0")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckEinzeldarstellung", "0")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckLohnsteuerbericht", "0")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "DruckTätigkeitsbericht", "0")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AuswahlMitarbeiter", "")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AuswahlMonat", "")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "MitXMinimieren", "False")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Skin", "")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent2", "")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent3", "")
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent4", "")

        End If

        iAppVers = CInt(Crypt.Decrypt(AppVers.ToString))

        ' Program name shown in titles and in the support mail subject, followed by the global
        ' `gl_Jahr`.
        Setup.ProgName = "solvero Reisekosten " & gl_Jahr
        ' Logo, icon and imprint paths are built from the executable's folder; only the paths are
        ' set here.
        Dim FilesPath As String = Application.StartupPath
        Setup.SplashLogo = FilesPath & "\splash.gif"
        Setup.PrintLogo = FilesPath & "\LogoFußReport.bmp"
        Setup.ProgIcon = FilesPath & "\ProgrammIcon.ico"

        Setup.Homepage = "https://www.vendor-app.example"
        Setup.Support = "support@vendor-app.example"
        Setup.RegKey = ""
        Setup.LinkBestell = "https://www.vendor-app.example"
        Setup.HomepageTrackingID = "/?id=4e898f17-e7aa-44a1-be65-300981b87e5d"

        ' Help file name only. `CheckConnTempl` copies a file with this name into the network
        ' System folder.
        Setup.Hilfe = "Reisekosten6.pdf"

        Setup.Werbung1Img = My.Resources.werbung1
        Setup.Werbung1Link = "https://www.vendor.example/?id=d90bf272-4cfb-4a7a-8d18-9bccef416537"
        Setup.Werbung2Img = My.Resources.werbung3
        Setup.Werbung2Link = "https://www.vendor-app.example/?id=6bcf767b-c225-4c31-921d-91585cd31b44"
        ' Using `Form1` as a type name goes through the Visual Basic default instance of the form,
        ' which is a different object from `MainForm`.
        Setup.Skin = Form1.DefaultLookAndFeel1.LookAndFeel.SkinName

        Setup.SMTPAbsendermail = "shop@vendor-shop.example"
        Setup.SMTPHost = "smtp.1und1.de"
        Setup.SMTPUsername = "SMTP_USERNAME"
        Setup.SMTPPasword = "SMTP_PASSWORD"
        Setup.SMTPPort = 25

        Setup.SupportSubject = "Support-Anfrage " & Setup.ProgName
        ' The support text includes the running program version and `OS_Version()`.
        Setup.SupportBody = "Hallo solvero-Team," & vbCrLf & vbCrLf & "ich verwende das Programm " & Setup.ProgName & " in der Version " & Application.ProductVersion.ToString & " mit dem Betriebsystem " & OS_Version.ToString & " und habe folgende Frage:" & vbCrLf & vbCrLf

        Setup.FachInfo = "www.vendor-app.example"
        Setup.Impressum = FilesPath & "\RK_Impressum.rtf"
        Setup.DeskCalc = "http://www.vendor-calc.example/deskcalc/index.html"
        Setup.DeskCalcInstaller = False
        Setup.UpdatePath = "https://www.vendor-app.example/downloads/"

    End Sub

    ''' <summary>
    ''' Loads the Optionen row from the license database into the `Setup` flags. If the table has no
    ''' ExportVMA column, it is dropped and rebuilt with three bit columns. The old two flags are
    ''' reinserted with ExportVMA 0, and `bExportVMA` is set to False. Only row 0 is read, and any
    ''' error is shown in a message box.
    ''' </summary>
    Friend Sub CheckOptionen()
        'Zuweisen der Reg-Struktur Einstellungen
        Dim OptConn As OleDbConnection = New OleDbConnection
        ' `SetOptConn` returns an already open connection, which the `ExecuteNonQuery` calls below
        ' need. It can also end the process when the license file is missing.
        OptConn = SetOptConn()
        Dim OptAdapter As OleDbDataAdapter
        ' `SetOptAdapter` creates the Optionen table with one all-zero row if it cannot be read,
        ' so the fill below normally finds row 0.
        OptAdapter = SetOptAdapter(OptConn)

        Try
            Dim OptDS As New DataSet
            OptDS.Clear()
            OptAdapter.Fill(OptDS)

            Setup.bKontAuszahlung = OptDS.Tables(0).Rows(0).Item("KontAuszahlung")
            Setup.bExportproAlpha = OptDS.Tables(0).Rows(0).Item("ExportproAlpha")
            If OptDS.Tables(0).Columns.Contains("ExportVMA") = True Then
                Setup.bExportVMA = OptDS.Tables(0).Rows(0).Item("ExportVMA")
            Else
                Dim cmd As New OleDbCommand
                cmd.Connection = OptConn
                ' The rebuild reads the old values from `OptDS`, which was filled before the drop,
                ' so no data is lost.
                cmd.CommandText = "DROP TABLE Optionen"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "CREATE TABLE Optionen " & "(OptID COUNTER, KontAuszahlung bit, ExportproAlpha bit, ExportVMA bit)"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "INSERT INTO Optionen (KontAuszahlung, ExportproAlpha, ExportVMA) VALUES (" & OptDS.Tables(0).Rows(0).Item("KontAuszahlung") & "," & OptDS.Tables(0).Rows(0).Item("ExportproAlpha") & ",0)"
                cmd.ExecuteNonQuery()

                Setup.bExportVMA = False
            End If

            OptDS.Dispose()

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the license database. A missing Recent1 value is first written as an empty string. The
    ''' folder comes from the shared lookup order (HKLM AdminLanPath, HKLM LocalPath, HKCU LanPath),
    ''' falling back to the CommonApplicationData program folder when no value is found. If
    ''' System\Lizenz.rkdb is missing there, a message is shown and the process ends. Otherwise the
    ''' opened connection is returned, or Nothing if opening fails.
    ''' </summary>
    Private Function SetOptConn() As OleDbConnection
        Dim Reg As New CReg
        Dim Value As Object
        Dim Crypt As New crypto
        Dim MDBPath As String
        Dim ConnStr As String
        Dim conn As OleDbConnection
        Dim _isnetwork As Boolean = False
        Dim LanPath As String = ""
        Dim pwconn1 As String
        Dim pwconn2 As String
        Dim pwconn3 As String
        Dim pwconn4 As String

        Try
            Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", Value)
            LanPath = Value.ToString
        Catch ex As Exception
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
            LanPath = ""
        End Try

        Try

            Dim LanPathString As String
            Dim PathValue As Object = Nothing

            If Reg.ExistsValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then

                Dim AdminLanPath As String

                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", AdminLanPath)

                If AdminLanPath.ToString = "" Then
                    Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", PathValue)
                Else
                    Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", PathValue)
                End If

            Else
                Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", PathValue)
                If IsNothing(PathValue) Then
                    Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", PathValue)
                ElseIf PathValue = "" Then
                    Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", PathValue)
                End If
            End If

            ' An empty or missing registry value means the default shared data folder, which is
            ' used without decryption.
            If PathValue Is Nothing OrElse PathValue = "" Then
                LanPathString = Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData) & "\JalsaVel\Reisekosten"
            Else
                LanPathString = Crypt.Decrypt(PathValue.ToString)
            End If

            pwconn1 = "Provider=" & DBProvider & ";Data Source="
            pwconn2 = LanPathString.ToString
            pwconn3 = ";Jet OLEDB:Database Password=" & Crypt.Decrypt("DB_PASSWORD_CIPHERTEXT")
            ConnStr = pwconn1 & pwconn2 & "\System\Lizenz.rkdb" & pwconn3


            If Not File.Exists(pwconn2 & "\System\Lizenz.rkdb") Then
                XtraMessageBox.Show("Beim Start des Programms wurde folgender Fehler ausgelöst: Keine Lizenz gefunden!" & vbCrLf & vbCrLf & "Bitte installieren Sie das Programm erneut!", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End If

            conn = New OleDbConnection(ConnStr)
            conn.Open()

            Return conn

        Catch ex As Exception

            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns an adapter for "SELECT * FROM Optionen" on the given open connection. A test fill
    ''' that fails is taken to mean the table is missing, so it is created with KontAuszahlung,
    ''' ExportproAlpha and ExportVMA and one row of zeros, and a fresh adapter is built. Errors
    ''' while creating the table are not caught and reach the caller.
    ''' </summary>
    Private Function SetOptAdapter(ByVal Connection As OleDbConnection) As OleDbDataAdapter

        Dim OptAdapter As OleDbDataAdapter
        Dim OptDS As DataSet

        Try

            OptAdapter = New OleDbDataAdapter("SELECT * FROM Optionen", Connection)

            OptDS = New DataSet
            OptDS.Clear()

            OptAdapter.Fill(OptDS)

        Catch ex As Exception

            Dim cmd As New OleDbCommand

            cmd.Connection = Connection

            cmd.CommandText = "CREATE TABLE Optionen " & "(OptID COUNTER, KontAuszahlung bit, ExportproAlpha bit, ExportVMA bit)"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "INSERT INTO Optionen (KontAuszahlung, ExportproAlpha, ExportVMA) VALUES (0,0,0)"
            cmd.ExecuteNonQuery()

            ' The first adapter is dropped and a new one is built after the table exists.
            OptAdapter = Nothing

            OptAdapter = New OleDbDataAdapter("SELECT * FROM Optionen", Connection)

            OptDS = New DataSet
            OptDS.Clear()

            OptAdapter.Fill(OptDS)

        End Try

        Return OptAdapter

    End Function

    ''' <summary>
    ''' Returns the license as "Lizenzkey|RegName" from the first row of Lizenz, or "|" when the
    ''' table is empty or anything fails. The folder comes from the shared lookup order. If
    ''' Lizenz.rkdb is not there, the CommonApplicationData copy is tried; if that is missing too,
    ''' the user may pick a folder holding Lizenz.rkdb, whose files are copied there. Declining,
    ''' cancelling or picking a folder without the file ends the process. After a missing license,
    ''' Recent1 and LanPath are cleared and HKLM LocalPath is pointed at the default folder.
    ''' </summary>
    Public Function GetLizenzKey() As String
        Dim _ret As Boolean
        Dim Value As Object
        Dim Reg As New CReg
        Dim ConnString As String
        Dim LicConn As OleDbConnection
        Dim LicDA As OleDbDataAdapter
        Dim LicDS As DataSet
        Dim LanPath As String
        Dim LanPathString As String
        Dim InstallDir As Object
        Dim Crypt As New crypto
        Dim TypeVers As Integer
        Dim AdminLanPath As String
        Dim conn As OleDbConnection
        Dim conn1 As String
        Dim conn2 As String
        Dim conn3 As String
        Dim conn4 As String

        Dim CopyLizenz As Boolean = False

        _ret = False


        LicDS = New DataSet

        LanPath = ""

        Try
            ' A missing Recent1 value makes `ToString` throw, and the handler creates the value as
            ' an empty string.
            Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", Value)
            LanPath = Value.ToString
        Catch ex As Exception
            Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
            LanPath = ""
        End Try


        Dim LanPathString1 As String
        Dim lizkey As String

        Dim lickey1 As String
        Dim licname1 As String


        Try
            Dim LanPath1 As String

            If Reg.ExistsValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath") Then

                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", AdminLanPath)
                If AdminLanPath.ToString = "" Then
                    Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", LanPath1)
                Else
                    Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "AdminLanPath", LanPath1)
                End If
            Else
                Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", LanPath1)
                If IsNothing(LanPath1) Then
                    Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", LanPath1)
                ElseIf LanPath1 = "" Then
                    Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", LanPath1)
                End If
            End If

            ' The same fallback as in `SetOptConn`: no stored path means the CommonApplicationData
            ' program folder, without decryption.
            If LanPath1 Is Nothing OrElse LanPath1 = "" Then
                LanPathString = String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten")
            Else
                LanPathString = Crypt.Decrypt(LanPath1.ToString)
            End If


            conn1 = [String].Concat("Provider=", DBProvider, ";Data Source=")
            conn2 = LanPathString.ToString
            conn4 = [String].Concat(";Jet OLEDB:Database Password=", Crypt.Decrypt("DB_PASSWORD_CIPHERTEXT"))
            conn3 = [String].Concat(conn1, conn2, "\System\Lizenz.rkdb", conn4)

            If Not File.Exists(String.Concat(conn2, "\System\Lizenz.rkdb")) Then
                'Lizenz nicht gefunden, NEU versuchen aus Roaming

                If Not File.Exists(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System\Lizenz.rkdb")) Then
                    If XtraMessageBox.Show("Beim Start des Programms wurde folgender Fehler ausgelöst: Keine Lizenz gefunden!" & vbCrLf & vbCrLf & "Möchten Sie den System-Ordner manuell auswählen?" & vbCrLf & "´Nein´ beendet das Programm.", "Reisekosten", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                        End
                    Else
                        Dim dlgFile As New FolderBrowserDialog()

                        ' The dialog starts at the folder where the license was expected.
                        dlgFile.SelectedPath = conn2
                        dlgFile.ShowNewFolderButton = False

                        If dlgFile.ShowDialog() = DialogResult.OK Then

                            If File.Exists(String.Concat(dlgFile.SelectedPath, "\Lizenz.rkdb")) Then
                                Try
                                    If Not Directory.Exists(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System")) Then
                                        Directory.CreateDirectory(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System"))
                                    End If
                                    File.Copy(String.Concat(dlgFile.SelectedPath, "\Lizenz.rkdb"), String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System\Lizenz.rkdb"))
                                    If File.Exists(String.Concat(dlgFile.SelectedPath, "\Reisekosten6.pdf")) Then
                                        File.Copy(String.Concat(dlgFile.SelectedPath, "\Reisekosten6.pdf"), String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System\Reisekosten6.pdf"), True)
                                    End If
                                    If File.Exists(String.Concat(dlgFile.SelectedPath, "\pcvisit.exe")) Then
                                        File.Copy(String.Concat(dlgFile.SelectedPath, "\pcvisit.exe"), String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System\pcvisit.exe"), True)
                                    End If

                                    If File.Exists(String.Concat(dlgFile.SelectedPath, "\WSSetupRK.exe")) Then
                                        File.Copy(String.Concat(dlgFile.SelectedPath, "\WSSetupRK.exe"), String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten\System\WSSetupRK.exe"), True)
                                    End If

                                Catch ex As Exception
                                    ' Copy failures are reported as a permissions problem and
                                    ' startup continues.
                                    XtraMessageBox.Show("Fehler beim Kopieren." & vbCrLf & "Stellen Sie sicher, dass Sie über die notwendigen Berechtigungen verfügen." & vbCrLf & "Führen Sie das Programm als Administrator aus!", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            Else
                                XtraMessageBox.Show("Keine Lizenz gefunden!", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End
                            End If

                        Else
                            XtraMessageBox.Show("Beim Start des Programms wurde folgender Fehler ausgelöst: Keine Lizenz gefunden!" & vbCrLf & vbCrLf & "Installieren Sie das Programm neu.", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End
                        End If

                    End If
                Else
                    XtraMessageBox.Show("Beim Start des Programms wurde folgender Fehler ausgelöst: Keine Lizenz gefunden!" & vbCrLf & vbCrLf & "Das Programm wird mit den Standardpfaden gestartet" & vbCrLf & "Prüfen Sie den Datenpfad!", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                ' Resets the user's recent and network path and stores the encrypted default
                ' folder as HKLM LocalPath. Writing to HKLM can fail without administrator rights,
                ' which `WriteValue` reports as False here.
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
                Reg.WriteValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", "")
                If Not Reg.WriteValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", Crypt.Encrypt(String.Concat(Environment.GetFolderPath([Environment].SpecialFolder.CommonApplicationData), "\JalsaVel\Reisekosten"))) Then
                    XtraMessageBox.Show("Fehlende Berechtigung." & vbCrLf & "Sollte das Programm nicht starten, führen Sie es als Administrator aus!", "Reisekosten", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

            Dim ConnLic As New OleDbConnection(conn3)

            LicDA = New OleDbDataAdapter("SELECT TOP 1 * FROM Lizenz", ConnLic)
            LicDS = New DataSet
            LicDS.Clear()

            LicDA.Fill(LicDS)
            ConnLic.Close()
            ' An empty Lizenz table counts as no license, and `CheckApplication` then treats it as
            ' the demo.
            If LicDS.Tables(0).Rows.Count = 0 Then
                lickey1 = ""
                licname1 = ""
            Else
                ' Implicit string conversion: a DBNull in either column throws and the function
                ' returns "|".
                lickey1 = LicDS.Tables(0).Rows(0)("Lizenzkey")
                licname1 = LicDS.Tables(0).Rows(0)("RegName")
            End If

            ConnLic.Close()
            ConnLic = Nothing
            LicDS.Dispose()

            lizkey = lickey1 & "|" & licname1

            Return lizkey

        Catch ex As Exception
            Return "|"

        End Try
    End Function

    ''' <summary>
    ''' Limits the license database to two registered machines. It opens Lizenz.rkdb in the folder
    ''' given by AppVers (HKLM LocalPath for "0", HKCU LanPath otherwise). A Benutzer row with this
    ''' machine's name gets today's LetzteAnmeldung, and a new machine is inserted while fewer than
    ''' two rows exist. A third machine is refused and the process ends. Other exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub CheckLizenzBenutzer()

        Dim Reg As New CReg
        Dim Crypt As New crypto
        Dim lanConn As OleDbConnection
        Dim conn As OleDbConnection
        Dim ConnString As String
        Dim ConnLic As OleDbConnection
        Dim LicDA As OleDbDataAdapter
        Dim LicDS As DataSet
        Dim _ret As Boolean = False
        Dim _AnzBenutzer As Integer
        Dim LanPath As Object
        Dim LocalPath As Object
        LicDS = New DataSet
        Dim _AppVers As Object
        Dim oVersDat As String
        Dim iAppVers As Integer
        Dim Versdat As New DateTime
        Dim InstallPath As New crypto
        Dim _Kürzel As String
        Dim _LocalPath As String
        Dim conn1 As String
        Dim conn2 As String
        Dim conn3 As String
        Dim conn4 As String

        Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", LocalPath)
        Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "AppVers", _AppVers)
        iAppVers = Crypt.Decrypt(_AppVers.ToString)
        Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", LocalPath)
        _LocalPath = LocalPath.ToString

        Try

            If iAppVers = 0 Then
                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", _LocalPath)
            Else
                Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", _LocalPath)
            End If

            _LocalPath = Crypt.Decrypt(_LocalPath.ToString)


            conn1 = [String].Concat("Provider=", DBProvider, ";Data Source=")
            conn2 = _LocalPath.ToString
            conn4 = [String].Concat(";Jet OLEDB:Database Password=", Crypt.Decrypt("DB_PASSWORD_CIPHERTEXT"))
            conn3 = [String].Concat(conn1, conn2, "\System\Lizenz.rkdb", conn4)
            ConnString = conn3

            ConnLic = New OleDbConnection(ConnString)

            LicDA = New OleDbDataAdapter("SELECT * FROM Benutzer", ConnLic)
            LicDS = New DataSet
            LicDS.Clear()

            ' The adapter opens and closes the connection itself for `Fill`; the explicit `Open`
            ' after it is for the commands below.
            LicDA.Fill(LicDS)

            ConnLic.Open()
            'SQL von Mandant in Lizenz.rkdb
            If LicDS.Tables(0).Select("Name='" & Environment.MachineName.ToString & "'").Length > 0 Then
                Dim SQLWert As String = "UPDATE Benutzer SET LetzteAnmeldung=? WHERE Name=?"
                Dim DBCmd As New OleDbCommand(SQLWert, ConnLic)
                DBCmd.Parameters.AddWithValue("@LetzteAnmeldung", CStr(Now.Date))
                DBCmd.Parameters.AddWithValue("@Name", Environment.MachineName.ToString)
                DBCmd.ExecuteNonQuery()
                _ret = True
            ElseIf LicDS.Tables(0).Rows.Count >= 2 Then
                _ret = False
            Else
                Dim SQLWert1 As String = "INSERT INTO Benutzer(Name, LetzteAnmeldung) VALUES (?, ?)"
                Dim DBCmd1 As New OleDbCommand(SQLWert1, ConnLic)
                DBCmd1.Parameters.AddWithValue("@Name", Environment.MachineName.ToString)
                DBCmd1.Parameters.AddWithValue("@LetzteAnmeldung", CStr(Now.Date))
                DBCmd1.ExecuteNonQuery()
                _ret = True
            End If
            ConnLic.Close()
            ConnLic = Nothing
            LicDS.Dispose()

            'Programmstart wenn Zeit nicht abgelaufen
            If Not _ret Then
                XtraMessageBox.Show("Die maximale Anzahl der Clients für diese Lizenz ist erreicht!" & vbCrLf & "Das Programm wird beendet!", "Keine Lizenz")
                End
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checks the workstation against the database version from `Setup.GetVersion` (held in
    ''' `VersionPath`). The data folder comes from HKCU LanPath or HKLM LocalPath, decrypted. If
    ''' System\WSUpdateVers.xml exists, its Version value is compared: an outdated workstation setup
    ''' is offered WSSetupRK.exe /Download, a blocked start ends the process, and a program older
    ''' than the database runs the MSI in the System folder and ends. Without the XML, an older
    ''' program only gets a warning.
    ''' </summary>
    Private Sub WorkstationUpdate()
        'Ändern in der 4.5.6 auf MSI-Setup

        Try

            Dim VersionPath As String
            Dim OldVersion As String
            Dim Reg As CReg
            Dim Crypt As crypto
            Dim NewVersionPath As String
            Dim Setup As Setup

            Try
                Setup = New Setup
                ' A failed version lookup leaves an empty string, which `StringVergleich` rejects,
                ' so every comparison with it is False.
                VersionPath = Setup.GetVersion
                Setup = Nothing
            Catch ex As Exception
                VersionPath = ""
            End Try

            Crypt = New crypto
            Reg = New CReg

            Try
                Reg.ReadValue(Reg.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "LanPath", OldVersion)
            Catch ex As Exception
                Exit Sub
            End Try

            ' `Or` evaluates both sides, but a string compared with "" is also True for Nothing in
            ' Visual Basic, so neither case throws here.
            If OldVersion = "" Or OldVersion Is Nothing Then
                Reg.ReadValue(Reg.HKeyLocalMachine, "Software\Jalsavel\Reisekosten_NET20_10", "LocalPath", OldVersion)
            End If

            ' No stored path in either place means no update check.
            If OldVersion Is Nothing Then Exit Sub

            OldVersion = Crypt.Decrypt(OldVersion)

            ' `OldVersion` is reused: after this it holds the MSI path, and `NewVersionPath` holds
            ' the System folder.
            NewVersionPath = OldVersion & "\System"
            OldVersion = OldVersion & "\System\ReisekostenSetup6.msi"

            Dim sMsg As String

            If System.IO.File.Exists(NewVersionPath & "\WSUpdateVers.xml") Then
                Dim DSVers As New DataSet
                Dim LanVers As String

                Try
                    DSVers.ReadXml(NewVersionPath & "\WSUpdateVers.xml")
                    LanVers = DSVers.Tables(0).Rows(0).Item("Version").ToString
                Catch ex As Exception
                    Exit Sub
                End Try

                ' Same program and database version but an older workstation setup: the user may
                ' run the setup now or, after declining, delete the XML, which switches the prompt
                ' off for every station sharing this folder.
                If StringVergleich(Application.ProductVersion.ToString, VersionPath, "=") Then
                    If StringVergleich(LanVers, VersionPath, "<") Then
                        sMsg = "Ihr Workstation-Setup muss aktualisiert werden!" & vbCrLf
                        sMsg = sMsg & "Aktualisierung durchführen?"
                        Dim result As DialogResult = XtraMessageBox.Show(sMsg, "Workstation-Update", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                        'Auf Exe-Update abprüfen
                        If result = DialogResult.No Then

                            sMsg = "Workstation-Update für alle Stationen deaktivieren?" & vbCrLf
                            sMsg = sMsg & "Andere Clients in Ihrem Netzwerk müssen dann manuell aktualsiert werden!"
                            result = XtraMessageBox.Show(sMsg, "Workstation-Update", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                            If result = DialogResult.Yes Then
                                System.IO.File.Delete(NewVersionPath & "\WSUpdateVers.xml")
                            End If
                        Else
                            Dim Process1 As New Process
                            Dim Pstartinfo As ProcessStartInfo
                            Dim Args As String = "/Download"
                            ' Starts the setup from the shared System folder and waits for it, so
                            ' the program continues only after it finishes.
                            Pstartinfo = New ProcessStartInfo(NewVersionPath & "\WSSetupRK.exe")
                            Pstartinfo.Arguments = Args
                            Process1.StartInfo = Pstartinfo
                            Process1.Start()
                            Process1.WaitForExit()

                        End If
                    End If

                Else
                    ' Program and database versions differ and the XML version is not newer than
                    ' this program: the start is refused and the process ends.
                    If StringVergleich(LanVers, Application.ProductVersion.ToString, "<=") Then
                        sMsg = "Ihr Workstation-Setup muss aktualsiert werden!" & vbCrLf
                        sMsg = sMsg & "Das Programm kann nicht gestartet werden!" & vbCrLf & vbCrLf
                        sMsg = sMsg & "Wenden Sie sich an Ihren Administrator!"
                        XtraMessageBox.Show(sMsg, "Workstation-Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End
                    End If
                End If

                'erweiterte Überprüfung nur bei synchronen Datenbankversionen

                If StringVergleich(Application.ProductVersion.ToString, VersionPath, "<") Then
                    sMsg = "Eine neuere Version von solvero Reisekosten wurde gefunden!" & vbCrLf
                    sMsg = sMsg & "Ihr Programm wird aktualisiert, starten Sie nach Abschluss der Installation solvero Reisekosten neu."

                    XtraMessageBox.Show(sMsg, "Workstation-Update", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Dim Process1 As New Process
                    Dim Pstartinfo As ProcessStartInfo
                    Pstartinfo = New ProcessStartInfo(OldVersion)
                    Process1.StartInfo = Pstartinfo
                    Process1.Start()
                    Process1.WaitForExit()
                    End
                End If
            End If

            ' Reached when there is no XML file, or after the XML checks did not end the process;
            ' it only warns.
            If StringVergleich(Application.ProductVersion.ToString, VersionPath, "<") = True Then
                sMsg = "Die Datenbank von solvero Reisekosten ist neuer als Ihr Programm!" & vbCrLf
                sMsg = sMsg & "Führen Sie unbedingt ein Update durch!"""
                XtraMessageBox.Show(sMsg, "Update", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Compares two dotted versions with the operator "&lt;", "=", "&gt;" or "&lt;=". Both strings
    ''' must have exactly three parts, otherwise the result is False. Each part is padded with
    ''' leading zeros to five characters, so string order matches number order. For example,
    ''' "1.10.0" and "1.9.5" become "00001.00010.00000" and "00001.00009.00005", so "&lt;" is False,
    ''' whereas unpadded text would put "1.10" first. Any other operator text falls out of the
    ''' Select and returns False.
    ''' </summary>
    Private Function StringVergleich(ByVal cString1 As String, ByVal cString2 As String, ByVal cVergleich As String) As Boolean
        Dim timp1 As String()
        Dim timp2 As String()
        Dim cVers1 As String
        Dim cVers2 As String

        timp1 = cString1.Split(".")
        timp2 = cString2.Split(".")

        If timp1.Length <> 3 Or timp2.Length <> 3 Then
            Return False
        End If

        For i As Integer = 0 To 2
            timp1(i) = timp1(i).PadLeft(5, "0")
        Next

        For i As Integer = 0 To 2
            timp2(i) = timp2(i).PadLeft(5, "0")
        Next

        cVers1 = timp1(0) & "." & timp1(1) & "." & timp1(2)
        cVers2 = timp2(0) & "." & timp2(1) & "." & timp2(2)

        Select Case cVergleich
            Case "<"
                If cVers1 < cVers2 Then
                    Return True
                Else
                    Return False
                End If

            Case "="
                If cVers1 = cVers2 Then
                    Return True
                Else
                    Return False
                End If

            Case ">"
                If cVers1 > cVers2 Then
                    Return True
                Else
                    Return False
                End If

            Case "<="
                If cVers1 <= cVers2 Then
                    Return True
                Else
                    Return False
                End If

        End Select

    End Function

    ''' <summary>
    ''' Copies the files of `Origen` into `Destino` with overwrite, creating `Destino` when the
    ''' first file is copied. Errors on single files are ignored, and `DoEvents` keeps the UI
    ''' responsive between files. Each subfolder is created under `Destino` and passed to
    ''' `Hilfsfunktionen.CopyDirectory`, not back to this method.
    ''' </summary>
    Public Sub _CopyDirectory(ByVal Origen As String, ByVal Destino As String)

        Dim i As System.IO.FileInfo
        Dim t As System.IO.DirectoryInfo

        Dim dirOrigen As New System.IO.DirectoryInfo(Origen)

        For Each i In dirOrigen.GetFiles

            If Not (IO.Directory.Exists(Destino)) Then
                IO.Directory.CreateDirectory(Destino)
            End If

            Try
                i.CopyTo(IO.Path.Combine(Destino, i.Name), True)
            Catch ex As Exception

            End Try

            Application.DoEvents()

        Next

        For Each t In dirOrigen.GetDirectories

            Dim r As String = IO.Path.Combine(Destino, t.Name)

            Try
                IO.Directory.CreateDirectory(r)
            Catch ex As Exception

            End Try

            Hilfsfunktionen.CopyDirectory(t.FullName, r)

        Next

    End Sub

    ''' <summary>
    ''' Gives a readable Windows name for the support mail. Platform and major/minor version select
    ''' the names listed. Any NT major version without its own case, as well as unlisted minor
    ''' versions, falls back to "Windows", and so does any exception.
    ''' </summary>
    Public Function OS_Version() As String
        Dim os As String = "Windows"

        Dim c As System.OperatingSystem = System.Environment.OSVersion

        Try
            With c
                Select Case .Platform
                    Case PlatformID.Win32Windows
                        'Windows 9x/ME

                        Select Case .Version.Minor
                            Case 0
                                os = "Windows 95"
                            Case 10
                                If .Version.Revision.ToString() = "2222A" Then
                                    os = "Windows 98 Second Edition"
                                Else
                                    os = "Windows 98"
                                End If
                            Case 90
                                os = "Windows Me"
                        End Select
                    Case PlatformID.Win32NT
                        'Windows NT/2000/XP/.NET Server

                        Select Case .Version.Major
                            Case 3
                                os = "Windows NT 3.51"
                            Case 4
                                os = "Windows NT 4.0"
                            Case 5
                                If .Version.Minor = 0 Then
                                    os = "Windows 2000"
                                ElseIf .Version.Minor = 1 Then
                                    os = "Windows XP"
                                ElseIf .Version.Minor = 2 Then
                                    os = "Windows Server 2003"
                                Else
                                    os = "Windows"
                                End If
                        End Select
                End Select
            End With

            Return os
        Catch ex As Exception
            Return "Windows"

        End Try

    End Function

    ''' <summary>
    ''' Writes Optionen.xml to the startup folder with an "Optionen" root and one "Optionen" row:
    ''' KontAuszahlung 0, ExportproAlpha 0, ExportVMA 1. This is the layout `CheckOptFiles` reads.
    ''' </summary>
    Private Sub CreateOptXML()
        Dim XMLDS As New DataSet

        XMLDS.DataSetName = "Optionen"

        XMLDS.Tables.Add("Optionen")
        XMLDS.Tables(0).Columns.Add("KontAuszahlung")
        XMLDS.Tables(0).Columns.Add("ExportproAlpha")
        XMLDS.Tables(0).Columns.Add("ExportVMA")

        Dim dr As DataRow
        dr = XMLDS.Tables(0).NewRow()

        dr.Item(0) = 0
        dr.Item(1) = 0
        dr.Item(2) = 1

        XMLDS.Tables(0).Rows.Add(dr)

        XMLDS.WriteXml(Application.StartupPath & "\Optionen.xml")

        XMLDS.Dispose()

    End Sub


    ''' <summary>
    ''' Imports a pending Optionen.xml into the license database. Each child element of the first
    ''' row element sets the column of the same name in row 0 to its Boolean value and adds a
    ''' parameter for it. The adapter then runs the fixed UPDATE statement, and the file is deleted
    ''' afterwards, even if reading it failed. Without the file, nothing happens.
    ''' </summary>
    Public Sub CheckOptFiles()

        Dim OptFile As String = ""

        OptFile = Application.StartupPath & "\Optionen.xml"

        If System.IO.File.Exists(OptFile) = True Then

            Dim xmlEn As New Xml.XmlDocument

            Dim OptAdapter As OleDbDataAdapter
            Dim cbOpt As OleDbCommand
            Dim optConn As OleDbConnection
            cbOpt = New OleDbCommand
            optConn = SetOptConn()
            ' The adapter works on a second connection from another `SetOptConn` call, while the
            ' UPDATE command uses `optConn`. Only `optConn` is closed later.
            OptAdapter = SetOptAdapter(SetOptConn())

            Dim OptDS As New DataSet

            OptDS.Clear()
            OptAdapter.Fill(OptDS)

            Try

                xmlEn.Load(OptFile)

                If Not xmlEn.DocumentElement Is Nothing Then

                    If xmlEn.DocumentElement.Name = "Optionen" Then

                        If xmlEn.DocumentElement.ChildNodes(0).Name = "Optionen" Then

                            ' OLE DB binds parameters by position, not by name, so the XML
                            ' elements must appear in the order KontAuszahlung, ExportproAlpha,
                            ' ExportVMA, as `CreateOptXML` writes them.
                            For i As Integer = 0 To xmlEn.DocumentElement.ChildNodes(0).ChildNodes.Count - 1

                                ' `CBool` accepts "True"/"False" and number text, so "0" becomes
                                ' False and "1" becomes True. Other text throws, and the empty
                                ' Catch skips the remaining elements.
                                OptDS.Tables(0).Rows(0).Item(xmlEn.DocumentElement.ChildNodes(0).ChildNodes(i).Name) = CBool(xmlEn.DocumentElement.ChildNodes(0).ChildNodes(i).InnerText)

                                Dim newCmdData As New OleDbParameter("@" & xmlEn.DocumentElement.ChildNodes(0).ChildNodes(i).Name, CBool(xmlEn.DocumentElement.ChildNodes(0).ChildNodes(i).InnerText))
                                newCmdData.SourceColumn = xmlEn.DocumentElement.ChildNodes(0).ChildNodes(i).Name
                                cbOpt.Parameters.Add(newCmdData)

                            Next

                        End If

                    End If

                End If

            Catch

            End Try

            cbOpt.Connection = optConn
            cbOpt.CommandText = "UPDATE Optionen SET KontAuszahlung = @KontAuszahlung, ExportproAlpha = @ExportproAlpha, ExportVMA = @ExportVMA"
            ' The adapter uses this command for rows that the loop above changed; its parameters
            ' take their values from the columns named in `SourceColumn`.
            OptAdapter.UpdateCommand = cbOpt

            OptAdapter.Update(OptDS.Tables(0))

            ' Deleted after the update, so the import runs only once per file.
            System.IO.File.Delete(OptFile)

            OptAdapter = Nothing
            optConn.Close()

            OptDS.Dispose()

            Application.DoEvents()

        End If

    End Sub

End Module
