' Test helpers: a program of the build, run by the test driver (tests/Driver) as its user would run it,
' in a folder of its own with its own registry (HOME), and the local HTTP server that stands for the
' update server updates.example (mapped to 127.0.0.1 in /etc/hosts by tests/run.sh), over TLS.
Public Class Program

    Public ReadOnly Folder As String
    Public ReadOnly Home As String
    Public ReadOnly Machine As String
    ' The data folder of TeltaVan (CommonApplicationData under Mono is /usr/share), shared by all its tests.
    Public Const Data As String = "/usr/share/JalsaVel/Reisekosten"

    Public Sub New(ByVal ParamArray files() As String)
        Dim root As String = Path.Combine(Path.GetTempPath(), "tv-" & Guid.NewGuid().ToString("N"))
        Folder = Path.Combine(root, "app")
        Home = Path.Combine(root, "home")
        Machine = Path.Combine(root, "machine")
        Directory.CreateDirectory(Folder)
        Directory.CreateDirectory(Home)
        For Each f As String In files.Concat({"Driver.exe"})
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), Path.Combine(Folder, f))
        Next
    End Sub

    ' TeltaVan laid out by the install stand-in, as the README installs it, on an empty data folder.
    Public Shared Function Installed() As Program
        Dim p As New Program()
        For Each d As String In Directory.GetDirectories(Path.GetDirectoryName(Data))
            Directory.Delete(d, True)
        Next
        Dim repo As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(repo, "Reisekosten.slnx"))
            repo = Path.GetDirectoryName(repo.TrimEnd("/"c))
        Loop
        Dim info As New ProcessStartInfo("bash", "stubs/Installer/install.sh TARGETDIR=" & p.Folder) With {.WorkingDirectory = repo, .UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("HOME") = p.Home
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = p.Machine
        Dim install As Process = Process.Start(info)
        install.StandardOutput.ReadToEnd()
        install.WaitForExit()
        Assert.Equal(0, install.ExitCode)
        Return p
    End Function

    ' An answer of sqlite3 (each .rkdb is an SQLite file) to a query on a database of the program.
    Public Shared Function Query(ByVal database As String, ByVal sql As String) As String
        Dim info As New ProcessStartInfo("sqlite3", """" & database & """ """ & sql & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim p As Process = Process.Start(info)
        Dim answer As String = p.StandardOutput.ReadToEnd().Trim()
        p.WaitForExit()
        Return answer
    End Function

    ' Runs exe through the driver with the user's actions; returns what the driver saw (message boxes, clicks). The
    ' driver runs from the program's folder: this program's, or another one it was copied into.
    Public Function Run(ByVal exe As String, ByVal actions As String, ByRef exitCode As Integer, Optional ByVal arguments As String = "", Optional ByVal inFolder As String = Nothing) As String
        Dim info As New ProcessStartInfo("mono", "Driver.exe " & arguments)
        info.WorkingDirectory = If(inFolder, Folder)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.EnvironmentVariables("HOME") = Home
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = Machine
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("PROGRAM") = exe
        info.EnvironmentVariables("ACTIONS") = actions
        Dim p As Process = Process.Start(info)
        Dim output As Threading.Tasks.Task(Of String) = p.StandardOutput.ReadToEndAsync()
        If Not p.WaitForExit(180000) Then p.Kill()
        p.WaitForExit()
        exitCode = p.ExitCode
        Return output.Result
    End Function

    ' A program that a run started by itself and that no driver acts in (found by its name and this HOME): ended once
    ' done() holds, or after a minute; returns whether done() held.
    Public Function EndStarted(ByVal exe As String, ByVal done As Func(Of Boolean)) As Boolean
        Dim held As Boolean = False
        For i As Integer = 1 To 120
            Threading.Thread.Sleep(500)
            Try
                held = done()
            Catch ' what done() reads may be written just then
            End Try
            If held Then Exit For
        Next
        For Each d As String In Directory.GetDirectories("/proc").Where(Function(x) Char.IsDigit(Path.GetFileName(x)(0)))
            Try
                If File.ReadAllText(d & "/cmdline").Contains(exe) AndAlso File.ReadAllText(d & "/environ").Contains("HOME=" & Home & vbNullChar) Then Process.GetProcessById(CInt(Path.GetFileName(d))).Kill()
            Catch
            End Try
        Next
        Return held
    End Function

    ' A value the program wrote to its registry (Mono keeps it in files: HKEY_CURRENT_USER under HOME,
    ' HKEY_LOCAL_MACHINE under MONO_REGISTRY_PATH).
    Public Function RegistryValue(ByVal name As String) As String
        For Each f As String In {Home, Machine}.Where(AddressOf Directory.Exists).SelectMany(Function(d) Directory.GetFiles(d, "values.xml", SearchOption.AllDirectories))
            Dim v = XDocument.Load(f).Descendants("value").FirstOrDefault(Function(x) String.Equals(x.@name, name, StringComparison.OrdinalIgnoreCase))
            If v IsNot Nothing Then Return v.Value
        Next
        Return Nothing
    End Function

End Class

Public Class UpdateServer
    Implements IDisposable

    Public ReadOnly Downloads As String
    Private ReadOnly server As Process
    Private ReadOnly cert As String

    Public Sub New()
        Dim root As String = Path.Combine(Path.GetTempPath(), "srv-" & Guid.NewGuid().ToString("N"))
        Downloads = Path.Combine(root, "downloads")
        Directory.CreateDirectory(Downloads)
        cert = Path.Combine(root, "cert.pem")
        Dim key As String = Path.Combine(root, "key.pem")
        Process.Start("openssl", "req -x509 -newkey rsa:2048 -nodes -days 2 -subj /CN=updates.example -addext subjectAltName=DNS:updates.example -keyout " & key & " -out " & cert).WaitForExit()
        server = Process.Start(New ProcessStartInfo("python3", "-c ""import sys,ssl,functools,http.server as h;s=h.ThreadingHTTPServer(('127.0.0.1',443),functools.partial(h.SimpleHTTPRequestHandler,directory=sys.argv[1]));" &
                               "c=ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER);c.load_cert_chain(sys.argv[2],sys.argv[3]);s.socket=c.wrap_socket(s.socket,server_side=True);s.serve_forever()"" " & root & " " & cert & " " & key) With {.UseShellExecute = False, .RedirectStandardError = True})
        For i As Integer = 1 To 50
            Try
                Using c As New System.Net.Sockets.TcpClient("127.0.0.1", 443)
                    Exit For
                End Using
            Catch
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ' Mono trusts the server's certificate for the user whose HOME this is.
    Public Sub Trust(ByVal home As String)
        Dim sync As New ProcessStartInfo("cert-sync", "--user --quiet " & cert) With {.UseShellExecute = False}
        sync.EnvironmentVariables("HOME") = home
        Process.Start(sync).WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub

End Class
