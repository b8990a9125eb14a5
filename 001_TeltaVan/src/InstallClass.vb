Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.Text
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.AccessControl
''' <summary>
''' Installer component that the install tooling runs because of RunInstaller(True). Install
''' prepares registry values, shortcuts and native images. Commit and Uninstall set a SetupFolder
''' flag to "1" or "0", and the next Install reads that flag back in WriteRegistry.
''' </summary>
<RunInstaller(True)> Public Class InstallClass
    Inherits System.Configuration.Install.Installer
    ''' <summary>
    ''' Container created in InitializeComponent and released in Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    'Implement Dispose to dispose of the object.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally, so it still runs if disposing the container throws.
        ' The container itself is only disposed on an explicit Dispose (disposing True).
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
#Region " Component Designer generierter Code "

    'Erforderlich für die Unterstützung des Komponenten-Designers
    'Hinweis: Die folgende Prozedur wird vom Komponenten-Designer benötigt
    'Sie kann mit dem Komponenten-Designer bearbeitet werden.  Der Code im Code-Editor ist nicht zulässig.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region
    ''' <summary>
    ''' Encrypt and Decrypt take only the first 8 characters, encoded as UTF-8, as the DES key. DES
    ''' needs exactly 8 key bytes, so those characters must each encode to one byte.
    ''' </summary>
    Private SEncryptionKey As String = "YOUR_ENCRYPTION_KEY"
    ''' <summary>
    ''' Initialization vector shared by Encrypt and Decrypt. Values written with Encrypt can only be
    ''' read back by Decrypt while both use this same array.
    ''' </summary>
    Private IV() As Byte = {0, 0, 0, 0, 0, 0, 0, 0}
    ''' <summary>
    ''' Rebuilt from SEncryptionKey at the start of every Encrypt and Decrypt call, so its initial
    ''' empty value never reaches a transform.
    ''' </summary>
    Private mkey() As Byte = New Byte() {}
    ''' <summary>
    ''' Subkey path used under both hives: HKLM holds machine-wide values (license, LocalPath,
    ''' InstallDir, SetupFolder) and HKCU holds the per-user settings.
    ''' </summary>
    Public Const REGISTRY_EINTRAG As String = "Software\JalsaVel\Reisekosten_NET20_10"
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.



    End Sub

    'Überschriebene Installationsmethode zum Ausführen der Aktivitäten des Benutzers

    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Install(ByVal savedState As IDictionary)
        Dim s_ToSearchExistent As String
        Dim sArgs As String
        Dim bMsg As Boolean
        Dim sLanPath As String = ""
        Dim sLocalPath As String = ""
        Try
            MyBase.Install(savedState)
            ' ******************************************************************************************************************************************

            sArgs = Context.Parameters("Args")

            s_ToSearchExistent = Context.Parameters("SourceDir")

            ' Args must carry the full path of the installed executable; if it is empty, nothing
            ' is written. The outer Catch re-wraps this exception with its own prefix.
            If sArgs = "" Then Throw New InstallException("Keine Argumente für die Installation festgelegt.")
            ' WriteRegistry runs first because it creates the machine and user keys whose LanPath
            ' and LocalPath values are read further down.
            bMsg = WriteRegistry(sArgs)
            System.Threading.Thread.Sleep(100)

            ChangeLinks(sArgs)
            System.Threading.Thread.Sleep(100)
            Dim _Reg As New CReg()

            ' Read after WriteRegistry so the keys exist; a read that yields Nothing is turned
            ' into an empty string by the checks below.
            _Reg.ReadValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "LanPath", sLanPath)
            _Reg.ReadValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "LocalPath", sLocalPath)
            If IsNothing(sLanPath) Then
                sLanPath = ""
            End If
            If IsNothing(sLocalPath) Then
                sLocalPath = ""
            End If
            ' ******************************************************************************************************************************************

            Dim buffer As New System.Text.StringBuilder(1024)
            Dim result As Integer
            ' Fills buffer with the runtime's install directory. Appending "ngen.exe" directly
            ' relies on that directory string ending in a separator.
            GetCORSystemDirectory(buffer, buffer.Capacity, result)
            ' Removes any existing native image of the executable before a new one is generated,
            ' so a stale image from an earlier build is not kept.
            Dim M2 As New ProcessStartInfo(buffer.ToString() + "ngen.exe", _
                " uninstall Reisekosten6.exe")
            M2.WindowStyle = ProcessWindowStyle.Hidden
            Dim _M2Process As Process = Nothing
            Try
                _M2Process = Process.Start(M2)
                ' Waiting makes the uninstall finish before the install step starts. The exit code
                ' is not checked, so only a failure to start the process aborts the install.
                _M2Process.WaitForExit()
            Catch ex As Exception
                Throw New InstallException("Fehler beim löschen des nativen Images: " & ex.Message)
            End Try
            Application.DoEvents()
            ' The path is quoted so one containing spaces stays a single argument, e.g. C:\Program
            ' Files\App\X.exe becomes install "C:\Program Files\App\X.exe".
            Dim M3 As New ProcessStartInfo(buffer.ToString() + "ngen.exe", _
                " install """ + sArgs + """")
            M3.WindowStyle = ProcessWindowStyle.Hidden

            Dim _M3Process As Process = Nothing
            Try

                _M3Process = Process.Start(M3)
                _M3Process.WaitForExit()
            Catch ex As Exception
                Throw New InstallException("Fehler beim vorkompilieren: " & ex.Message)
            End Try
            Exit Sub
        Catch ex As Exception
            ' Every failure, including the InstallExceptions thrown above, is wrapped again, so
            ' messages can carry two prefixes.
            Throw New InstallException("Fehler bei der Installation on install: " & ex.Message)
        End Try
    End Sub
#Region "DirecoryAccess"
    ''' <summary>
    ''' Grants full control on the data folder to the local users group. Returns False instead of
    ''' throwing on any failure, including a missing folder, which makes GetAccessControl throw
    ''' inside AddDirectorySecurity.
    ''' </summary>
    Private Function SetDataDirAccess(ByVal cDir As String) As Boolean

        Try
            Dim sDirectory As String = cDir


            ' The group name is localized: a current culture of "deu" selects the German group
            ' name, and every other culture uses "Authenticated Users".
            If System.Globalization.CultureInfo.CurrentCulture.ThreeLetterISOLanguageName.ToLower = "deu" Then
                Return AddDirectorySecurity(sDirectory, "Benutzer", FileSystemRights.FullControl, AccessControlType.Allow)
            Else
                Return AddDirectorySecurity(sDirectory, "Authenticated Users", FileSystemRights.FullControl, AccessControlType.Allow)
            End If

        Catch ex As Exception


            Return False
        End Try
    End Function
    ''' <summary>
    ''' FileName is a directory path. Adds one access rule and returns False only if adding or
    ''' applying the rule fails; errors from reading the ACL propagate to the caller.
    ''' </summary>
    Private Function AddDirectorySecurity(ByVal FileName As String, _
        ByVal Account As String, ByVal Rights As _
        System.Security.AccessControl.FileSystemRights, _
        ByVal ControlType As AccessControlType) As Boolean


        ' Create a new DirectoryInfo object.
        Dim dInfo As New DirectoryInfo(FileName)

        ' Get a DirectorySecurity object that represents the 
        ' current security settings.
        Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()
        ' Add the FileSystemAccessRule to the security settings. 
        Dim accountInheritAce As InheritanceFlags = InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit
        Dim accountPropagationAce As PropagationFlags = PropagationFlags.None

        Try
            dSecurity.AddAccessRule(New FileSystemAccessRule(Account, _
                Rights, accountInheritAce, accountPropagationAce, ControlType))
            dInfo.SetAccessControl(dSecurity)

        Catch
            Return False
        End Try
        Return True
    End Function
#End Region
    Private Sub ChangeLinks(ByVal _Args As String)


        Try

            Dim path As String
            Dim sArgs As String = _Args

            If sArgs = "" Then
                Exit Sub
            End If
            ' Strips the executable name to get the install folder, e.g. "C:\App\" plus the
            ' executable name becomes "C:\App\".
            path = Replace(sArgs, "Reisekosten6.exe", "")


            If path.EndsWith("\") = False Then
                path = path + "\"

            End If

            ' If Args held only the executable name, path is just "\" here (length 1) and nothing
            ' is changed.
            If Len(path) > 1 Then

                ' Both passes, the client folder and the desktop, are inside this check, so
                ' without the Mandant subfolder no shortcut is touched.
                If Directory.Exists(path + "Mandant") Then
                    Dim Shell As Shell32.Shell = New Shell32.ShellClass()
                    Dim LinkPath As String
                    Dim LinkName As String

                    Dim f As Shell32.Folder
                    Dim link As Shell32.ShellLinkObject

                    Dim DirInfo As DirectoryInfo = New DirectoryInfo(path + "Mandant")
                    Dim FileInfo As FileInfo
                    For Each FileInfo In DirInfo.GetFiles()

                        LinkPath = FileInfo.FullName
                        If LinkPath.EndsWith(".lnk") Then

                            Try
                                ' Splits the full name for the shell lookup, e.g.
                                ' "C:\App\Mandant\A.lnk" gives folder "C:\App\Mandant" and item
                                ' "A.lnk". NameSpace needs the folder, and Items.Item needs the
                                ' bare name.
                                LinkName = Left(LinkPath, InStrRev(LinkPath, "\") - 1)
                                LinkPath = Mid(LinkPath, InStrRev(LinkPath, "\") + 1)
                                f = Shell.NameSpace(LinkName)
                                ' GetLink returns the shortcut object, whose Path can be rewritten
                                ' and saved.
                                link = f.Items.Item(LinkPath).GetLink

                                With link
                                    ' Replace leaves Path unchanged when the old name is absent,
                                    ' so each link is saved twice even when nothing changed.
                                    .Path = Replace(.Path, "TeltaVan.exe", "Reisekosten6.exe")
                                    .Save()
                                End With
                                With link
                                    .Path = Replace(.Path, "Reisekosten2009.exe", "Reisekosten6.exe")
                                    .Save()
                                End With
                                ' A failing shortcut is skipped by the empty Catch so the
                                ' remaining files are still processed.
                                Application.DoEvents()
                            Catch

                            End Try
                        End If
                    Next


                    ' Desktop of the user the installer runs as.
                    Dim Desktop As New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
                    For Each FileInfo In Desktop.GetFiles()

                        LinkPath = FileInfo.FullName
                        If LinkPath.EndsWith(".lnk") Then

                            Try
                                LinkName = Left(LinkPath, InStrRev(LinkPath, "\") - 1)
                                LinkPath = Mid(LinkPath, InStrRev(LinkPath, "\") + 1)
                                f = Shell.NameSpace(LinkName)
                                link = f.Items.Item(LinkPath).GetLink
                                With link


                                    ' Only links that target an older executable name, and whose
                                    ' description does not start with the fixed product prefix,
                                    ' are retargeted; all other desktop links are left alone.
                                    If InStr(link.Path.ToString(), "TeltaVan") >= 1 Then
                                        If link.Description.ToString.StartsWith("JalsaVel Reisekostenabrechnung .NET") = False Then
                                            .Path = Replace(.Path, "TeltaVan.exe", "Reisekosten6.exe")
                                            .Save()
                                            Application.DoEvents()
                                            .Path = Replace(.Path, "Reisekosten2009.exe", "Reisekosten6.exe")
                                            .Save()
                                            Application.DoEvents()
                                        End If
                                    End If
                                    If InStr(link.Path.ToString(), "Reisekosten2009") >= 1 Then
                                        If link.Description.ToString.StartsWith("JalsaVel Reisekostenabrechnung .NET") = False Then
                                            .Path = Replace(.Path, "Reisekosten2009.exe", "Reisekosten6.exe")
                                            .Save()
                                            Application.DoEvents()
                                        End If
                                    End If

                                End With
                            Catch

                            End Try
                        End If
                    Next
                    ' Drops the COM references once both passes are done.
                    link = Nothing
                    f = Nothing
                    Shell = Nothing
                End If
            End If


        Catch ex As Exception
            ' Errors outside the per-link Try, such as failing to enumerate a folder, abort the
            ' install as an InstallException.
            Throw New InstallException("Fehler bei der Installation ChangeLinks: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the machine key had to be created or SetupFolder reads "0" (written by
    ''' Uninstall); otherwise it returns False. It also prepares the data folder and, for a user
    ''' without settings, migrates them from an older version's key.
    ''' </summary>
    Private Function WriteRegistry(ByVal _args As String) As Boolean
        Dim sBuff As String
        Dim bMsg As Boolean
        Dim _Reg As New CReg()
        ' e.g. "C:\App\" plus the executable name gives "C:\App", stored as InstallDir without a
        ' trailing backslash, unlike ChangeLinks, which keeps one.
        Dim _1st As String = Replace(_args, "Reisekosten6.exe", "")
        If _1st.EndsWith("\") Then
            _1st = Left(_1st, Len(_1st) - 1)
        End If
        bMsg = False
        sBuff = Context.Parameters("AllUsers")
        Dim sLanPath As String = ""
        Dim sLocalPath As String = ""
        Dim oVal As Object = Nothing
        ' A per-user marker holding the encrypted install date is written only when absent, so a
        ' reinstall keeps the first date.
        _Reg.ReadValue(_Reg.HKeyCurrentUser, "Software\Microsoft\Windows\CurrentVersion", "ShellTRKNET20_10", oVal)
        If oVal Is Nothing Then
            _Reg.WriteValue(_Reg.HKeyCurrentUser, "Software\Microsoft\Windows\CurrentVersion", "ShellTRKNET20_10", Encrypt(DateTime.Now.ToShortDateString))
        End If



        ' Used only to test whether the machine key exists.
        Dim _rkEigenImStart As RegistryKey = Registry.LocalMachine.OpenSubKey(REGISTRY_EINTRAG)
        'Lizenz
        Dim oLic As Object = Nothing
        If _rkEigenImStart Is Nothing Then
            bMsg = True
            ' A new machine key gets a default license code, homepage and the AllUsers parameter.
            ' An existing key keeps its values.
            _Reg.CreateSubKey(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG)
            _Reg.WriteValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "Freischaltcode", "FREISCHALTCODE_PLACEHOLDER")
            _Reg.WriteValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "URLHomepage", "www.homepage.example")
            _Reg.WriteValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "AllUsers", sBuff)

        Else
            ' Commit writes "1" and Uninstall writes "0". A missing value or "1" leaves bMsg
            ' False.
            _Reg.ReadValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "SetupFolder", oLic)
            'Wert gesetzt?

            If Not IsNothing(oLic) Then
                If (oLic.ToString = "0") Then
                    bMsg = True
                End If
            End If

        End If
        '----------------------------------------------------------------------------------------------------------
        Dim sDefaultDataDir As String = ""
        ' Default data folder under common application data. It receives the access rule, is
        ' stored as LocalPath, and is the target for migrated recent files and databases.
        sDefaultDataDir = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\JalsaVel\Reisekosten"

        ' A failed permission change does not stop the install; the user only gets a warning box.
        If SetDataDirAccess(sDefaultDataDir) = False Then

            MsgBox("Schreibrechte auf " + sDefaultDataDir + vbNewLine + " konnten nicht gesetzt werden. Nehmen Sie die Änderung bei Bedarf manuell vor.", MsgBoxStyle.Exclamation)
        End If
        ' Stored encrypted; Uninstall decrypts it to find the Templates folder to delete.
        Dim LocalP As String = Encrypt(sDefaultDataDir)
        ' LocalPath and InstallDir are overwritten on every install, unlike the values written
        ' only on first creation.
        _Reg.WriteValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "LocalPath", LocalP)
        _Reg.WriteValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "InstallDir", _1st)

        '----------------------------------------------------------------------------------------------------------
        Application.DoEvents()
        System.Threading.Thread.Sleep(20)
        Dim _rkCUEntry As RegistryKey = Registry.CurrentUser.OpenSubKey(REGISTRY_EINTRAG)
        ' Opened only to test existence and closed at once. Close does not set the variable to
        ' Nothing, so the test below still sees the key.
        If Not _rkCUEntry Is Nothing Then _rkCUEntry.Close()


        ' Defaults and migration run only for a user who has no key yet; existing users keep their
        ' settings untouched.
        If _rkCUEntry Is Nothing Then
            _Reg.CreateSubKey(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG)
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "LanPath", "")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "DruckAbrechnung", "0")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "DruckEinzeldarstellung", "0")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "DruckLohnsteuerbericht", "0")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "DruckTätigkeitsbericht", "0")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "AuswahlMitarbeiter", "")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "AuswahlMonat", "")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "MitXMinimieren", "False")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Skin", "")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "AppVers", Encrypt("0"))
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Recent1", "")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Recent2", "")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Recent3", "")
            _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Recent4", "")
            ' Older machine keys are tried newest first. If none exists, ssource still ends up as
            ' the oldest name, so the per-user lookup below runs with it anyway.
            Dim _rkPrg As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\JalsaVel\Reisekosten_NET20_09")
            Dim ssource As String = ""


            If _rkPrg Is Nothing Then
                _rkPrg = Registry.LocalMachine.OpenSubKey("Software\JalsaVel\Reisekosten_NET20")
                If _rkPrg Is Nothing Then
                    _rkPrg = Registry.LocalMachine.OpenSubKey("Software\JalsaVel\Reisekosten_NET")
                    ssource = "Software\JalsaVel\Reisekosten_NET"
                Else
                    ssource = "Software\JalsaVel\Reisekosten_NET20"
                End If
            Else
                ssource = "Software\JalsaVel\Reisekosten_NET20_09"
            End If

            If Not _rkPrg Is Nothing Then _rkPrg.Close()
            Dim sRegData As Object = Nothing
            Dim __rkPrg As RegistryKey = Registry.CurrentUser.OpenSubKey(ssource)
            If Not __rkPrg Is Nothing Then __rkPrg.Close()
            ' Migration needs the older key under HKCU for the current user; without it only the
            ' defaults above remain.
            If Not __rkPrg Is Nothing Then
                '2) Werte auslesen

                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "LanPath", sRegData) ' LocalMachine  _1011_25_03_2010

                ' LanPath is copied still encrypted, and its decrypted form is kept to compare
                ' against the Recent1 folder. A value that fails to decrypt gives "".
                If Not (sRegData Is Nothing) AndAlso Not sRegData.ToString = "" Then
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "LanPath", sRegData.ToString)
                    If Not ssource = "" Then
                        sLanPath = Decrypt(sRegData.ToString)
                    End If
                End If
                sRegData = Nothing

                ' Each setting is copied only when non-empty, so an empty old value leaves the
                ' default written above.
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "DruckAbrechnung", sRegData)  'vorher H 06.02.2009

                If Not (sRegData Is Nothing) AndAlso Not sRegData.ToString = "" Then
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "DruckAbrechnung", sRegData.ToString)
                End If
                sRegData = Nothing
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "DruckEinzeldarstellung", sRegData) 'vorher H
                If Not (sRegData Is Nothing) AndAlso Not sRegData.ToString = "" Then
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "DruckEinzeldarstellung", sRegData.ToString)
                End If
                sRegData = Nothing
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "DruckLohnsteuerbericht", sRegData) 'vorher H
                If Not (sRegData Is Nothing) AndAlso Not sRegData.ToString = "" Then
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "DruckLohnsteuerbericht", sRegData.ToString)
                End If
                sRegData = Nothing
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "DruckTätigkeitsbericht", sRegData) 'vorher H
                If Not (sRegData Is Nothing) AndAlso Not sRegData.ToString = "" Then
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "DruckTätigkeitsbericht", sRegData.ToString)
                End If
                sRegData = Nothing
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "AuswahlMitarbeiter", sRegData) 'vorher H
                If Not (sRegData Is Nothing) AndAlso Not sRegData.ToString = "" Then
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "AuswahlMitarbeiter", sRegData.ToString)
                End If
                sRegData = Nothing
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "AuswahlMonat", sRegData) 'vorher H
                If Not (sRegData Is Nothing) AndAlso Not sRegData.ToString = "" Then
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "AuswahlMonat", sRegData.ToString)
                End If
                sRegData = Nothing
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "MitXMinimieren", sRegData) 'vorher HKeyCurrentUser
                If Not (sRegData Is Nothing) AndAlso Not sRegData.ToString = "" Then
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "MitXMinimieren", sRegData.ToString)
                End If
                sRegData = Nothing
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "Skin", sRegData) 'vorher HKeyCurrentUser
                If Not (sRegData Is Nothing) AndAlso Not sRegData.ToString = "" Then
                    ' Skin is not carried over: a non-empty old value still results in an empty
                    ' string.
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Skin", "")
                End If
                sRegData = Nothing
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "AppVers", sRegData)  'Recent1 mal oder Misk 

                If Not sRegData Is Nothing AndAlso Not sRegData.ToString = "" Then
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "AppVers", sRegData.ToString)
                End If

                sRegData = Nothing
                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "Recent1", sRegData)    'Recent1 mal oder Misk 

                If Not sRegData Is Nothing AndAlso Not sRegData.ToString = "" Then
                    ' Recent1 must contain a backslash, or Substring(0, -1) throws and Install
                    ' fails. Example: "D:\Old\a.rkdb" gives nP 6 and folder "D:\Old". If that
                    ' differs from the LAN path, the result is the default data folder plus
                    ' "\a.rkdb"; if it equals the LAN path, the entry is kept as is.
                    Dim nP As Integer = sRegData.ToString.LastIndexOf("\")
                    Dim s1 As String = sRegData.ToString.Substring(0, nP)
                    If Not s1 = sLanPath Then
                        ' String.Replace swaps every occurrence of the folder text, not only the
                        ' leading one.
                        s1 = sRegData.ToString.Replace(sRegData.ToString.Substring(0, nP), sDefaultDataDir)
                    Else
                        s1 = sRegData.ToString
                    End If
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Recent1", s1)
                    If Not ssource = "" Then
                        ' The old folder is remembered as the source for copying database files
                        ' below.
                        sLocalPath = sRegData.Substring(0, sRegData.ToString.LastIndexOf("\"))
                    End If

                End If
                sRegData = Nothing

                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "Recent2", sRegData)    'Recent1 mal oder Misk 

                If Not sRegData Is Nothing AndAlso Not sRegData.ToString = "" Then

                    Dim nP As Integer = sRegData.ToString.LastIndexOf("\")
                    ' Mid is 1-based, so Mid(s, 1, nP) is the same prefix as Substring(0, nP).
                    ' Recent2 to Recent4 are always moved to the default folder, with no LAN
                    ' comparison.
                    Dim s1 As String = Replace(sRegData.ToString, Mid(sRegData.ToString, 1, nP), sDefaultDataDir)

                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Recent2", s1)
                End If
                sRegData = Nothing

                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "Recent3", sRegData)    'Recent1 mal oder Misk 

                If Not sRegData Is Nothing AndAlso Not sRegData.ToString = "" Then

                    Dim nP As Integer = sRegData.ToString.LastIndexOf("\")
                    Dim s1 As String = Replace(sRegData.ToString, Mid(sRegData.ToString, 1, nP), sDefaultDataDir)
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Recent3", s1)
                End If
                sRegData = Nothing

                _Reg.ReadValue(_Reg.HKeyCurrentUser, ssource, "Recent4", sRegData)    'Recent1 mal oder Misk 

                If Not sRegData Is Nothing AndAlso Not sRegData.ToString = "" Then

                    Dim nP As Integer = sRegData.ToString.LastIndexOf("\")
                    Dim s1 As String = Replace(sRegData.ToString, Mid(sRegData.ToString, 1, nP), sDefaultDataDir)
                    _Reg.WriteValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "Recent4", s1)
                End If
                sRegData = Nothing
                ' Copies only when Recent1 gave an old folder and it differs from the LAN folder,
                ' so network data is not duplicated locally.
                If Not ssource = "" AndAlso Not sLocalPath = "" Then


                    If Not sLocalPath = sLanPath Then
                        Dim dirInfo As DirectoryInfo = New DirectoryInfo(sLocalPath)
                        Dim fInfo As FileInfo

                        For Each fInfo In dirInfo.GetFiles()
                            ' Matches any file name ending in these letters, which includes the
                            ' ".rkdb" extension.
                            If fInfo.Name.EndsWith("rkdb") Then
                                ' Copy without overwrite throws if the target exists.
                                ' WriteRegistry has no handler, so Install wraps that error and
                                ' the installation fails.
                                System.IO.File.Copy(fInfo.FullName, sDefaultDataDir + "\" + fInfo.Name)
                            End If
                        Next
                    End If

                End If
            End If
        End If
        Return bMsg
    End Function
#Region "crpyt"

    ''' <summary>
    ''' DES with the provider's default mode and padding, returned as Base64. Example: "0" is 1
    ''' UTF-8 byte, padded to one 8-byte block, which gives 12 Base64 characters.
    ''' </summary>
    Public Function Encrypt(ByVal stringToEncrypt As String) As String
        Try
            mkey = System.Text.Encoding.UTF8.GetBytes(Left(SEncryptionKey, 8))
            Dim des As System.Security.Cryptography.DESCryptoServiceProvider = New System.Security.Cryptography.DESCryptoServiceProvider()
            Dim inputByteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(stringToEncrypt)
            Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim cs As System.Security.Cryptography.CryptoStream = New System.Security.Cryptography.CryptoStream(ms, des.CreateEncryptor(mkey, IV), System.Security.Cryptography.CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock writes the padded last block; without it ms would be missing the
            ' final bytes.
            cs.FlushFinalBlock()
            Return Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception
            Return ex.Message()
        End Try
    End Function

    ''' <summary>
    ''' Inverse of Encrypt with the same key and IV. Any failure, such as bad Base64 or bad padding,
    ''' returns "", and callers test for "".
    ''' </summary>
    Public Function Decrypt(ByVal stringToDecrypt As String) As String
        Try
            mkey = System.Text.Encoding.UTF8.GetBytes(Left(SEncryptionKey, 8))
            Dim des As System.Security.Cryptography.DESCryptoServiceProvider = New System.Security.Cryptography.DESCryptoServiceProvider()
            'Put the input string into the byte array
            Dim inputByteArray() As Byte
            'Create the new memory stream
            Dim ms As System.IO.MemoryStream
            'Create the Crypto stream.

            Dim decryptor As System.Security.Cryptography.ICryptoTransform = des.CreateDecryptor(mkey, IV)
            inputByteArray = Convert.FromBase64String(stringToDecrypt)
            ms = New System.IO.MemoryStream()
            Dim cs As System.Security.Cryptography.CryptoStream = New System.Security.Cryptography.CryptoStream(ms, decryptor, System.Security.Cryptography.CryptoStreamMode.Write)
            'Write the byte array into the crypto stream
            'It will end up in the memory stream
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            'Flush the data through the crypto stream into the memory stream
            cs.FlushFinalBlock()
            'Get the decrypted data back from the memory stream
            Dim en As System.Text.Encoding = System.Text.Encoding.UTF8

            Return en.GetString(ms.ToArray())
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region
    ''' <summary>
    ''' Removes the native image first, then sets SetupFolder to "0" so the next Install's
    ''' WriteRegistry returns True.
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Uninstall(ByVal savedState As IDictionary)

        Try
            MyBase.Uninstall(savedState)


            ' ******************************************************************************************************************************************
            Dim buffer As New System.Text.StringBuilder(1024)
            Dim result As Integer
            GetCORSystemDirectory(buffer, buffer.Capacity, result)
            Dim M3 As New ProcessStartInfo(buffer.ToString() + "ngen.exe", _
                " uninstall Reisekosten6.exe")
            M3.WindowStyle = ProcessWindowStyle.Hidden
            Dim _M3Process As Process = Nothing
            Try

                _M3Process = Process.Start(M3)
                _M3Process.WaitForExit()
            Catch ex As Exception
                Throw New InstallException(ex.Message)

            End Try


            Dim _Reg As New CReg()
            ' Written before Args is checked, so the flag is set even when the uninstall then
            ' fails on missing arguments.
            _Reg.WriteValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "SetupFolder", "0")

            Try
                Dim sDir As String = Context.Parameters("Args")
                If sDir = "" Then
                    Throw New InstallException("Keine Argumente für die Deinstallation festgelegt.")
                End If
                Dim sArgs As String = Replace(sDir, "Reisekosten6.exe", "")

                If sArgs.EndsWith("\") = False Then
                    sArgs = sArgs + "\"
                End If
                ' Errors while reading or deleting the template folders are swallowed so the
                ' uninstall continues.
                Try
                    Dim sLan As Object = Nothing
                    Dim sLocal As Object = Nothing
                    _Reg.ReadValue(_Reg.HKeyCurrentUser, REGISTRY_EINTRAG, "LanPath", sLan)
                    _Reg.ReadValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "LocalPath", sLocal)
                    Dim sPath As String
                    If Not IsNothing(sLan) Then
                        sPath = Decrypt(sLan.ToString)
                        ' Both the LAN and the local data folder lose their Templates subfolder,
                        ' recursively. A value that fails to decrypt gives "" and is skipped.
                        If sPath <> "" AndAlso System.IO.Directory.Exists(sPath + "\Templates\") Then
                            System.IO.Directory.Delete(sPath + "\Templates", True)
                        End If

                    End If
                    If Not IsNothing(sLocal) Then
                        sPath = Decrypt(sLocal.ToString)
                        If sPath <> "" AndAlso System.IO.Directory.Exists(sPath + "\Templates\") Then
                            System.IO.Directory.Delete(sPath + "\Templates", True)
                        End If
                    End If

                Catch

                End Try

            Catch ex As Exception
                Throw New InstallException("Fehler beim löschen des Setup-Ordners: " & ex.Message)

            End Try
        Catch ex As Exception
            Throw New InstallException("Fehler beim deinstallieren: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only after the install phase succeeded. It marks the setup as completed with "1", which
    ''' WriteRegistry later reads.
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Commit(ByVal savedState As IDictionary)
        Try
            MyBase.Commit(savedState)
            Dim _Reg As New CReg()
            _Reg.WriteValue(_Reg.HKeyLocalMachine, REGISTRY_EINTRAG, "SetupFolder", "1")
        Catch ex As Exception
            ' Uses ex.ToString, which includes the stack trace, unlike the other handlers, which
            ' use only Message.
            Throw New InstallException("Fehler beim installieren des SetupOrdners: " & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The mscoree export writes the runtime directory into Buffer as a wide string, because of
    ''' LPWStr despite Ansi. Length receives the number of characters written.
    ''' </summary>
    Private Declare Ansi Function GetCORSystemDirectory Lib "mscoree.dll" ( _
                <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal Buffer As Text.StringBuilder, _
                ByVal BufferLength As Integer, _
                ByRef Length As Integer) As Integer
    Public Declare Ansi Function getdriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    Private Declare Ansi Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal lpszLocalName As String, _
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef lpszRemoteName As String, _
            ByRef cbRemoteName As Int32) As Int32
End Class
