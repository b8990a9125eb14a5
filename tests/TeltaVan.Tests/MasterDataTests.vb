' Master data, accounting and settings forms of TeltaVan, opened from their ribbon items and saved through their own dataset updates.
<Collection("TeltaVan")>
Public Class MasterDataTests

    ''' <summary>
    ''' FirstStart answers the first start's question about a new database, names the company and
    ''' confirms; its trailing comma lets further actions follow directly.
    ''' </summary>
    Private Const FirstStart As String = "OK,set:Firma=Muster GmbH,click:btn_ok,"
    ''' <summary>
    ''' SaveOnExit begins with a comma so it can close any action list; the name typed into the exit
    ''' dialog decides the file name, which is why Company points to Muster.rkdb.
    ''' </summary>
    Private Const SaveOnExit As String = ",click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok"
    Private Shared ReadOnly Company As String = Program.Data & "/Muster.rkdb"

    ' A company made at first start and saved under its name; the next start opens it.
    Private Shared Function Started() As Program
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        ' TrimEnd drops FirstStart's trailing comma because SaveOnExit brings its own leading one;
        ' without it the list would hold an empty action between them.
        tv.Run("TeltaVan.exe", FirstStart.TrimEnd(","c) & SaveOnExit, rc)
        ' The company file only exists once the exit dialog has saved it, so a test built on
        ' Started fails here rather than on its first query.
        Assert.True(File.Exists(Company))
        Return tv
    End Function

    <Fact>
    Public Sub MasterDataFormsWriteNewEditedAndDeletedRows()
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        ' One run fills each master data form with one new row, deletes a payment type, and sets
        ' company allowance rates. The grid forms save with BarSpeichern or BarSave, while the
        ' three rate forms save with btn_ok after a validity date is chosen.
        Dim seen As String = tv.Run("TeltaVan.exe", FirstStart &
            "click:BarButton_stamm_mitarb,click:BarNeu,set:GridView1.Name=Hans Muster,set:GridView1.Kürzel=HM,click:BarSpeichern,click:BarSchließen," &
            "click:BarButton_stamm_kfz,click:BarNeu,set:GridView1.Kennzeichen=M-AB 123,click:BarSchließen," &
            "click:BarButton_stamm_beleg,click:BarNeu,set:GridView1.Belegart=Taxi,set:GridView1.Kostenart=Reisenebenkosten,click:BarSave,click:BarClose," &
            "click:BarButton_stamm_zahlung,click:BarDelete,Yes,click:BarNeu,set:GridView1.Zahlungsart=Scheck,set:GridView1.dienstlich=True,click:BarSpeichern,click:BarSchließen," &
            "click:BarButton_stamm_zielorte,click:BarNeu,set:GridView1.Zielort=Paris,set:GridView1.LandID=Frankreich,click:BarSpeichern,click:BarSchließen," &
            "click:bbiKostenstelle1,click:BarNeu,set:GridView1.Bez=Vertrieb,set:GridView1.Kuerzel=VT,set:GridView1.KstNr=100,click:BarSave,click:BarClose," &
            "click:BarButton_stamm_Fremdwa,click:BarNeu,set:GridView1.Code=GBP,set:GridView1.Bezeichnung=Pfund,set:GridView1.Aktiv=True,click:BarSave,click:BarClose," &
            "click:BarButton_psch_verpflegung,set:gültigAb=01.07.2026,set:AuswahlLand=Deutschland,set:GridView1.Firma=30,click:btn_ok," &
            "click:BarButton_psch_fahrtkosten,set:gültigAb=01.01.2020,set:GridView1.PschkmFI=1,click:btn_ok,click:BarButton_psch_übernacht,set:gültigAb=01.01.2020,set:GridView1.Firma=80,click:btn_ok" & SaveOnExit, rc)
        ' no box but the first start's question and the delete question
        Assert.Equal(2, seen.Split(CChar(vbLf)).Count(Function(l) l.StartsWith("MSG|")))
        ' Kind and active flag were never typed; they come back as the values the form gives a new
        ' employee row.
        Assert.Equal("Hans Muster|HM|Arbeitnehmer|1", Program.Query(Company, "SELECT Name, Kürzel, MitarbeiterArt, aktiv FROM Mitarbeiter"))
        Assert.Equal("M-AB 123|Dienstfahrzeug|1", Program.Query(Company, "SELECT Kennzeichen, Nutzungsart, aktiv FROM Fahrzeuge"))
        Assert.Equal("Reisenebenkosten", Program.Query(Company, "SELECT Kostenart FROM Belegarten WHERE Belegart='Taxi'"))
        ' group_concat lists every remaining row: after the delete, three template rows are left
        ' and Scheck follows them, its ticked box stored as 1.
        Assert.Equal("Kreditkarte privat=0,Firmenkreditkarte=1,Rechnung an Firma=1,Scheck=1", Program.Query(Company, "SELECT group_concat(Zahlungsart || '=' || dienstlich) FROM Zahlungsarten"))
        ' The country picked by its name in the grid is stored as its LandID.
        Assert.Equal("Paris|58", Program.Query(Company, "SELECT Zielort, LandID FROM Zielorte"))
        Assert.Equal("Vertrieb|VT|100", Program.Query(Company, "SELECT Bez, Kuerzel, KstNr FROM Kost1"))
        Assert.Equal("Pfund|1", Program.Query(Company, "SELECT Bezeichnung, Aktiv FROM Waehrung WHERE Code='GBP'"))
        ' company rate 30 for Germany from July 2026 (statutory 14, in force since 2020): 16 taxed directly
        Assert.Equal("1|30|16", Program.Query(Company, "SELECT LandID, Verpflegungspauschale1, direktbesteuert1 FROM VerpflegungFI WHERE gültigAb LIKE '2026-07-01%'"))
        ' company km rate of the first vehicle kind, company lodging rate of the first country
        Assert.Equal("Fahrrad|1|0", Program.Query(Company, "SELECT Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson FROM FahrtkostenpauschalenFI WHERE gültigAb LIKE '2020-01-01%'"))
        Assert.Equal("1|80", Program.Query(Company, "SELECT LandID, Übernachtungspauschale FROM ÜbernachtungFI WHERE gültigAb LIKE '2020-01-01%'"))
        ' a destination in a country without allowances (not in the short country list) stays when the list is closed
        Program.Query(Program.Data & "/Templates/Pauschalen.rkdb", "INSERT INTO Länder (LandID, Name, WaeISOCode, Waehrung, LandISO2) VALUES (999, 'Atlantis', 'EUR', 'Euro', 'AX')")
        ' Written straight into the company file between runs, so the next run opens the form on a
        ' row whose country has no allowance entries.
        Program.Query(Company, "INSERT INTO Zielorte (Zielort, LandID) VALUES ('Poseidonia', 999)")
        ' Opening and closing the form without any edit must leave that row in place.
        tv.Run("TeltaVan.exe", "click:BarButton_stamm_zielorte,click:BarSchließen,exit", rc)
        ' Both rows must survive the close: the one saved through the form and the one inserted
        ' directly.
        Assert.Equal("Paris|58,Poseidonia|999", Program.Query(Company, "SELECT group_concat(Zielort || '|' || LandID) FROM Zielorte"))
    End Sub

    <Fact>
    Public Sub DemoRefusesATravellerBeyondItsLimitOf250()
        Dim tv As Program = Started()
        ' The recursive CTE counts i from 1 to 250 and inserts one active employee per step (M1/K1
        ' up to M250/K250), so the company reaches the demo limit exactly.
        Program.Query(Company, "WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 250) INSERT INTO Mitarbeiter (Name, Kürzel, aktiv) SELECT 'M' || i, 'K' || i, 1 FROM n")
        Dim rc As Integer
        ' The new row is refused with a message box, which OK closes before the form is left.
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarButton_stamm_mitarb,click:BarNeu,OK,click:BarSchließen,exit", rc)
        Assert.Contains("Für die Verwaltung von mehr als 250 Mitarbeitern müssen Sie ein Update erwerben.", seen)
        ' The count stays at 250, so the refused row was never written.
        Assert.Equal("250", Program.Query(Company, "SELECT count(*) FROM Mitarbeiter"))
    End Sub

    <Fact>
    Public Sub SkrImportMonthCloseAndZippedBackup()
        Dim tv As Program = Started()
        ' Two trips: one inside the month closed below and one two months after it.
        Program.Query(Company, "INSERT INTO Reisen (ReiseID, Reisender, BeginnDatum, EndeDatum) VALUES (1, 'Hans', '2026-03-02', '2026-03-04'), (2, 'Hans', '2026-05-02', '2026-05-04')")
        ' The backup folder lies in the program folder and must exist before the backup form is
        ' pointed at it.
        Dim folder As String = Path.Combine(tv.Folder, "Sicherung")
        Directory.CreateDirectory(folder)
        Dim rc As Integer
        ' The run replaces all account assignments, loads SKR03, closes March, then starts the
        ' zipped backup through the backup form's cancel button; Yes answers its question and OK
        ' closes the result box.
        tv.Run("TeltaVan.exe",
            "click:BarButton_Kont_bearbeiten,click:btn_rka_alleneu,Yes,click:btn_AN_skr03,Yes,click:btn_ok," &
            "click:BarButton_Mo_ausführen,set:Monat=03.2026,click:btn_ok," &
            "click:BarButton_einstell_backup,set:Folder=" & folder & ",set:chkZippen=True,click:btn_cancel,Yes,OK,exit", rc)
        ' SKR03 account of the employees' travel costs from SKR.rkdb
        Assert.Equal("Fahrtkosten|4663" & vbLf & "Verrechnete Sachbezüge|8590", Program.Query(Company, "SELECT Reisekostenart, Gegenkonto FROM Kontierungsdaten WHERE ReisenderArt=1"))
        ' A month close is stored as MM.yyyy in the setting AbgeschlossenBis.
        Assert.Equal("03.2026", Program.Query(Company, "SELECT Wert FROM Einstellungen WHERE Einstellung='AbgeschlossenBis'"))
        ' the zip is named after the company file and the time (zero-padded, with seconds); the plain copy is gone
        Dim backup As String = Directory.GetFiles(folder).Single()
        ' The pattern expects the company's base name, today's date as yyyyMMdd, a dash, six time
        ' digits and .zip at the end of the path.
        Assert.Matches("/Muster" & Now.ToString("yyyyMMdd") & "-\d{6}\.zip$", backup)
        ' unzip -l lists the archive's entries; the company file has to be among them.
        Assert.Contains("Muster.rkdb", Process.Start(New ProcessStartInfo("unzip", "-l " & backup) With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd())
        ' The zip choice is kept in the registry as the text True.
        Assert.Equal("True", tv.RegistryValue("BackupZip"))
        ' reopening March leaves the company closed through February
        tv.Run("TeltaVan.exe", "click:BarButton_Mo_zurücksetzen,set:Monat=03.2026,click:btn_ok,exit", rc)
        ' Reopening March moves the mark back one month, from 03 to 02 of the same year.
        Assert.Equal("02.2026", Program.Query(Company, "SELECT Wert FROM Einstellungen WHERE Einstellung='AbgeschlossenBis'"))
    End Sub

End Class
