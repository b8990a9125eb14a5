''' <summary>
''' Checks a remote update list against the running program's version and can download, unpack and
''' launch a newer installer. The remote folder comes from Setup.UpdatePath with a slash added if
''' needed, and can be replaced through RemotePath or the optional argument of the two check
''' functions. All three public routines download the list to Daten.PhysDBPath\Update.txt, drop
''' apostrophe comments and blank lines, and read semicolon-separated lines whose second field is a
''' version. CheckAutoFiles and CheckFiles only report the newer version and set UpgradeKosten, and
''' CheckFiles also shows a progress window. UpdateFiles fetches the packages while a progress
''' dialog runs on a background thread, then passes the last install file to Installieren, which
''' starts it and ends the application.
''' </summary>
Public Module AutoUpdate
    ''' <summary>
    ''' Background thread that shows the download progress dialog in UpdateFiles; each loop pass
    ''' starts it and aborts it again.
    ''' </summary>
    Dim tt As System.Threading.Thread
    Dim m_RemotePath As String = _
        IIf(Setup.UpdatePath.EndsWith("/") Or Setup.UpdatePath.EndsWith("\"), _
        Setup.UpdatePath, Setup.UpdatePath & "/")
    Dim m_UpdateFileName As String = "Update.txt"
    Dim m_ErrorMessage As String = "Fehler bei der Verbindung zum Server."
    ''' <summary>
    ''' Version from the first list line, trimmed. The two check functions set it before comparing
    ''' versions, and it stays set even when they return "".
    ''' </summary>
    Public _remversion As String


    ''' <summary>
    ''' Creating the folder only when it is absent lets UpdateFiles call this again for a version
    ''' folder from an earlier run.
    ''' </summary>
    Public Sub CreateNewFolder(ByVal Path As String)
        If Not (System.IO.Directory.Exists(Path)) Then
            System.IO.Directory.CreateDirectory(Path)
        End If
    End Sub

    ''' <summary>
    ''' Returns the newer version string and sets UpgradeKosten, returns "" when the first list line
    ''' is not newer than ProductVersion, and returns a German error text on any exception. Callers
    ''' therefore have to tell a version apart from the message by its content.
    ''' </summary>
    Public Function CheckAutoFiles(Optional ByVal RemotePath As String = "") As String
        If RemotePath = "" Then
            RemotePath = m_RemotePath
        Else
            ' A non-empty argument is also stored, so later calls without one, and UpdateFiles,
            ' use the same server.
            m_RemotePath = RemotePath
        End If

        Dim fName As String = "TeltaVan"
        Dim exType As String = ".ToDelete"
        Dim dPath As String = RemotePath

        Dim bWasChanged As Boolean = False

        Dim oWeb As New Net.WebClient()

        '*** Proxydaten obtimieren
        Dim ProxyObjekt As New Net.WebProxy
        Try
            ProxyObjekt = Net.WebProxy.GetDefaultProxy

            oWeb.Proxy = ProxyObjekt

            'Download the file
            Dim strUpgradeData As String = ""
            ' Removes any list file left from an earlier check before the new one is written to
            ' the same place.
            If System.IO.File.Exists(Daten.PhysDBPath & "\Update.txt") Then
                System.IO.File.Delete(Daten.PhysDBPath & "\Update.txt")
            End If
            oWeb.DownloadFile(dPath & UpdateFileName, Daten.PhysDBPath & "\Update.txt")
            Dim fs As System.IO.FileStream = System.IO.File.OpenRead(Daten.PhysDBPath & "\Update.txt")
            Dim sr As New System.IO.StreamReader(fs, System.Text.Encoding.Default)
            strUpgradeData = sr.ReadToEnd()

            sr.Close()
            fs.Close()
            ' Line feeds are removed and the text is split on carriage returns, so CRLF line
            ' endings give one entry per line.
            strUpgradeData = Replace(strUpgradeData, Chr(10), "")
            Dim UpgradeData() As String = Split(strUpgradeData, Chr(13))
            strUpgradeData = ""
            Dim upd As String
            For Each upd In UpgradeData
                ' Everything from the first apostrophe onward counts as a comment.
                ' "2.1.0;pkg.zip;setup.exe ' note" becomes "2.1.0;pkg.zip;setup.exe", and a line
                ' that is only a comment becomes empty and is dropped.
                If InStr(upd, "'") <> 0 Then
                    upd = Left(upd, InStr(upd, "'") - 1)
                End If
                If upd.Trim <> "" Then
                    If strUpgradeData <> "" Then strUpgradeData &= Chr(13)
                    strUpgradeData &= upd.Trim
                End If
            Next
            UpgradeData = Split(strUpgradeData, Chr(13))
            ' Only the second field of the first remaining line is used as the advertised version,
            ' so that line needs at least two fields.
            Dim VersData() As String = Split(UpgradeData(0), ";")

            _remversion = VersData(1).Trim().ToString

            If GetVersion(VersData(1)) > GetVersion(System.Windows.Forms.Application.ProductVersion) Then
                ' Download Files
                Dim strLine As String

                For Each strLine In UpgradeData
                    VersData = Split(strLine, ";")
                    Dim strAssembly As String = Application.ExecutablePath.Trim
                    Dim bUpgrade As Boolean = False
                    Dim version As System.Diagnostics.FileVersionInfo = _
                        System.Diagnostics.FileVersionInfo.GetVersionInfo(strAssembly)


                    ' Each line is checked against the executable's file version, made from its
                    ' four parts. GetVersion looks only at the first three of them.
                    bUpgrade = GetVersion(VersData(1).Trim) > GetVersion(version.FileMajorPart & "." & version.FileMinorPart & "." & version.FileBuildPart & "." & version.FilePrivatePart)

                    If bUpgrade Then
                        Dim VersionParts() As String = Split(VersData(1).Trim, ".")
                        ' A higher major part sets UpgradeKosten to True. With file major 2,
                        ' remote "3.0.0" sets it and "2.5.0" clears it.
                        If CInt(VersionParts(0)) > version.FileMajorPart Then

                            UpgradeKosten = True
                        Else
                            UpgradeKosten = False


                        End If
                        ' The first line newer than the executable decides the result, so lines
                        ' after it are never looked at.
                        Return VersData(1).Trim.ToString
                    End If
                Next
            Else
                ' Kein Upgrade
                Return ""
            End If

        Catch ex As Exception
            ' Every failure gives this one text: download, file access, a missing field, or a
            ' version that cannot be parsed.
            Return "Fehler bei der Verbindung zum Internet! Der Server ist derzeit nicht erreichbar."
        End Try
    End Function

    ''' <summary>
    ''' Does the same work as CheckAutoFiles, but shows a Ladebalken1 window while it runs and
    ''' closes it before each Return.
    ''' </summary>
    Public Function CheckFiles(Optional ByVal RemotePath As String = "") As String
        If RemotePath = "" Then
            RemotePath = m_RemotePath
        Else
            m_RemotePath = RemotePath
        End If

        Dim fName As String = "TeltaVan"
        Dim exType As String = ".ToDelete"
        Dim dPath As String = RemotePath

        Dim bWasChanged As Boolean = False

        Dim oWeb As New Net.WebClient()

        '*** Proxydaten obtimieren
        Dim ProxyObjekt As New Net.WebProxy
        ' Created outside the Try so the outer Catch can still close it.
        Dim oPB As New Ladebalken1
        Try
            ProxyObjekt = Net.WebProxy.GetDefaultProxy

            oWeb.Proxy = ProxyObjekt

            Try
                ' Any error while setting up the window is ignored, so the check still runs
                ' without a visible progress indicator.
                oPB.Label1.Text = "Die Verbindung zum Server wird hergestellt." & vbCrLf & _
                "Bitte haben Sie Geduld, dies kann einige Sekunden dauern..."
                oPB.DialogResult = DialogResult.OK
                oPB.TopMost = True
                oPB.Show()
                ' DoEvents lets the window paint before the blocking download starts.
                System.Windows.Forms.Application.DoEvents()
            Catch ex As Exception

            End Try

            'Download the file
            Dim strUpgradeData As String = ""
            If System.IO.File.Exists(Daten.PhysDBPath & "\Update.txt") Then
                System.IO.File.Delete(Daten.PhysDBPath & "\Update.txt")
            End If
            oWeb.DownloadFile(dPath & UpdateFileName, Daten.PhysDBPath & "\Update.txt")
            Dim fs As System.IO.FileStream = System.IO.File.OpenRead(Daten.PhysDBPath & "\Update.txt")
            Dim sr As New System.IO.StreamReader(fs, System.Text.Encoding.Default)
            strUpgradeData = sr.ReadToEnd()

            sr.Close()
            fs.Close()
            strUpgradeData = Replace(strUpgradeData, Chr(10), "")
            Dim UpgradeData() As String = Split(strUpgradeData, Chr(13))
            strUpgradeData = ""
            Dim upd As String
            For Each upd In UpgradeData
                If InStr(upd, "'") <> 0 Then
                    upd = Left(upd, InStr(upd, "'") - 1)
                End If
                If upd.Trim <> "" Then
                    If strUpgradeData <> "" Then strUpgradeData &= Chr(13)
                    strUpgradeData &= upd.Trim
                End If
            Next
            UpgradeData = Split(strUpgradeData, Chr(13))
            Dim VersData() As String = Split(UpgradeData(0), ";")

            _remversion = VersData(1).Trim().ToString

            If GetVersion(VersData(1)) > GetVersion(System.Windows.Forms.Application.ProductVersion) Then

                ' Download Files
                Dim strLine As String

                For Each strLine In UpgradeData
                    VersData = Split(strLine, ";")
                    Dim strAssembly As String = Application.ExecutablePath.Trim
                    Dim bUpgrade As Boolean = False
                    Dim version As System.Diagnostics.FileVersionInfo = _
                        System.Diagnostics.FileVersionInfo.GetVersionInfo(strAssembly)

                    bUpgrade = GetVersion(VersData(1).Trim) > GetVersion(version.FileMajorPart & "." & version.FileMinorPart & "." & version.FileBuildPart & "." & version.FilePrivatePart)
                    If bUpgrade Then
                        Try
                            oPB.Close()
                        Catch ex As System.Threading.ThreadAbortException

                        End Try
                        ' Kostenpflichtiges Update
                        Dim VersionParts() As String = Split(VersData(1).Trim, ".")
                        If CInt(VersionParts(0)) > version.FileMajorPart Then
                            UpgradeKosten = True
                        Else
                            UpgradeKosten = False


                        End If
                        Return VersData(1).Trim.ToString
                    End If
                Next
                Try
                    oPB.Close()
                Catch ex As System.Threading.ThreadAbortException

                End Try
                ' Reached when the first line is newer than ProductVersion but no line is newer
                ' than the executable's file version.
                Return ""
            Else
                ' Kein Upgrade
                Try
                    oPB.Close()
                Catch ex As System.Threading.ThreadAbortException

                End Try
                Return ""
            End If

        Catch ex As Exception
            Try
                oPB.Close()
            Catch ex1 As System.Threading.ThreadAbortException

            End Try
            Return "Fehler bei der Verbindung zum Internet! Der Server ist derzeit nicht erreichbar."
        End Try
    End Function
    ''' <summary>
    ''' Runs as the entry point of the thread in tt. ShowDialog blocks this thread until the dialog
    ''' closes or UpdateFiles aborts the thread, and the catch swallows that abort.
    ''' </summary>
    Public Sub StartPBDown()
        Try ' bei alten Windows-Versionen funktioniernicht
            Dim op As New Ladebalken1
            op.Label1.Text = "Die neue Version wird herunter geladen." & vbCrLf & _
                "Bitte haben Sie Geduld, dies kann einige Minuten dauern..."
            op.ShowDialog()
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Threading.ThreadAbortException

        End Try
    End Sub

    ''' <summary>
    ''' Without a parameter of that name, RemotePath here means the module property, so both
    ''' branches leave m_RemotePath as it is. The function returns True when the first line is newer
    ''' than ProductVersion or when any exception occurred.
    ''' </summary>
    Public Function UpdateFiles(ByVal install As Boolean) As Boolean
        If RemotePath = "" Then
            RemotePath = m_RemotePath
        Else
            m_RemotePath = RemotePath
        End If

        Dim fName As String = "TeltaVan"
        Dim exType As String = ".ToDelete"
        Dim dPath As String = RemotePath

        Dim bWasChanged As Boolean = False

        Dim oWeb As New Net.WebClient
        '*** Proxydaten obtimieren
        Dim ProxyObjekt As New Net.WebProxy
        Try
            ProxyObjekt = Net.WebProxy.GetDefaultProxy

            oWeb.Proxy = ProxyObjekt

            'Download the file
            Dim strUpgradeData As String = ""
            If System.IO.File.Exists(Daten.PhysDBPath & "\Update.txt") Then
                System.IO.File.Delete(Daten.PhysDBPath & "\Update.txt")
            End If
            oWeb.DownloadFile(dPath & UpdateFileName, Daten.PhysDBPath & "\Update.txt")
            Dim fs As System.IO.FileStream = System.IO.File.OpenRead(Daten.PhysDBPath & "\Update.txt")
            Dim sr As New System.IO.StreamReader(fs, System.Text.Encoding.Default)
            strUpgradeData = sr.ReadToEnd()

            sr.Close()
            fs.Close()
            strUpgradeData = Replace(strUpgradeData, Chr(10), "")
            Dim UpgradeData() As String = Split(strUpgradeData, Chr(13))
            strUpgradeData = ""
            Dim upd As String
            For Each upd In UpgradeData
                If InStr(upd, "'") <> 0 Then
                    upd = Left(upd, InStr(upd, "'") - 1)
                End If
                If upd.Trim <> "" Then
                    If strUpgradeData <> "" Then strUpgradeData &= Chr(13)
                    strUpgradeData &= upd.Trim
                End If
            Next
            UpgradeData = Split(strUpgradeData, Chr(13))
            Dim VersData() As String = Split(UpgradeData(0), ";")

            If GetVersion(VersData(1)) > GetVersion(System.Windows.Forms.Application.ProductVersion) Then
                ' Download Files
                Dim strLine As String

                Dim strSetupPfad As String = ""
                Dim strInstallDatei As String = ""
                For Each strLine In UpgradeData
                    VersData = Split(strLine, ";")
                    Dim bUpgrade As Boolean = False
                    ' A version folder such as Updates\Version_2_1_0 is created for every list
                    ' line, even lines that turn out not to be newer.
                    CreateNewFolder(Daten.PhysDBPath & "\Updates\Version_" & Replace(VersData(1).Trim, ".", "_"))
                    strSetupPfad = Daten.PhysDBPath & "\Updates\Version_" & Replace(VersData(1).Trim, ".", "_")
                    Dim strAssembly As String = Application.ExecutablePath.Trim
                    Dim version As System.Diagnostics.FileVersionInfo = _
                    System.Diagnostics.FileVersionInfo.GetVersionInfo(strAssembly)


                    bUpgrade = GetVersion(VersData(1).Trim) > GetVersion(version.FileMajorPart & "." & version.FileMinorPart & "." & version.FileBuildPart & "." & version.FilePrivatePart)
                    Try

                        ' A new progress thread starts on each pass. Because it is a background
                        ' thread, it does not keep the process alive.
                        tt = New Threading.Thread(AddressOf StartPBDown)
                        tt.IsBackground = True
                        tt.Priority = Threading.ThreadPriority.Lowest
                        tt.Start()
                    Catch ex As Exception

                    End Try
                    If bUpgrade Then
                        ' The third field is a path relative to the server folder. Backslashes
                        ' become slashes so GetFileName keeps only the last segment, for example
                        ' "sub\pkg.zip" saves as "pkg.zip".
                        oWeb.DownloadFile(dPath & VersData(2), strSetupPfad & "\" & IO.Path.GetFileName(Replace(VersData(2), "\", "/")))
                        ' A short pause before checking that the downloaded file exists.
                        System.Threading.Thread.Sleep(50)

                        ' Only files ending in ".zip", in any letter case, are unpacked into the
                        ' version folder; other files stay as they were downloaded.
                        If System.IO.File.Exists(strSetupPfad & "\" & IO.Path.GetFileName(Replace(VersData(2), "\", "/"))) AndAlso _
                             LCase(strSetupPfad & "\" & IO.Path.GetFileName(Replace(VersData(2), "\", "/"))).EndsWith(".zip") Then
                            ExtractUpdate(strSetupPfad & "\" & IO.Path.GetFileName(Replace(VersData(2), "\", "/")), strSetupPfad)
                        End If
                        ' The fourth field names the installer inside the version folder. Each
                        ' newer line overwrites it, so the last newer line decides what
                        ' Installieren receives.
                        strInstallDatei = strSetupPfad & "\" & IO.Path.GetFileName(Replace(VersData(3), "\", "/"))
                    End If   ' end IF bupgrad

                    Try
                        System.Threading.Thread.Sleep(1)
                        ' Ends the progress dialog thread. Errors from Abort are ignored.
                        tt.Abort()
                    Catch

                    End Try


                    If bUpgrade Then DevExpress.XtraEditors.XtraMessageBox.Show( _
                      "Der Download wurde gespeichert: " & vbCrLf & strInstallDatei)
                Next

                ' The installer only runs when the caller asks for it and at least one line was
                ' newer.
                If install AndAlso strInstallDatei <> "" Then
                    Installieren(strInstallDatei)
                End If

                bWasChanged = True

            End If


        Catch ex As Exception
            Try
                System.Threading.Thread.Sleep(1)
                ' tt may still be Nothing if the failure came before the first thread start, and
                ' the empty Catch absorbs that case too.
                tt.Abort()
            Catch

            End Try
            bWasChanged = True
            ' Shows the configurable error text, the exception message and the fixed assembly
            ' label "TeltaVan".
            DevExpress.XtraEditors.XtraMessageBox.Show(m_ErrorMessage & vbCr & _
                ex.Message & vbCr & "Assembly: " & fName, Application.ProductName)
        End Try

        Return bWasChanged
    End Function

    ''' <summary>
    ''' Starts the downloaded setup and passes the current startup folder as TARGETDIR plus two
    ''' fixed switches. The Finally block always ends the process, whether the start worked or
    ''' failed.
    ''' </summary>
    Public Sub Installieren(ByVal SetupPfad As String)
        Try
            System.Windows.Forms.Application.DoEvents()
            Dim info As New System.Diagnostics.Process()
            Dim Inst As String = ""


            Dim psi As New System.Diagnostics.ProcessStartInfo(SetupPfad)

            Inst = "TARGETDIR=""" & Application.StartupPath & """"
            Inst &= " ALLUSERS=True"

            Inst &= " SETUPRK=True"

            psi.Arguments = Inst
            info.StartInfo = psi

            info.Start()

            ' Exit is requested right after the start so the running program releases its files
            ' for the installer.
            Application.Exit()
        Catch ex As Exception
            MsgBox("Fehler bei der Installation!" & vbCrLf & _
             ex.Message)
        Finally
            ' Exit followed by End runs on success and after the error message, so the application
            ' never continues past this call.
            Application.Exit()
            End

        End Try

    End Sub

    ''' <summary>
    ''' The two check functions overwrite this whenever they get a non-empty argument.
    ''' </summary>
    Public Property RemotePath() As String
        Get
            Return m_RemotePath
        End Get
        Set(ByVal Value As String)
            m_RemotePath = Value
        End Set
    End Property

    ''' <summary>
    ''' File name appended to the remote path to download the version list.
    ''' </summary>
    Public Property UpdateFileName() As String
        Get
            Return m_UpdateFileName
        End Get
        Set(ByVal Value As String)
            m_UpdateFileName = Value
        End Set
    End Property

    Public Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
        Set(ByVal Value As String)
            m_ErrorMessage = Value
        End Set
    End Property

    Public Function GetVersion(ByVal Version As String) As String
        Dim Vers() As String = Split(Version, ".")
        Return String.Format("{0:00000}{1:00000}{2:00000}", _
          Int(Vers(0)), Int(Vers(1)), Int(Vers(2)))
    End Function

End Module
