' TeltaVan's online jobs: the data centre over FTP, the program update over HTTPS, licence and help.
' The FTP server (pyftpdlib) and the update server (Python's http.server over TLS, for www.vendor-app.example
' mapped to 127.0.0.1 in /etc/hosts) run on this machine, started by the tests.
<Collection("TeltaVan")>
Public Class OnlineTests

    ' The data-centre accounts as the forms build them: their fixed parts are what crypto makes of the hidden
    ' ciphertexts under its placeholder key.
    Private Shared ReadOnly Kunde As String = New TeltaVan.crypto().Decrypt("rKOryOsCLYA=") & "-rk-kunde"
    Private Shared ReadOnly SupportUser As String = New TeltaVan.crypto().Decrypt("")
    Private Shared ReadOnly SupportPwd As String = New TeltaVan.crypto().Decrypt("<ENCRYPTED_FTP_PASSWORD>")
    Private Const Zugang As String = "set:txt_ftpNr=4711,set:txt_username=kunde,set:txt_password=geheim,"
    Private Const Muster As String = Program.Data & "/Muster.rkdb"

    ' TeltaVan after its first start: the company Muster in Muster.rkdb.
    Private Shared Function Firma() As Program
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", rc)
        Return tv
    End Function

    Private Shared Sub Warte(ByVal port As Integer)
        For i As Integer = 1 To 50
            Try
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
        Dim info As New ProcessStartInfo("/usr/bin/python3", "-c """ & script & """ " & String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        Dim p As Process = Process.Start(info)
        p.BeginErrorReadLine()
        p.BeginOutputReadLine()
        Warte(port)
        Return p
    End Function

    ' pyftpdlib serving folder with the given accounts (user, password, ...).
    Private Shared Function FtpServer(ByVal folder As String, ByVal ParamArray konten() As String) As Process
        Return Server(2121, "import sys;from pyftpdlib import authorizers,handlers,servers;a=authorizers.DummyAuthorizer();" &
                      "[a.add_user(sys.argv[i],sys.argv[i+1],sys.argv[1],perm='elradfmw') for i in range(2,len(sys.argv),2)];" &
                      "handlers.FTPHandler.authorizer=a;servers.FTPServer(('127.0.0.1',2121),handlers.FTPHandler).serve_forever()", {folder}.Concat(konten).ToArray())
    End Function

    Private Shared Function Ordner() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "srv-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ' A settings file of the data centre: the company database with one cost centre, zipped by the program's ZipLib.
    Private Shared Sub Einstellungsdatei(ByVal ftp As String, ByVal name As String, ByVal kostenstelle As String, ByVal version As String)
        Dim rke As String = Path.Combine(Path.GetTempPath(), name & ".rke")
        File.Copy(Muster, rke, True)
        Program.Query(rke, "DELETE FROM Kost1; INSERT INTO Kost1 (Bez, KstNr) VALUES ('" & kostenstelle & "', '1'); UPDATE Optionen SET DBVersion='" & version & "'")
        Directory.CreateDirectory(Path.Combine(ftp, "settings"))
        Assert.True(TeltaVan.ZipLib.CreateArchive(Path.Combine(ftp, "settings", name & ".zip"), rke))
        File.Delete(rke)
    End Sub

    <Fact>
    Public Sub TripsMasterDataAndCompanyAreUploadedToTheDataCentre()
        Dim tv As Program = Firma()
        Program.Query(Muster, "INSERT INTO Reisen (ReiseID, Reisender, x_status, BeginnDatum, EndeDatum, x_Buchungsmonat) VALUES (1, 'Max Muster', 'abgeschlossen', '2024-03-04 00:00:00', '2024-03-05 00:00:00', '2024-03-01 00:00:00')")
        Dim ftp As String = Ordner()
        Dim rc As Integer
        Dim seen As String
        Dim srv As Process = FtpServer(ftp, Kunde, "geheim", SupportUser, SupportPwd)
        Try
            seen = tv.Run("TeltaVan.exe", "click:BarButton_rei_exportftp," & Zugang & "set:Monat=,set:Mitarbeiter=,click:btn_ok,Yes,OK," &
                          "click:bbiExportCloud,click:btn_export,OK," &
                          "click:BarButton_hilfe_firmasenden,click:btn_ok,Yes,OK,exit", rc)
        Finally
            srv.Kill()
        End Try
        Assert.Contains("Es wurden 1 Reise erfolgreich zum Rechenzentrum übertragen.", seen)
        Assert.Contains("Die Stammdaten wurden erfolgreich übertragen", seen)
        Assert.Contains("Datenbank: 'Muster' wurde erfolgreich an das solvero Rechenzentrum übertragen.", seen)
        Dim files As String() = Directory.GetFiles(ftp).Select(AddressOf Path.GetFileName).ToArray()
        Assert.Single(files, Function(f) f.EndsWith("-Muster-Administrator.zip"))
        Assert.Single(files, Function(f) f.StartsWith("Stammdaten-rk-"))
        Assert.Single(files, Function(f) f.EndsWith("-Support-rk-Muster.zip"))
        Assert.Equal("1", Program.Query(Muster, "SELECT exportiert FROM Reisen WHERE ReiseID=1"))
        Assert.Equal("kunde", Program.Query(Muster, "SELECT Wert FROM Einstellungen WHERE Einstellung='FTPUser'"))
    End Sub

    <Fact>
    Public Sub SettingsOfTheDataCentreAreImportedAndCheckedAtStart()
        Dim tv As Program = Firma()
        Dim ftp As String = Ordner()
        Dim version As String = Program.Query(Muster, "SELECT DBVersion FROM Optionen")
        Einstellungsdatei(ftp, "2025-02-02-1030-Muster", "Vertrieb", version)
        Dim rc As Integer
        Dim seen, start As String
        Dim srv As Process = FtpServer(ftp, Kunde, "geheim")
        Try
            seen = tv.Run("TeltaVan.exe", "click:BarButton_ftp_einstellungen," & Zugang & "click:btn_ok,Yes,exit", rc)
            Assert.Equal("Vertrieb", Program.Query(Muster, "SELECT Bez FROM Kost1"))
            ' A newer file of another version: the check at start offers it, the import refuses it.
            File.Delete(Path.Combine(ftp, "settings", "2025-02-02-1030-Muster.zip"))
            Einstellungsdatei(ftp, "2025-03-02-1030-Muster", "Einkauf", "00005.00000.00000")
            start = tv.Run("TeltaVan.exe", "click:btn_ok,OK,exit", rc)
        Finally
            srv.Kill()
        End Try
        Assert.Contains("Möchten Sie den Import jetzt starten?", seen)
        Assert.Equal("02.02.2025 10:30:00", Program.Query(Muster, "SELECT Wert FROM Einstellungen WHERE Einstellung='FTPLetzteEinstellungen'"))
        Assert.Contains("mit einer anderen Version der Reisekostenabrechnung erstellt", start)
        Assert.Equal("Vertrieb", Program.Query(Muster, "SELECT Bez FROM Kost1"))
    End Sub

    <Fact>
    Public Sub HelpAndNewerProgramAreDownloadedAndTheSetupIsRun()
        Dim tv As Program = Firma()
        Dim web As String = Ordner()
        Dim downloads As String = Path.Combine(web, "downloads")
        Directory.CreateDirectory(downloads)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ReisekostenSetup6.exe"), Path.Combine(downloads, "ReisekostenSetup6.msi"))
        File.WriteAllText(Path.Combine(downloads, "Update.txt"), "ReisekostenSetup;6.2.0;ReisekostenSetup6.msi;ReisekostenSetup6.msi" & vbCrLf)
        File.WriteAllText(Path.Combine(downloads, "Reisekosten6.pdf"), "%PDF-1.4")
        ' The update server's certificate, trusted by Mono for this user.
        Dim cert As String = Path.Combine(web, "cert.pem"), key As String = Path.Combine(web, "key.pem")
        Process.Start("openssl", "req -x509 -newkey rsa:2048 -nodes -days 2 -subj /CN=www.vendor-app.example -addext subjectAltName=DNS:www.vendor-app.example -keyout " & key & " -out " & cert).WaitForExit()
        Dim sync As New ProcessStartInfo("cert-sync", "--user --quiet " & cert) With {.UseShellExecute = False}
        sync.EnvironmentVariables("HOME") = tv.Home
        Process.Start(sync).WaitForExit()
        Dim rc As Integer
        Dim seen As String
        Dim srv As Process = Server(443, "import sys,ssl,functools,http.server as h;s=h.ThreadingHTTPServer(('127.0.0.1',443),functools.partial(h.SimpleHTTPRequestHandler,directory=sys.argv[1]));" &
                                      "c=ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER);c.load_cert_chain(sys.argv[2],sys.argv[3]);s.socket=c.wrap_socket(s.socket,server_side=True);s.serve_forever()", web, cert, key)
        Try
            seen = tv.Run("TeltaVan.exe", "click:bbiHilfeUpdate,click:BarButton_hilfe_hilfe,OK," &
                          "click:BarButton_hilfe_updates,click:btn_check,click:btn_downloadinstall,Yes,OK", rc)
        Finally
            srv.Kill()
        End Try
        Assert.Equal("%PDF-1.4", File.ReadAllText(Program.Data & "/System/Reisekosten6.pdf"))
        Assert.Contains("Kein PDF Reader gefunden!", seen)
        Assert.Contains("Der Download wurde gespeichert:", seen)
        Assert.True(File.Exists(Program.Data & "/Updates/Version_6_2_0/ReisekostenSetup6.msi"))
        Assert.Contains("msiexec: ", seen)
        Assert.Contains("""TARGETDIR=" & tv.Folder & """ ""ALLUSERS=True"" ""SETUPRK=True""", seen)
    End Sub

    <Fact>
    Public Sub UnreachableServersAreReported()
        Dim tv As Program = Firma()
        Dim rc As Integer
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarButton_rei_exportftp," & Zugang & "click:btn_ok,OK,click:btn_cancel," &
                                    "click:BarButton_ftp_browser,OK,click:btn_close," &
                                    "click:BarButton_hilfe_updates,click:btn_check,OK,exit", rc)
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
        Assert.Equal("0", Program.Query(Program.Data & "/System/Lizenz.rkdb", "SELECT COUNT(*) FROM Lizenz"))
        ' Mono hands no URL to a browser: the order page's Process.Start fails as without internet.
        Assert.Contains("Keine Internetverbindung möglich!", seen)
        Assert.Contains("click|btnExit", seen)
    End Sub

End Class
