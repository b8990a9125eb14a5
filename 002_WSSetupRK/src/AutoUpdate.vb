'Update-Dienst für Anwendungen
Imports System.Threading
Imports System.Net
Imports System.IO
Imports System.Text
Imports System

Public Module AutoUpdate

    ''' <summary>
    ''' Holds the thread that shows the waiting dialog. CheckFiles and UpdateFiles both start it and
    ''' abort it on every way out, so only one of them should run at a time.
    ''' </summary>
    Private tt As Thread
    ''' <summary>
    ''' Set by CheckAutoFiles and CheckFiles to the trimmed version in field 1 of the first
    ''' non-empty line of the update list, before any comparison is made.
    ''' </summary>
    Public _remversion As String
    Private Upgradekosten As Boolean
    Private cXMLVersion As String

    ''' <summary>
    ''' UpdateFiles sets the backing field to field 1 of the list's first line without trimming it,
    ''' so surrounding spaces are kept.
    ''' </summary>
    Public Property XMLVersion() As String
        Get
            Return cXMLVersion
        End Get
        Set(ByVal Value As String)
            cXMLVersion = Value
        End Set
    End Property

    Public Sub CreateNewFolder(ByVal Path As String)
        If Not Directory.Exists(Path) Then
            Directory.CreateDirectory(Path)
        End If
    End Sub

    ''' <summary>
    ''' Reads the update list and returns the newer version string, or "" if the first line's
    ''' version is not higher than ProductVersion. It returns the fixed connection error text on any
    ''' exception. A non-empty RemotePath argument is also stored in m_RemotePath, so later calls
    ''' without an argument reuse it.
    ''' </summary>
    Public Function CheckAutoFiles(Optional ByVal RemotePath As String = "") As String
        Dim AssemblyName As String
        Dim dl As WebClient
        Dim RemoteFilePath As String
        Dim Fehler As Boolean = False
        AssemblyName = "TeltaVan"
        Dim DeleteFileExt As String = ".ToDelete"

        If RemotePath = "" Then
            ' An empty argument falls back to the module-wide path. Since the list URL is
            ' RemotePath followed by UpdateFileName, the path needs its trailing slash.
            RemotePath = m_RemotePath
        Else
            m_RemotePath = RemotePath
        End If
        RemoteFilePath = RemotePath

        dl = New WebClient

        Dim proxy As New WebProxy
        Try
            'Proxy bereitstellen
            proxy = WebProxy.GetDefaultProxy
            ' Unlike CheckFiles and UpdateFiles, this sends the logged-on user's default
            ' credentials to the proxy.
            proxy.Credentials = CredentialCache.DefaultCredentials
            dl.Proxy = proxy

            Dim bufferContent As String
            bufferContent = ""
            ' The list is written relative to the current working directory, which need not be the
            ' application folder. The other two methods use StartupPath instead.
            If File.Exists(".\Update.txt") Then
                File.Delete(".\Update.txt")
            End If
            dl.DownloadFile(RemoteFilePath + UpdateFileName, ".\Update.txt")
            Dim fs As FileStream = File.OpenRead(".\Update.txt")
            Dim sr As StreamReader = New StreamReader(fs, Encoding.Default)
            bufferContent = sr.ReadToEnd
            sr.Close()
            fs.Close()

            'Kommentare, Zeilenumbrüche und Leerzeilen löschen
            bufferContent = Replace(bufferContent, vbLf, "")
            Dim SinhalteArr() As String
            Dim LinkArr() As String
            Dim Zei As String
            SinhalteArr = Split(bufferContent, vbCr)
            bufferContent = ""
            For Each Zei In SinhalteArr
                ' InStr returns the 1-based position, and any non-zero value counts as True.
                ' Everything from the first apostrophe onward is a comment. For example,
                ' "2.1.0;app.exe ' note" becomes "2.1.0;app.exe".
                If InStr(Zei, "'") Then
                    Zei = Left(Zei, InStr(Zei, "'") - 1)
                End If
                ' Blank lines and lines that were only comment are dropped. The rest are re-joined
                ' with CR, so index 0 below is the first meaningful line.
                If Zei.Trim <> "" Then
                    If bufferContent <> "" Then bufferContent &= vbCr
                    bufferContent &= Zei.Trim
                End If
            Next
            SinhalteArr = Split(bufferContent, vbCr)
            ' Each line is semicolon-separated, with field 1 holding the version. A first line
            ' with no semicolon throws, and the Catch turns that into the connection error text.
            LinkArr = Split(SinhalteArr(0), ";")
            _remversion = LinkArr(1).Trim.ToString

            ' GetVersion returns equal-length zero-padded digit strings, so comparing them as
            ' strings gives numeric order. Only the first three parts count.
            If GetVersion(LinkArr(1)) > GetVersion(Application.ProductVersion) Then
                Dim Sinhalte As String
                For Each Sinhalte In SinhalteArr
                    LinkArr = Split(Sinhalte, ";")
                    Dim myFilename As String
                    Dim myStr As String
                    Dim Versioninfo As System.Diagnostics.FileVersionInfo
                    Dim Newversion As Boolean = False
                    Dim VersPru() As String
                    myStr = System.Windows.Forms.Application.ExecutablePath.Trim  'ohne Pfad
                    Newversion = False
                    Versioninfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(myStr)
                    ' Each line's version is compared with the version of the running executable
                    ' file. The fourth, private part is built here but dropped by GetVersion.
                    Newversion = (GetVersion(LinkArr(1).Trim) > GetVersion(Versioninfo.FileMajorPart & "." & Versioninfo.FileMinorPart & "." & Versioninfo.FileBuildPart & "." & Versioninfo.FilePrivatePart))
                    If Newversion Then
                        'Installation notwendig
                        VersPru = Split(LinkArr(1).Trim, ".")
                        If CInt(VersPru(0)) > Versioninfo.FileMajorPart Then
                            Upgradekosten = True
                        Else
                            Upgradekosten = False
                        End If
                        ' The first line whose version beats the file version decides the result,
                        ' and the remaining lines are not checked. If none does, the function
                        ' returns its default value instead of "".
                        CheckAutoFiles = LinkArr(1).Trim.ToString
                        Exit Function
                    End If
                Next
            Else
                CheckAutoFiles = ""
                Exit Function
            End If

        Catch ex As Exception
            CheckAutoFiles = "Fehler bei der Verbindung zum Internet! Der Server ist derzeit nicht erreichbar."
            Exit Function
        End Try
        Return CheckAutoFiles
    End Function

    ''' <summary>
    ''' Works like CheckAutoFiles but never stores the RemotePath argument, shows a waiting dialog
    ''' during the download, and keeps the list file in the application folder. It also does not
    ''' compare against ProductVersion first. Every line is checked against the executable's file
    ''' version.
    ''' </summary>
    Public Function CheckFiles(Optional ByVal RemotePath As String = "") As String
        Dim AssemblyName As String
        Dim dl As WebClient
        Dim RemoteFilePath As String
        Dim Fehler As Boolean = False
        AssemblyName = "TeltaVan"
        Dim DeleteFileExt As String = ".ToDelete"

        If RemotePath = "" Then
            ' An empty argument uses this fixed address rather than the RemotePath property.
            RemotePath = "https://updates.example/downloads/"
        End If
        RemoteFilePath = RemotePath

        dl = New WebClient

        Dim proxy As New WebProxy
        Try
            'Proxy bereitstellen
            proxy = WebProxy.GetDefaultProxy
            dl.Proxy = proxy

            ' The dialog runs on its own low-priority background thread so the download on this
            ' thread is not blocked. Being a background thread, it does not keep the process alive
            ' on exit.
            tt = New Thread(AddressOf StartPB)
            tt.IsBackground = True
            tt.Priority = ThreadPriority.Lowest
            tt.Start()

            Dim bufferContent As String
            bufferContent = ""
            If File.Exists(System.Windows.Forms.Application.StartupPath & "\Update.txt") Then
                File.Delete(System.Windows.Forms.Application.StartupPath & "\Update.txt")
            End If
            dl.DownloadFile(RemoteFilePath + UpdateFileName, System.Windows.Forms.Application.StartupPath & "\Update.txt")
            Dim fs As FileStream = File.OpenRead(System.Windows.Forms.Application.StartupPath & "\Update.txt")
            Dim sr As StreamReader = New StreamReader(fs, Encoding.Default)
            bufferContent = sr.ReadToEnd
            sr.Close()
            fs.Close()

            'Kommentare, Zeilenumbrüche und Leerzeilen löschen
            bufferContent = Replace(bufferContent, vbLf, "")
            Dim SinhalteArr() As String
            Dim LinkArr() As String
            Dim Zei As String
            SinhalteArr = Split(bufferContent, vbCr)
            bufferContent = ""
            For Each Zei In SinhalteArr
                If InStr(Zei, "'") Then
                    Zei = Left(Zei, InStr(Zei, "'") - 1)
                End If
                If Zei.Trim <> "" Then
                    If bufferContent <> "" Then bufferContent &= vbCr
                    bufferContent &= Zei.Trim
                End If
            Next
            SinhalteArr = Split(bufferContent, vbCr)
            LinkArr = Split(SinhalteArr(0), ";")
            _remversion = LinkArr(1).Trim.ToString
            Dim Sinhalte As String
            For Each Sinhalte In SinhalteArr
                LinkArr = Split(Sinhalte, ";")
                Dim myFilename As String
                Dim myStr As String
                Dim Versioninfo As System.Diagnostics.FileVersionInfo
                Dim Newversion As Boolean = False
                Dim VersPru() As String
                myStr = System.Windows.Forms.Application.ExecutablePath.Trim  'ohne Pfad
                Newversion = False
                Versioninfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(myStr)
                Newversion = (GetVersion(LinkArr(1).Trim) > GetVersion(Versioninfo.FileMajorPart & "." & Versioninfo.FileMinorPart & "." & Versioninfo.FileBuildPart & "." & Versioninfo.FilePrivatePart))
                If Newversion Then
                    'Installation notwendig
                    Try
                        ' The dialog thread is aborted before leaving, because its modal dialog
                        ' never closes by itself.
                        tt.Abort()
                    Catch
                    End Try
                    VersPru = Split(LinkArr(1).Trim, ".")
                    If CInt(VersPru(0)) > Versioninfo.FileMajorPart Then
                        Upgradekosten = True
                    Else
                        Upgradekosten = False
                    End If
                    CheckFiles = LinkArr(1).Trim.ToString
                    Exit Function
                End If
            Next
            Try
                tt.Abort()
            Catch
            End Try
        Catch ex As Exception
            Try
                tt.Abort()
            Catch
            End Try
            CheckFiles = "Fehler bei der Verbindung zum Internet! Der Server ist derzeit nicht erreichbar."
            Exit Function
        End Try
        Return CheckFiles
    End Function

    ''' <summary>
    ''' ShowDialog blocks this thread until the dialog is closed or the thread is aborted by its
    ''' starter. DoEvents runs only after that.
    ''' </summary>
    Public Sub StartPB()
        Dim Ladenwin As New Ladebalken1
        Ladenwin.Label1.Text = "Die Verbindung zum Server wird hergestellt." & vbNewLine & "Bitte haben Sie Geduld, dies kann einige Sekunden dauern..."
        Ladenwin.ShowDialog()
        Application.DoEvents()
    End Sub

    Public Sub StartPBDown()
        Dim Ladenwin As New Ladebalken1
        Ladenwin.Label1.Text = "Die neue Version wird herunter geladen." & vbNewLine & "Bitte haben Sie Geduld, dies kann einige Minuten dauern..."
        Ladenwin.ShowDialog()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads the update list, downloads field 2 of every line whose version is newer than the
    ''' executable into the application folder, and runs the setup when install is True. It returns
    ''' True on success and False after showing ErrorMessage with the exception text.
    ''' </summary>
    Public Function UpdateFiles(ByVal install As Boolean) As Boolean
        Dim AssemblyName As String
        Dim dl As WebClient
        Dim RemoteFilePath As String
        Dim Fehler As Boolean = False
        AssemblyName = "TeltaVan"
        Dim DeleteFileExt As String = ".ToDelete"

        ' RemotePath here is the module property, not a parameter, so these branches read and
        ' write the same backing field.
        If RemotePath = "" Then
            RemotePath = m_RemotePath
        Else
            m_RemotePath = RemotePath
        End If
        RemoteFilePath = RemotePath

        dl = New WebClient

        Dim proxy As New WebProxy
        Try
            'Proxy bereitstellen
            proxy = WebProxy.GetDefaultProxy
            dl.Proxy = proxy
            Dim bufferContent As String
            bufferContent = ""
            If File.Exists(System.Windows.Forms.Application.StartupPath & "\Update.txt") Then
                File.Delete(System.Windows.Forms.Application.StartupPath & "\Update.txt")
            End If
            dl.DownloadFile(RemoteFilePath + UpdateFileName, System.Windows.Forms.Application.StartupPath & "\Update.txt")
            Dim fs As FileStream = File.OpenRead(System.Windows.Forms.Application.StartupPath & "\Update.txt")
            Dim sr As StreamReader = New StreamReader(fs, Encoding.Default)
            bufferContent = sr.ReadToEnd
            sr.Close()
            fs.Close()

            'Kommentare, Zeilenumbrüche und Leerzeilen löschen
            bufferContent = Replace(bufferContent, vbLf, "")
            Dim SinhalteArr() As String
            Dim LinkArr() As String
            Dim Zei As String
            SinhalteArr = Split(bufferContent, vbCr)
            bufferContent = ""
            For Each Zei In SinhalteArr
                If InStr(Zei, "'") Then
                    Zei = Left(Zei, InStr(Zei, "'") - 1)
                End If
                If Zei.Trim <> "" Then
                    If bufferContent <> "" Then bufferContent &= vbCr
                    bufferContent &= Zei.Trim
                End If
            Next
            SinhalteArr = Split(bufferContent, vbCr)
            LinkArr = Split(SinhalteArr(0), ";")
            Dim TargetPath As String = System.Windows.Forms.Application.StartupPath
            cXMLVersion = LinkArr(1)
            Dim Sinhalte As String
            For Each Sinhalte In SinhalteArr
                LinkArr = Split(Sinhalte, ";")
                Dim myFilename As String
                Dim myStr As String
                Dim Versioninfo As System.Diagnostics.FileVersionInfo
                Dim Newversion As Boolean = False
                myStr = System.Windows.Forms.Application.ExecutablePath.Trim  'ohne Pfad
                Newversion = False
                Versioninfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(myStr)
                Newversion = (GetVersion(LinkArr(1).Trim) > GetVersion(Versioninfo.FileMajorPart & "." & Versioninfo.FileMinorPart & "." & Versioninfo.FileBuildPart & "." & Versioninfo.FilePrivatePart))
                ' A new dialog thread is started and aborted for each line, whether or not that
                ' line leads to a download.
                tt = New Thread(AddressOf StartPBDown)
                tt.IsBackground = True
                tt.Priority = ThreadPriority.Lowest
                tt.Start()
                If Newversion Then
                    ' Backslashes are turned into slashes so GetFileName keeps only the last
                    ' segment. For example, "sub\setup.msi" is saved as setup.msi in the startup
                    ' folder.
                    dl.DownloadFile(RemoteFilePath + LinkArr(2), TargetPath & "\" & IO.Path.GetFileName(Replace(LinkArr(2), "\", "/")))
                    Thread.Sleep(50)
                End If
                Try
                    tt.Abort()
                Catch
                End Try
                If Newversion Then MessageBox.Show("Der Download wurde gespeichert: " & vbCrLf & TargetPath & "\" & IO.Path.GetFileName(Replace(LinkArr(2), "\", "/")))
            Next
            If install Then
                ' After the loop, LinkArr still holds the last line's fields, so field 3 of the
                ' last line names the setup to run. That line needs four fields or an exception is
                ' raised.
                Installieren(TargetPath & "\" & IO.Path.GetFileName(Replace(LinkArr(3), "\", "/")))
            End If
            UpdateFiles = True
        Catch ex As Exception
            Try
                tt.Abort()
            Catch
            End Try
            UpdateFiles = False
            MessageBox.Show(m_ErrorMessage & vbCr & ex.Message & vbCr & "Assembly: " & AssemblyName, Application.ProductName)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Starts the given setup with TARGETDIR set to the quoted application folder plus ALLUSERS and
    ''' SETUPRK flags. The Finally block always ends the process, even after a failed start has
    ''' shown its message.
    ''' </summary>
    Public Sub Installieren(ByVal SetupPfad As String)
        Try
            Application.DoEvents()
            Dim MyPr As New System.Diagnostics.Process
            Dim args As String
            args = ""
            Dim StartInform As System.Diagnostics.ProcessStartInfo
            StartInform = New System.Diagnostics.ProcessStartInfo(SetupPfad)
            args = "TARGETDIR=" & Chr(34) & Application.StartupPath & Chr(34)
            args &= " ALLUSERS=True"
            args &= " SETUPRK=True"
            StartInform.Arguments = args
            MyPr.StartInfo = StartInform
            MyPr.Start()
            Application.Exit()
        Catch ex As Exception
            MsgBox("Fehler bei der Installation!" & vbNewLine & ex.Message)
        Finally
            Application.Exit()
            End
        End Try
    End Sub

    ''' <summary>
    ''' Default server folder for the list and for the files it names. Keep the trailing slash,
    ''' since file names are appended directly.
    ''' </summary>
    Private m_RemotePath As String = "https://updates.example/downloads/"
    Public Property RemotePath() As String
        Get
            Return m_RemotePath
        End Get
        Set(ByVal Value As String)
            m_RemotePath = Value
        End Set
    End Property

    ''' <summary>
    ''' File name appended to RemotePath to fetch the list. The local copy is always saved as
    ''' Update.txt whatever this is set to.
    ''' </summary>
    Private m_UpdateFileName As String = "Update.txt"
    Public Property UpdateFileName() As String
        Get
            Return m_UpdateFileName
        End Get
        Set(ByVal Value As String)
            m_UpdateFileName = Value
        End Set
    End Property

    ''' <summary>
    ''' Prefix of the message box UpdateFiles shows when it fails.
    ''' </summary>
    Private m_ErrorMessage As String = "Fehler bei der Verbindung zum Server."
    Public Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
        Set(ByVal Value As String)
            m_ErrorMessage = Value
        End Set
    End Property


    ''' <summary>
    ''' Turns "a.b.c[.d]" into three 5-digit zero-padded blocks. For example, "1.2.3" gives
    ''' "000010000200003" and "1.10.0" gives "000010001000000", so string order matches numeric
    ''' order for parts up to 99999. Fewer than three parts throws.
    ''' </summary>
    Public Function GetVersion(ByVal Version As String) As String
        Dim ver() As String
        ver = Split(Version, ".")
        GetVersion = String.Format("{0:00000}{1:00000}{2:00000}", Int(ver(0)), Int(ver(1)), Int(ver(2)))
    End Function

End Module
