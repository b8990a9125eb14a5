' Company files and data exchange in TeltaVan, each from the main window as its user reaches it.
<Collection("TeltaVan")>
Public Class ExchangeTests

    ''' <summary>
    ''' Every script ends with this: the exit button, then btnNein in the question that follows.
    ''' </summary>
    Private Const Quit As String = "click:AppMenu_btnBeenden,click:btnNein"
    ''' <summary>
    ''' The Muster company file that Muster() creates in the program's data folder.
    ''' </summary>
    Private Shared ReadOnly Company As String = Program.Data & "/Muster.rkdb"

    ' Installed, first start made the company Muster (Muster GmbH) and ended.
    Private Shared Function Muster() As Program
        Dim tv As Program = Program.Installed()
        ' Script steps are comma separated: click: and set: name a control, bare OK/Yes/No answer
        ' the open message box, wait: pauses for milliseconds; the 0 given for the exit code is
        ' thrown away.
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", 0)
        Return tv
    End Function

    Private Shared Function Setting(ByVal db As String, ByVal name As String) As String
        ' The name is pasted into the SQL between quotes; the callers pass only fixed setting
        ' names.
        Return Program.Query(db, "SELECT Wert FROM Einstellungen WHERE Einstellung='" & name & "'")
    End Function

    ' A new folder beside the data folder (Mono's folder dialog finds paths there).
    Private Shared Function NewFolder() As String
        Dim d As String = Path.Combine(Path.GetDirectoryName(Program.Data), "tvx-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    <Fact>
    Public Sub NewOpenSaveAsCompactAndReloadCompanies()
        Dim tv As Program = Muster()
        Dim rc As Integer
        ' Makes Zweite, opens Muster again (the wait gives it time to load), saves it as Kopie,
        ' then repairs and reloads; each OK closes the message that follows.
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarButton_Dat_neu,set:txt_name=Zweite,click:btn_ok,set:Firma=Zweite GmbH,click:btn_ok," &
            "click:BarButton_Dat_open,set:ListBoxControl1=Muster,click:btn_ok,wait:1500," &
            "click:BarButton_Dat_saveas,set:txt_name=Kopie,click:btn_ok,OK,click:BarButton_einstell_repair,OK,click:BarLargeButton_reload,OK," & Quit, rc)
        Assert.Equal(0, rc)
        ' seen holds what the program showed, so any exception text that appeared fails the test.
        Assert.DoesNotContain("Exception", seen)
        Assert.Contains("Firma erfolgreich gespeichert!", seen)
        Assert.Contains("Datenbank wurde erfogreich komprimiert/gespeichert!", seen)
        Assert.Contains("Ihre Daten wurden erfolgreich erneuert!", seen)
        ' the new company comes from the template, brought to the program's DB version
        Assert.Equal("Zweite GmbH", Setting(Program.Data & "/Zweite.rkdb", "FirmendatenFirma"))
        Assert.Equal("00006.00001.00016", Program.Query(Program.Data & "/Zweite.rkdb", "SELECT DBVersion FROM Optionen"))
        Assert.True(File.Exists(Program.Data & "/Mandant/Zweite.lnk"))
        ' The new company was named, so no Neu.rkdb is left behind, unlike the unnamed exit at the
        ' end of this class.
        Assert.False(File.Exists(Program.Data & "/Neu.rkdb"))
        ' saved as: a copy of the opened company, which becomes the current one
        Assert.Equal("Muster GmbH", Setting(Program.Data & "/Kopie.rkdb", "FirmendatenFirma"))
        Assert.Contains("Kopie ", File.ReadAllText(Program.Data & "/Mandant/Kopie.lnk"))
        ' Recent1 holds the path of the last company, so it ends with its name.
        Assert.EndsWith("Kopie", tv.RegistryValue("Recent1"))
        ' Repairing leaves no temporary *_tmp.rkdb file.
        Assert.Empty(Directory.GetFiles(Program.Data, "*_tmp.rkdb"))
    End Sub

    <Fact>
    Public Sub CommandLineStartsTheNamedCompanyAndRefusesAMissingOne()
        Dim tv As Program = Muster()
        File.Copy(Company, Program.Data & "/Zweite.rkdb")
        Dim rc As Integer
        ' The extra argument is the command line: company name, then data folder.
        tv.Run("TeltaVan.exe", Quit, rc, "Zweite " & Program.Data)
        Assert.Equal(0, rc)
        Assert.EndsWith("Zweite", tv.RegistryValue("Recent1"))
        ' A missing company is refused with a message, and Recent1 still names Zweite.
        Dim seen As String = tv.Run("TeltaVan.exe", Quit, rc, "Fehlt " & Program.Data)
        Assert.Contains("Diese Firma wurde unter diesem Pfad nicht gefunden", seen)
        Assert.EndsWith("Zweite", tv.RegistryValue("Recent1"))
    End Sub

    <Fact>
    Public Sub DataPathMovesTheCompanyWithSystemAndTemplates()
        Dim tv As Program = Muster()
        Dim netz As String = NewFolder()
        Dim rc As Integer
        ' Unchecking CheckEdit1 and entering ServerPfad moves the data path to the new folder; the
        ' company is then named Muster again.
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarButton_einstell_path,set:CheckEdit1=False,set:ServerPfad=" & netz & ",click:btn_ok,set:txt_name=Muster,click:btn_ok,OK," & Quit, rc)
        Assert.Contains("Firma erfogreich geladen!", seen)
        Assert.Equal("Muster GmbH", Setting(netz & "/Muster.rkdb", "FirmendatenFirma"))
        Assert.True(File.Exists(netz & "/System/Lizenz.rkdb"))
        Assert.True(File.Exists(netz & "/Templates/Reisekosten_tmp.rkdb"))
        ' LanPath and AppVers are stored through crypto, so they are decrypted before comparing.
        Assert.Equal(netz, New TeltaVan.crypto().Decrypt(tv.RegistryValue("LanPath")))
        Assert.Equal("1", New TeltaVan.crypto().Decrypt(tv.RegistryValue("AppVers")))
        Assert.Equal(netz & "\Muster", tv.RegistryValue("Recent1"))
        ' a workstation whose data path points elsewhere opens the last company from that company's folder
        Program.Query(Company, "UPDATE Einstellungen SET Wert='Alt GmbH' WHERE Einstellung='FirmendatenFirma'")
        ' The registry lives in values.xml files under tv.Home; the one holding Recent1 is the one
        ' to edit.
        Dim reg As String = Directory.GetFiles(tv.Home, "values.xml", SearchOption.AllDirectories).First(Function(f) File.ReadAllText(f).Contains("""Recent1"""))
        Dim x As XDocument = XDocument.Load(reg)
        ' v.@name reads the name attribute; Recent1 is pointed back at the old data folder.
        x.Descendants("value").First(Function(v) v.@name = "Recent1").Value = Program.Data & "\Muster"
        x.Save(reg)
        seen = tv.Run("TeltaVan.exe", Quit, rc)
        ' The main window shows the firm name in brackets, proving the old folder's company was
        ' loaded.
        Assert.Contains(" - [Alt GmbH]", seen)
    End Sub

    <Fact>
    Public Sub OldCompanyDatabasesAreBackedUpAndMigrated()
        Dim tv As Program = Muster()
        Dim rc As Integer
        ' an older DB version: the update steps run on a backup copy's original; the program then starts itself again
        ' (Reisekosten6.exe, not driven) to its main window, whose loading writes WriteTest into the company
        Program.Query(Company, "UPDATE Optionen SET DBVersion='00006.00001.00009'; DELETE FROM Einstellungen WHERE Einstellung='WriteTest'")
        ' Started on its own task before Run, which blocks until TeltaVan ends; the check watches
        ' for WriteTest to become "ok".
        Dim restart As Threading.Tasks.Task(Of Boolean) = Threading.Tasks.Task.Run(Function() tv.EndStarted("Reisekosten6.exe", Function() Setting(Company, "WriteTest") = "ok"))
        Dim seen As String = tv.Run("TeltaVan.exe", "click:btn_ok,click:btn_ok,OK", rc)
        Assert.True(restart.Result)
        Assert.Contains("Die Datenbank wurde erfolgreich aktualisiert", seen)
        Assert.Equal("00006.00001.00016", Program.Query(Company, "SELECT DBVersion FROM Optionen"))
        ' Single: exactly one backup exists under the data folder, and it keeps the old version.
        Dim backup As String = Directory.GetFiles(Program.Data, "Muster_BackUp.rkdb", SearchOption.AllDirectories).Single()
        Assert.Equal("00006.00001.00009", Program.Query(backup, "SELECT DBVersion FROM Optionen"))
        File.Delete(backup)
        ' a DB from before version 6 (no Optionen): its rows move into a copy of the template
        Program.Query(Company, "DROP TABLE Optionen; INSERT INTO Reisen (ReiseID, Reisender, Zielort) VALUES (1,'Max Muster','Berlin')")
        ' One more OK than above: this path shows one more message.
        seen = tv.Run("TeltaVan.exe", "click:btn_ok,click:btn_ok,OK,OK", rc)
        Assert.Contains("Die Datenbank wurde erfolgreich aktualisiert", seen)
        Assert.Equal("00006.00001.00016", Program.Query(Company, "SELECT DBVersion FROM Optionen"))
        Assert.Equal("Max Muster|Berlin", Program.Query(Company, "SELECT Reisender, Zielort FROM Reisen"))
        Assert.Equal("Muster GmbH", Setting(Company, "FirmendatenFirma"))
        Assert.Single(Directory.GetFiles(Program.Data, "Muster_BackUp.rkdb", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub TripsAndSettingsExportedFromOneCompanyAreImportedIntoAnother()
        Dim tv As Program = Muster()
        Dim folder As String = NewFolder()
        ' The trip carries a status and booking month, a receipt and an employee, so each can be
        ' traced after the import into Zweite.
        Program.Query(Company, "INSERT INTO Reisen (ReiseID, Reisender, Zielort, x_status, x_Buchungsmonat) VALUES (1,'Max Muster','Berlin','abgeschlossen','2026-11-01 00:00:00'); " &
                      "INSERT INTO ReisenBelege (ReiseID, BetragBrutto) VALUES (1, 12.5); INSERT INTO Mitarbeiter (Name) VALUES ('Max Muster')")
        Dim rc As Integer
        ' Exports the trip (marked and locked), exports settings, makes Zweite, imports the
        ' settings, then imports the trip into Zweite.
        Dim seen As String = tv.Run("TeltaVan.exe",
            "click:BarButton_Rei_export,click:btn_zuruck,set:txt_path=" & folder & "/trip.rkr,set:exportierteMarkieren=True,set:exportierteSperren=True,click:btn_ok,Yes,Yes,OK," &
            "click:BarButton_Einstell_export,set:fileNameComboBox=" & folder & "/set.rke,click:openSaveButton,OK," &
            "click:BarButton_Dat_neu,set:txt_name=Zweite,click:btn_ok,set:Firma=Zweite GmbH,click:btn_ok," &
            "click:BarButton_Einstell_import,set:fileNameComboBox=" & folder & "/set.rke,click:openSaveButton,Yes,OK," &
            "click:BarButton_Rei_Import,set:fileNameComboBox=" & folder & "/trip.rkr,click:openSaveButton,OK,No,OK," & Quit, rc)
        Assert.Equal(0, rc)
        Assert.Contains("1 Reise erfolgreich exportiert.", seen)
        Assert.Contains("Einstellungen erfolgreich exportiert.", seen)
        Assert.Contains("Einstellungen erfolgreich importiert.", seen)
        Assert.Contains("1 Reise erfolgreich importiert.", seen)
        ' export marks the trip and closes the month
        Assert.Equal("1", Program.Query(Company, "SELECT exportiert FROM Reisen"))
        ' The expected month comes from Date.Now, so it follows the clock of the run.
        Assert.Equal(Date.Now.ToString("MM.yyyy"), Setting(Company, "AbgeschlossenBis"))
        ' The settings file also carries the employees.
        Assert.Equal("Max Muster", Program.Query(folder & "/set.rke", "SELECT Name FROM Mitarbeiter"))
        Dim zweite As String = Program.Data & "/Zweite.rkdb"
        Assert.Equal("Max Muster", Program.Query(zweite, "SELECT Name FROM Mitarbeiter"))
        ' The imported settings replace Zweite's firm name with Muster's.
        Assert.Equal("Muster GmbH", Setting(zweite, "FirmendatenFirma"))
        Assert.Equal("1|Max Muster|Berlin|abgeschlossen", Program.Query(zweite, "SELECT ReiseID, Reisender, Zielort, x_status FROM Reisen"))
        Assert.Equal("1|12.5", Program.Query(zweite, "SELECT ReiseID, BetragBrutto FROM ReisenBelege"))
    End Sub

    <Fact>
    Public Sub FullDataExportZipsTheDataFolderAndImportRestoresIt()
        Dim tv As Program = Muster()
        Dim folder As String = NewFolder()
        Dim rc As Integer
        ' Exports the whole data folder into RKDaten.RKex in the chosen folder.
        Dim seen As String = tv.Run("TeltaVan.exe", "click:bbiDatenbankExport,set:folderBrowserTreeView=" & folder & ",click:okButton,OK," & Quit, rc)
        Assert.Contains("erfolgreich abgeschlossen", seen)
        Dim export As String = folder & "/RKDaten.RKex"
        Using zip As New ICSharpCode.SharpZipLib.Zip.ZipFile(export)
            Assert.Equal({"RKDatenExp.zip", "RKSystemExp.zip", "RKTemplatesExp.zip"}, zip.Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry).Select(Function(z) z.Name).OrderBy(Function(n) n))
            ' The entry's stream cannot seek, so it is copied into memory before SharpZipLib can
            ' open it as a zip.
            Dim inner As New MemoryStream()
            zip.GetInputStream(zip.GetEntry("RKDatenExp.zip")).CopyTo(inner)
            Using daten As New ICSharpCode.SharpZipLib.Zip.ZipFile(inner)
                Assert.NotNull(daten.GetEntry("Muster.rkdb"))
                Assert.NotNull(daten.GetEntry("System/Lizenz.rkdb"))
            End Using
        End Using
        ' A row added after the export must vanish when the import restores the exported data.
        Program.Query(Company, "INSERT INTO Mitarbeiter (Name) VALUES ('Nach dem Export')")
        seen = tv.Run("TeltaVan.exe", "click:bbiDatenbankImport,set:fileNameComboBox=" & export & ",click:openSaveButton,Yes,OK,OK", rc)
        Assert.Contains("Import abgeschlossen.", seen)
        Assert.Equal("0", Program.Query(Company, "SELECT count(*) FROM Mitarbeiter"))
        ' The import leaves no zip files in the data folder.
        Assert.Empty(Directory.GetFiles(Program.Data, "*.zip"))
    End Sub

    <Fact>
    Public Sub ExitBacksUpTheCompanyAsConfigured()
        Dim tv As Program = Muster()
        Dim folder As String = NewFolder()
        Dim rc As Integer
        ' Sets the backup folder and zipping, leaves the dialog, then exits; the backup is made on
        ' exit.
        tv.Run("TeltaVan.exe", "click:BarButton_einstell_backup,set:Folder=" & folder & ",set:RadioGroup1=0,set:chkZippen=True,click:btn_cancel,No," & Quit, rc)
        Assert.Equal(0, rc)
        ' Single: exactly one MusterA*.zip, holding the company file.
        Dim zip As String = Directory.GetFiles(folder, "MusterA*.zip").Single()
        Using z As New ICSharpCode.SharpZipLib.Zip.ZipFile(zip)
            Assert.NotNull(z.GetEntry("Muster.rkdb"))
        End Using
        ' Zipping leaves no loose copy of the database.
        Assert.Empty(Directory.GetFiles(folder, "*.rkdb"))
    End Sub

    <Fact>
    Public Sub ExitWithoutNamingTheNewCompanyLeavesItUnsaved()
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        ' Exits, cancels naming the company and confirms leaving it unsaved.
        Dim seen As String = tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,click:btn_cancel,OK", rc)
        Assert.Contains("Möchten Sie das Programm beenden ohne die Firma zu speichern?", seen)
        Assert.Equal(0, rc)
        ' The unnamed company stays as Neu.rkdb, and no link is made in Mandant.
        Assert.True(File.Exists(Program.Data & "/Neu.rkdb"))
        Assert.Empty(Directory.GetFiles(Program.Data & "/Mandant"))
    End Sub

End Class
