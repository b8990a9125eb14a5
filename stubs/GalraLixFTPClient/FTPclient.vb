' Stands in for the GalraLixFTPClient library: FTPclient, FTPdirectory and FTPfileInfo on System.Net.FtpWebRequest.
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Namespace Global.GalraLixFTPClient.Utilities.FTP
    Public Class FTPclient
        Private ReadOnly _host As String
        Private ReadOnly _user As String
        Private ReadOnly _password As String
        Public Property UsePassive As Boolean = True

        ' Upload progress in percent.
        Public Event StatusChange(ByVal status As Integer)
        ' Download progress in percent.
        Public Event StatusChangeDownload(ByVal status As Integer)

        Public Sub New(ByVal Hostname As String, ByVal Username As String, ByVal Password As String)
            _host = Hostname
            _user = Username
            _password = Password
        End Sub

        Public Function ListDirectory(Optional ByVal directory As String = "") As List(Of String)
            Dim result As New List(Of String)
            For Each line In ReadLines(Request(DirUri(directory), WebRequestMethods.Ftp.ListDirectory))
                If line <> "" Then result.Add(line)
            Next
            Return result
        End Function

        Public Function ListDirectoryDetail(Optional ByVal directory As String = "") As FTPdirectory
            Dim path = "/" & directory.Trim("/"c)
            If path <> "/" Then path &= "/"
            Return New FTPdirectory(ReadLines(Request(DirUri(directory), WebRequestMethods.Ftp.ListDirectoryDetails)), path)
        End Function

        Public Function Upload(ByVal localFilename As String, Optional ByVal targetFilename As String = "") As Boolean
            Dim fi As New FileInfo(localFilename)
            If Not fi.Exists Then Throw New FileNotFoundException("Datei nicht gefunden: " & localFilename, localFilename)
            If targetFilename = "" Then targetFilename = fi.Name
            Dim req = Request(FileUri(targetFilename), WebRequestMethods.Ftp.UploadFile)
            req.ContentLength = fi.Length
            Using src = fi.OpenRead(), dst = req.GetRequestStream()
                Copy(src, dst, fi.Length, False)
            End Using
            req.GetResponse().Close()
            Return True
        End Function

        Public Function Download(ByVal sourceFilename As String, ByVal localFilename As String, Optional ByVal PermitOverwrite As Boolean = False) As Boolean
            If File.Exists(localFilename) AndAlso Not PermitOverwrite Then Throw New ApplicationException("Die Datei " & localFilename & " existiert bereits.")
            ' The size for the progress comes from the listing: servers refuse SIZE in ASCII mode, which Mono's FtpWebRequest sends it in.
            Dim entry = FindEntry(sourceFilename)
            Dim total As Long = If(entry Is Nothing, 0L, entry.Size)
            Using resp = Request(FileUri(sourceFilename), WebRequestMethods.Ftp.DownloadFile).GetResponse(), src = resp.GetResponseStream(), dst As New FileStream(localFilename, FileMode.Create)
                Copy(src, dst, total, True)
            End Using
            Return True
        End Function

        Public Function FtpFileExists(ByVal filename As String) As Boolean
            Return FindEntry(filename) IsNot Nothing
        End Function

        Private Function FindEntry(ByVal filename As String) As FTPfileInfo
            Dim p = filename.Replace("\", "/").TrimStart("/"c)
            Dim i = p.LastIndexOf("/"c)
            Dim name = p.Substring(i + 1)
            Dim dir As FTPdirectory
            Try
                dir = ListDirectoryDetail(If(i < 0, "", p.Substring(0, i)))
            Catch ex As WebException When TypeOf ex.Response Is FtpWebResponse AndAlso CType(ex.Response, FtpWebResponse).StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable
                Return Nothing
            End Try
            For Each f In dir.GetFiles("")
                If f.Filename = name Then Return f
            Next
            Return Nothing
        End Function

        Private Sub Copy(ByVal src As Stream, ByVal dst As Stream, ByVal total As Long, ByVal download As Boolean)
            Dim buf(8191) As Byte
            Dim done As Long = 0, last As Integer = -1
            Do
                Dim n = src.Read(buf, 0, buf.Length)
                If n <= 0 Then Exit Do
                dst.Write(buf, 0, n)
                done += n
                Dim pct = If(total > 0, CInt(Math.Min(100, done * 100 \ total)), 0)
                If pct <> last Then
                    last = pct
                    If download Then RaiseEvent StatusChangeDownload(pct) Else RaiseEvent StatusChange(pct)
                End If
            Loop
            If last <> 100 Then
                If download Then RaiseEvent StatusChangeDownload(100) Else RaiseEvent StatusChange(100)
            End If
        End Sub

        Private Function BaseUri() As String
            Dim h = _host.Trim().TrimEnd("/"c)
            If Not h.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase) Then h = "ftp://" & h
            Return h & "/"
        End Function

        Private Function FileUri(ByVal path As String) As String
            Return BaseUri() & path.Replace("\", "/").TrimStart("/"c)
        End Function

        Private Function DirUri(ByVal path As String) As String
            Dim p = path.Replace("\", "/").Trim("/"c)
            Return BaseUri() & If(p = "", "", p & "/")
        End Function

        Private Function Request(ByVal uri As String, ByVal method As String) As FtpWebRequest
            Dim req = CType(WebRequest.Create(uri), FtpWebRequest)
            req.Method = method
            req.Credentials = New NetworkCredential(_user, _password)
            req.UsePassive = UsePassive
            req.UseBinary = True
            req.KeepAlive = False
            Return req
        End Function

        Private Shared Function ReadLines(ByVal req As FtpWebRequest) As List(Of String)
            Dim lines As New List(Of String)
            Using resp = req.GetResponse(), r As New StreamReader(resp.GetResponseStream())
                Do
                    Dim l = r.ReadLine()
                    If l Is Nothing Then Exit Do
                    lines.Add(l.TrimEnd())
                Loop
            End Using
            Return lines
        End Function
    End Class

    Public Class FTPdirectory
        Inherits List(Of FTPfileInfo)

        Public Sub New()
        End Sub

        Friend Sub New(ByVal lines As List(Of String), ByVal path As String)
            For Each line In lines
                Dim f = FTPfileInfo.Parse(line, path)
                If f IsNot Nothing AndAlso f.Filename <> "." AndAlso f.Filename <> ".." Then Add(f)
            Next
        End Sub

        ' The files (no directories) whose extension is ext; "" gives all files.
        Public Function GetFiles(Optional ByVal ext As String = "") As FTPdirectory
            Dim result As New FTPdirectory
            For Each f In Me
                If f.FileType = FTPfileInfo.DirectoryEntryTypes.File AndAlso (ext = "" OrElse String.Equals(f.Extension, ext.TrimStart("."c), StringComparison.OrdinalIgnoreCase)) Then result.Add(f)
            Next
            Return result
        End Function
    End Class

    Public Class FTPfileInfo
        Public Enum DirectoryEntryTypes
            File
            Directory
        End Enum

        Private Shared ReadOnly UnixLine As New Regex("^([\-dl])[rwxsStT\-]{9}\S*\s+\d+\s+\S+\s+\S+\s+(\d+)\s+(\w{3}\s+\d+\s+[\d:]+)\s+(.+)$")
        Private Shared ReadOnly DosLine As New Regex("^(\d{2}-\d{2}-\d{2,4}\s+\d{2}:\d{2}[AP]M)\s+(<DIR>|\d+)\s+(.+)$", RegexOptions.IgnoreCase)

        Public ReadOnly Property Filename As String
        Public ReadOnly Property Path As String
        Public ReadOnly Property Size As Long
        Public ReadOnly Property FileType As DirectoryEntryTypes
        Public ReadOnly Property FileDateTime As String

        Private Sub New(ByVal name As String, ByVal path As String, ByVal size As Long, ByVal type As DirectoryEntryTypes, ByVal stamp As String)
            Filename = name
            Me.Path = path
            Me.Size = size
            FileType = type
            FileDateTime = stamp
        End Sub

        Public ReadOnly Property FullName As String
            Get
                Return Path & Filename
            End Get
        End Property

        Public ReadOnly Property Extension As String
            Get
                Dim i = Filename.LastIndexOf("."c)
                Return If(i >= 0, Filename.Substring(i + 1), "")
            End Get
        End Property

        Friend Shared Function Parse(ByVal line As String, ByVal path As String) As FTPfileInfo
            Dim m = UnixLine.Match(line)
            If m.Success Then
                Dim name = m.Groups(4).Value
                If m.Groups(1).Value = "l" AndAlso name.Contains(" -> ") Then name = name.Substring(0, name.IndexOf(" -> "))
                Return New FTPfileInfo(name, path, CLng(m.Groups(2).Value), If(m.Groups(1).Value = "d", DirectoryEntryTypes.Directory, DirectoryEntryTypes.File), m.Groups(3).Value)
            End If
            m = DosLine.Match(line)
            If m.Success Then
                Dim isDir = m.Groups(2).Value.ToUpperInvariant() = "<DIR>"
                Return New FTPfileInfo(m.Groups(3).Value, path, If(isDir, 0L, CLng(m.Groups(2).Value)), If(isDir, DirectoryEntryTypes.Directory, DirectoryEntryTypes.File), m.Groups(1).Value)
            End If
            Return Nothing
        End Function
    End Class
End Namespace
