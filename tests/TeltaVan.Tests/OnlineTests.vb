' TeltaVan's online jobs: the program update over HTTPS, licence and help, and the data centre's error path
' (its FTP host is hidden and blank in the code, so no server is reached). The update server (Python's
' http.server over TLS, for www.vendor-app.example mapped to 127.0.0.1 in /etc/hosts) is started by the tests.
<Collection("TeltaVan")>
Public Class OnlineTests

    ''' <summary>
    ''' Number, user name and password for the data centre forms, ending in a comma so the next
    ''' action can follow.
    ''' </summary>
    Private Const Zugang As String = "set:txt_ftpNr=4711,set:txt_username=kunde,set:txt_password=geheim,"

    ' TeltaVan after its first start: the company Muster in Muster.rkdb.
    Private Shared Function Firma() As Program
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        ' The exit dialog saves the new company as Muster, so every online test starts with
        ' Muster.rkdb in place.
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", rc)
        Return tv
    End Function

    ''' <summary>
    ''' Polls the port with up to 50 connection attempts 100 ms apart, about five seconds in all; it
    ''' returns on the first accepted connection, and also returns silently once all attempts have
    ''' failed.
    ''' </summary>
    Private Shared Sub Warte(ByVal port As Integer)
        For i As Integer = 1 To 50
            Try
                ' A completed connect is enough; Using closes the probe connection at once.
                Using c As New System.Net.Sockets.TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ' A Python server on 127.0.0.1; its log is read and dropped.
    Private Shared Function Server(ByVal port As Integer, ByVal script As String, ByVal ParamArray args() As String) As Process
        ' The script follows -c inside double quotes and each argument is quoted the same way, so
        ' neither may contain a double quote; the scripts below use single quotes only.
        Dim info As New ProcessStartInfo("/usr/bin/python3", "-c """ & script & """ " & String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Dim p As Process = Process.Start(info)
        ' Both streams are read asynchronously and no handler keeps the lines, so the server never
        ' stalls on a full pipe.
        p.BeginErrorReadLine()
        p.BeginOutputReadLine()
        ' Returns once the port accepts a connection or the polling has run out.
        Warte(port)
        Return p
    End Function

    Private Shared Function Ordner() As String
        ' GUID format N gives 32 hex digits without dashes, so each call gets a folder of its own.
        Dim d As String = Path.Combine(Path.GetTempPath(), "srv-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    <Fact>
    Public Sub HelpAndNewerProgramAreDownloadedAndTheSetupIsRun()
        Dim tv As Program = Firma()
        Dim web As String = Ordner()
        Dim downloads As String = Path.Combine(web, "downloads")
        Directory.CreateDirectory(downloads)
        ' The setup binary is served under an .msi name, the name that Update.txt announces.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ReisekostenSetup6.exe"), Path.Combine(downloads, "ReisekostenSetup6.msi"))
        ' Semicolon-separated fields: product, version and file name; the version 6.2.0 later
        ' reappears in the folder Updates/Version_6_2_0, with dots turned into underscores.
        File.WriteAllText(Path.Combine(downloads, "Update.txt"), "ReisekostenSetup;6.2.0;ReisekostenSetup6.msi;ReisekostenSetup6.msi" & vbCrLf)
        File.WriteAllText(Path.Combine(downloads, "Reisekosten6.pdf"), "%PDF-1.4")
        Dim rc As Integer
        Dim seen As String
        ' The server is killed in Finally, so port 443 is free again even when Run throws.
        Dim srv As Process = Https(tv, web, "www.vendor-app.example")
        Try
            seen = tv.Run("TeltaVan.exe", "click:bbiHilfeUpdate,click:BarButton_hilfe_hilfe,OK," &
                          "click:BarButton_hilfe_updates,click:btn_check,click:btn_downloadinstall,OK", rc)
        Finally
            srv.Kill()
        End Try
        ' The help PDF is saved into the System folder even though no reader can open it
        ' afterwards.
        Assert.Equal("%PDF-1.4", File.ReadAllText(Program.Data & "/System/Reisekosten6.pdf"))
        Assert.Contains("Kein PDF Reader gefunden!", seen)
        Assert.Contains("Der Download wurde gespeichert:", seen)
        Assert.True(File.Exists(Program.Data & "/Updates/Version_6_2_0/ReisekostenSetup6.msi"))
        Assert.Contains("msiexec: ", seen)
        ' The setup is run through msiexec with the program folder as TARGETDIR.
        Assert.Contains("""TARGETDIR=" & tv.Folder & """ ""ALLUSERS=True"" ""SETUPRK=True""", seen)
    End Sub

    ' An HTTPS server on 127.0.0.1:443 for host (mapped to 127.0.0.1 in /etc/hosts), serving web, with a certificate
    ' that Mono trusts for the user of tv.
    Private Shared Function Https(ByVal tv As Program, ByVal web As String, ByVal host As String) As Process
        Dim cert As String = Path.Combine(web, "cert.pem"), key As String = Path.Combine(web, "key.pem")
        ' A self-signed certificate whose CN and subjectAltName are both host; -nodes leaves the
        ' key without a passphrase, so the server loads it without a prompt.
        Process.Start("openssl", "req -x509 -newkey rsa:2048 -nodes -days 2 -subj /CN=" & host & " -addext subjectAltName=DNS:" & host & " -keyout " & key & " -out " & cert).WaitForExit()
        Dim sync As New ProcessStartInfo("cert-sync", "--user --quiet " & cert) With {.UseShellExecute = False}
        ' With HOME set to the program user's home, cert-sync --user adds the certificate to that
        ' user's Mono trust store, which the program's HTTPS client then accepts.
        sync.EnvironmentVariables("HOME") = tv.Home
        Process.Start(sync).WaitForExit()
        Return Server(443, "import sys,ssl,functools,http.server as h;s=h.ThreadingHTTPServer(('127.0.0.1',443),functools.partial(h.SimpleHTTPRequestHandler,directory=sys.argv[1]));" &
                      "c=ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER);c.load_cert_chain(sys.argv[2],sys.argv[3]);s.socket=c.wrap_socket(s.socket,server_side=True);s.serve_forever()", web, cert, key)
    End Function

    <Fact>
    Public Sub RemoteSupportToolIsDownloadedToSystemAndRunFromThere()
        Dim tv As Program = Firma()
        Dim web As String = Ordner()
        Directory.CreateDirectory(Path.Combine(web, "downloads"))
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pcvisit.exe"), Path.Combine(web, "downloads", "pcvisit.exe"))
        Dim rc As Integer
        Dim seen As String
        ' This server is certified for a different host name than the update test uses, the host
        ' the remote support download is fetched from.
        Dim srv As Process = Https(tv, web, "updates.example")
        Try
            ' wait:1000 gives the started tool a second before the program exits.
            seen = tv.Run("TeltaVan.exe", "click:bbiFernwUpdate,click:BarButton_hilfe_fernbetreuung,wait:1000,exit", rc)
        Finally
            srv.Kill()
        End Try
        ' The file kept in System must be byte for byte the one the server offered.
        Assert.Equal(File.ReadAllBytes(Path.Combine(web, "downloads", "pcvisit.exe")), File.ReadAllBytes(Program.Data & "/System/pcvisit.exe"))
        Assert.Contains("pcvisit: started as ", seen)
        Assert.DoesNotContain("Exception", seen)
    End Sub

    <Fact>
    Public Sub UnreachableServersAreReported()
        Dim tv As Program = Firma()
        Dim rc As Integer
        ' FTP export with access data, the FTP browser, and the update check: each of the three
        ' must fail and be reported.
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarButton_rei_exportftp," & Zugang & "click:btn_ok,OK,click:btn_cancel," &
                                    "click:BarButton_ftp_browser,OK,click:btn_close," &
                                    "click:BarButton_hilfe_updates,click:btn_check,OK,exit", rc)
        ' Splitting on the message and subtracting one counts its occurrences: one from the export
        ' and one from the browser.
        Assert.Equal(2, Split(seen, "Die Verbindung konnte nicht hergestellt werden! Bitte überprüfen Sie Ihre Zugriffsdaten.").Length - 1)
        Assert.Contains("Fehler bei der Verbindung zum Internet! Der Server ist derzeit nicht erreichbar.", seen)
    End Sub

    <Fact>
    Public Sub WrongLicenceKeysAreRefusedAndBuyingAndInfoAreReached()
        Dim tv As Program = Firma()
        Dim rc As Integer
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarButton_hilfe_freischalten,set:txRegName=Max Muster,set:Freischaltcode=ABC,click:cmdOK,OK," &
                                    "set:Freischaltcode=A-B-C-D-E-F,click:cmdOK,No,click:cmdCancel," &
                                    "click:bbiUpdate,OK,click:BarButton_hilfe_ueber,click:SimpleButton1,click:bbiVersInfo,click:btnExit,exit", rc)
        Assert.Contains("MSG|Lizenz|Der Lizenzkey hat die falsche Länge!", seen)
        Assert.Contains("MSG|Lizenz|Der Lizenzkey gilt für eine frühere Version!", seen)
        ' Neither refused key is stored in the licence database.
        Assert.Equal("0", Program.Query(Program.Data & "/System/Lizenz.rkdb", "SELECT COUNT(*) FROM Lizenz"))
        ' Mono hands no URL to a browser: the order page's Process.Start fails as without internet.
        Assert.Contains("Keine Internetverbindung möglich!", seen)
        ' The version info window opened and was closed through its btnExit.
        Assert.Contains("click|btnExit", seen)
    End Sub

End Class
