' WSSetupRK as the install lays it (alone, in TeltaVan's data folder's System directory) and as TeltaVan starts it.
<Collection("TeltaVan")>
Public Class WSSetupTests
    Implements IClassFixture(Of UpdateServer)

    Private Const Setup As String = "ReisekostenSetup6.msi"
    Private ReadOnly server As UpdateServer

    Public Sub New(ByVal server As UpdateServer)
        Me.server = server
        ' xUnit builds a new instance for each test while the UpdateServer fixture is shared, so
        ' the copy overwrites (True) the setup left by an earlier test instead of failing.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ReisekostenSetup6.exe"), Path.Combine(server.Downloads, Setup), True)
        ' Update.txt lists the setup with version 6.1.16; that version must reappear in
        ' WSUpdateVers.xml after a download and is newer than the 6.1.9 used in the
        ' workstation-update test.
        File.WriteAllText(Path.Combine(server.Downloads, "Update.txt"), "'Workstation-Setup" & vbCrLf & "ReisekostenSetup;6.1.16;" & Setup & ";" & Setup & vbCrLf)
    End Sub

    Private Function NewClient() As Program
        Dim client As New Program("WSSetupRK.exe")
        ' The server's Trust is applied to the new client's home before any run.
        server.Trust(client.Home)
        Return client
    End Function

    <Fact>
    Public Sub DownloadFetchesSetupListedInUpdateTxt()
        Dim client As Program = NewClient()
        Dim rc As Integer
        Dim seen As String = client.Run("WSSetupRK.exe", "Yes,OK,exit", rc)
        Assert.Contains("Möchten Sie das aktuelle Setup jetzt herunterladen?", seen)
        Assert.Contains("Der Download wurde gespeichert", seen)
        ' Comparing the bytes shows the download is complete, not merely present.
        Assert.Equal(File.ReadAllBytes(Path.Combine(server.Downloads, Setup)), File.ReadAllBytes(Path.Combine(client.Folder, Setup)))
        Assert.Equal("6.1.16", XDocument.Load(Path.Combine(client.Folder, "WSUpdateVers.xml")).Descendants("Version").Single().Value)
        ' Downloading alone registers no LanPath; only the install sets it.
        Assert.Null(client.RegistryValue("LanPath"))
    End Sub

    <Fact>
    Public Sub InstallRunsSetupAndRegistersTheDataFolderThatTeltaVanThenStartsOn()
        Dim tv As Program = Program.Installed()
        ' WSSetupRK is started from the data folder's System directory, so the setup and
        ' Driver.exe must sit there first.
        File.Copy(Path.Combine(server.Downloads, Setup), Program.Data & "/System/" & Setup)
        File.Copy(Path.Combine(tv.Folder, "Driver.exe"), Program.Data & "/System/Driver.exe")
        Dim rc As Integer
        ' The script is empty, so no dialog gets an answer; the run must end on its own with code
        ' 0.
        Dim seen As String = tv.Run("WSSetupRK.exe", "", rc, "", Program.Data & "/System")
        Assert.Equal(0, rc)
        Assert.Contains("msiexec:", seen)
        ' LanPath and AppVers are stored encrypted with TeltaVan's crypto, so they are decrypted
        ' before comparing.
        Assert.Equal(Program.Data, New TeltaVan.crypto().Decrypt(tv.RegistryValue("LanPath")))
        Assert.Equal("1", New TeltaVan.crypto().Decrypt(tv.RegistryValue("AppVers")))
        ' the network start on that path: the first company is made there, the main window closed and the company saved
        seen = tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", rc)
        Assert.DoesNotContain("Fehler", seen)
        Assert.Equal("Muster GmbH", Program.Query(Program.Data & "/Muster.rkdb", "SELECT Wert FROM Einstellungen WHERE Einstellung='FirmendatenFirma'"))
    End Sub

    <Fact>
    Public Sub WorkstationUpdateOfTeltaVanRunsWSSetupRKToFetchTheSetup()
        Dim tv As Program = Program.Installed()
        server.Trust(tv.Home)
        File.WriteAllText(Program.Data & "/System/" & Setup, "alt")
        ' The tiny placeholder setup and the older recorded version, 6.1.9 against the server's
        ' 6.1.16, make TeltaVan demand a workstation update.
        File.WriteAllText(Program.Data & "/System/WSUpdateVers.xml", "<NewDataSet><Table1><Version>6.1.9</Version></Table1></NewDataSet>")
        ' WSSetupRK, started by TeltaVan and not driven, is ended once it has the setup (it then shows where it saved it)
        Dim fetched = Threading.Tasks.Task.Run(Function() tv.EndStarted("WSSetupRK.exe", Function() File.ReadAllBytes(Program.Data & "/System/" & Setup).Length = New FileInfo(Path.Combine(server.Downloads, Setup)).Length))
        Dim rc As Integer
        ' The extra Yes, beyond a plain first start, accepts the workstation update.
        Dim seen As String = tv.Run("TeltaVan.exe", "OK,Yes,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", rc)
        Assert.True(fetched.Result)
        Assert.Contains("MSG|Workstation-Update|Ihr Workstation-Setup muss aktualisiert werden!", seen)
        Assert.Equal(File.ReadAllBytes(Path.Combine(server.Downloads, Setup)), File.ReadAllBytes(Program.Data & "/System/" & Setup))
        Assert.True(File.Exists(Program.Data & "/Muster.rkdb"))
    End Sub

    <Fact>
    Public Sub RefusedOrFailedDownloadEndsWithoutSetup()
        Dim client As Program = NewClient()
        Dim rc As Integer
        ' No refuses the download, and OK confirms the notice that the setup is needed.
        Dim seen As String = client.Run("WSSetupRK.exe", "No,OK", rc)
        Assert.Contains("wird eine " & Setup & " benötigt", seen)
        Assert.False(File.Exists(Path.Combine(client.Folder, Setup)))

        ' Hiding Update.txt makes the download fail. Finally restores it even if the run throws,
        ' because later tests share the fixture's downloads.
        File.Move(Path.Combine(server.Downloads, "Update.txt"), Path.Combine(server.Downloads, "Update.bak"))
        Try
            seen = client.Run("WSSetupRK.exe", "Yes,OK", rc)
        Finally
            File.Move(Path.Combine(server.Downloads, "Update.bak"), Path.Combine(server.Downloads, "Update.txt"))
        End Try
        Assert.Contains("Fehler bei der Verbindung zum Server.", seen)
        Assert.False(File.Exists(Path.Combine(client.Folder, Setup)))
        ' A failed download must not register a data folder either.
        Assert.Null(client.RegistryValue("LanPath"))
    End Sub

End Class
