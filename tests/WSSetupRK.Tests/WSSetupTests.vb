Public Class WSSetupTests
    Implements IClassFixture(Of UpdateServer)

    Private Const Setup As String = "ReisekostenSetup6.msi"
    Private ReadOnly server As UpdateServer

    Public Sub New(ByVal server As UpdateServer)
        Me.server = server
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ReisekostenSetup6.exe"), Path.Combine(server.Downloads, Setup), True)
        File.WriteAllText(Path.Combine(server.Downloads, "Update.txt"), "'Workstation-Setup" & vbCrLf & "ReisekostenSetup;6.1.16;" & Setup & ";" & Setup & vbCrLf)
    End Sub

    Private Function NewClient() As Program
        Return New Program("WSSetupRK.exe", "EncrDeskRep.dll")
    End Function

    <Fact>
    Public Sub DownloadFetchesSetupListedInUpdateTxt()
        Dim client As Program = NewClient()
        Dim rc As Integer
        Dim seen As String = client.Run("WSSetupRK.exe", "Yes,OK,exit", rc)
        Assert.Contains("Möchten Sie das aktuelle Setup jetzt herunterladen?", seen)
        Assert.Contains("Der Download wurde gespeichert", seen)
        Assert.Equal(File.ReadAllBytes(Path.Combine(server.Downloads, Setup)), File.ReadAllBytes(Path.Combine(client.Folder, Setup)))
        Assert.Equal("6.1.16", XDocument.Load(Path.Combine(client.Folder, "WSUpdateVers.xml")).Descendants("Version").Single().Value)
        Assert.Null(client.RegistryValue("LanPath"))
    End Sub

    <Fact>
    Public Sub InstallRunsSetupAndRegistersClient()
        Dim client As Program = NewClient()
        File.Copy(Path.Combine(server.Downloads, Setup), Path.Combine(client.Folder, Setup))
        Dim rc As Integer
        Dim seen As String = client.Run("WSSetupRK.exe", "", rc)
        Assert.Equal(0, rc)
        Assert.Contains("msiexec:", seen)
        Dim lanPath As String = client.RegistryValue("LanPath")
        Assert.False(String.IsNullOrEmpty(lanPath))
        Assert.NotEqual(Path.GetDirectoryName(client.Folder), lanPath)
        Assert.False(String.IsNullOrEmpty(client.RegistryValue("AppVers")))
    End Sub

    <Fact>
    Public Sub RefusedOrFailedDownloadEndsWithoutSetup()
        Dim client As Program = NewClient()
        Dim rc As Integer
        Dim seen As String = client.Run("WSSetupRK.exe", "No,OK", rc)
        Assert.Contains("wird eine " & Setup & " benötigt", seen)
        Assert.False(File.Exists(Path.Combine(client.Folder, Setup)))

        File.Move(Path.Combine(server.Downloads, "Update.txt"), Path.Combine(server.Downloads, "Update.bak"))
        Try
            seen = client.Run("WSSetupRK.exe", "Yes,OK", rc)
        Finally
            File.Move(Path.Combine(server.Downloads, "Update.bak"), Path.Combine(server.Downloads, "Update.txt"))
        End Try
        Assert.Contains("Fehler bei der Verbindung zum Server.", seen)
        Assert.False(File.Exists(Path.Combine(client.Folder, Setup)))
        Assert.Null(client.RegistryValue("LanPath"))
    End Sub

End Class
