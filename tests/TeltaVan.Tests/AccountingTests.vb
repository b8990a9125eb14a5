' Accounting jobs of the main window: accounting of trips and the Fibu export, the meal-allowance export (VMA),
' the exchange-rate query of a foreign receipt, the minimise options; and the rules they rest on.
<Collection("TeltaVan")>
Public Class AccountingTests

    Private Shared ReadOnly Company As String = Program.Data & "/Muster.rkdb"

    ' A company with the SKR03 accounts imported and the employee Hans (payout account 1740).
    Private Shared Function WithAccounts(ByVal trips As String) As Program
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:BarButton_Kont_bearbeiten,click:btn_rka_alleneu,Yes,click:btn_AN_skr03,Yes,click:btn_ok," &
            "click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", rc)
        Program.Query(Company, "INSERT INTO Mitarbeiter (Name, Kürzel, MitarbeiterArt, Startort, aktiv, Auszahlungskonto) VALUES ('Hans', 'HM', 'Arbeitnehmer', 'Hamburg', 1, '1740');" &
            "INSERT INTO Zielorte (Zielort, LandID) VALUES ('Berlin', 1);" & trips)
        Return tv
    End Function

    <Fact>
    Public Sub KontierungAccountsATripAndExportsItToTheChosenFile()
        ' a trip without status is closed at start, its booking month is its end; a trip to Prague (LandID 189) with a meal
        ' allowance, whose account row "alle neu" adds when its trips are there
        Dim tv As Program = WithAccounts("INSERT INTO Reisen (ReiseID, Reisender, ReisenderArt, BeginnDatum, EndeDatum, Kilometergeld, Belegnummer) VALUES " &
            "(1, 'Hans', 1, '2021-03-02', '2021-03-04', 30, 'R1'), (2, 'Hans', 1, '2021-03-10', '2021-03-10', 0, 'R2');" &
            "INSERT INTO ReisenPauschalen (ReiseID, Datum, LandID, AnzahlStunden, Verpflegungspauschale, Übernachtungspauschale) VALUES (2, '2021-03-10', 189, 10, 24, 0)")
        Dim file As String = Path.Combine(tv.Folder, "fibu.csv")
        Dim rc As Integer
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarButton_Kont_bearbeiten,click:btn_rka_alleneu,Yes,click:btn_AN_skr03,Yes,click:btn_ok," &
            "click:BarButton_Kont_kont,click:Kontieren,set:Monat=03.2021,set:Mitarbeiter=Hans,click:Kontieren,click:btn_fibuexport," &
            "set:MonatVon=01.03.2021,set:MonatBis=01.03.2021,click:btn_datei,set:fileNameComboBox=" & file & ",click:openSaveButton,click:btn_export,click:btn_ok,exit", rc)
        Assert.Contains("MSG||Bitte wählen Sie erst einen Abrechnungsmonat und einen Mitarbeiter!", seen)
        Assert.Contains("MSG||Es wurden 2 Buchungen automatisch kontiert.", seen)
        Assert.Contains("MSG|Fibu-Export|2 Buchungen aus 2 Reisen wurden exportiert:", seen)
        ' the travel costs and the meal allowance on their SKR03 accounts against the employee's payout account, the trip marked as exported
        Assert.Equal("4663|1740|30|1", Program.Query(Company, "SELECT Gegenkonto, Auszahlungskonto, KontAuszahlung, FibuExport FROM Reisen WHERE ReiseID=1"))
        Assert.Equal({"30,00;S;4663;1740;;0403;TRK-R1;""Hans Fahrtkosten"";;", "24,00;S;4664;1740;;1003;TRK-R2;""Hans VMA-Pauschale Tschechische Republik"";;"}, IO.File.ReadAllLines(file).Skip(1))
    End Sub

    <Fact>
    Public Sub ExportVMAWritesMealAllowanceDaysOfClosedTripsToTheChosenFile()
        Dim tv As Program = WithAccounts("INSERT INTO Reisen (ReiseID, Reisender, ReisenderArt, Art, BeginnDatum, BeginnUhrzeit, EndeDatum, EndeUhrzeit, TaetBeginn, Zielort, x_status) VALUES " &
            "(1, 'Hans', 1, 1, '2026-03-02', 28800, '2026-03-04', 64800, '2026-03-02', 'Berlin', 'abgeschlossen'), (2, 'Hans', 1, 1, '2026-03-10', 28800, '2026-03-10', 61200, '2026-03-10', 'Berlin', 'abgeschlossen'), " &
            "(3, 'Hans', 1, 1, '2026-03-20', 28800, '2026-03-20', 64800, '2025-11-01', 'Berlin', 'abgeschlossen'), (4, 'Hans', 1, 1, '2026-03-25', 21600, '2026-03-25', 36000, '2026-03-25', 'Berlin', 'abgeschlossen'), " &
            "(5, 'Hans', 1, 1, '2026-03-25', 43200, '2026-03-25', 64800, '2026-03-25', 'Berlin', 'abgeschlossen'), (6, 'Hans', 1, 1, '2026-03-16', 36000, '2026-03-18', 25200, '2026-03-16', 'Berlin', 'abgeschlossen')")
        Dim file As String = Path.Combine(tv.Folder, "vma.csv")
        Dim rc As Integer
        Dim seen As String = tv.Run("TeltaVan.exe", "click:bbiExportVMA,set:DateEdit1=31.03.2026,set:DateEdit2=01.03.2026,click:btnExport," &
            "set:DateEdit1=01.03.2026,set:DateEdit2=31.03.2026,click:btnExport,set:fileNameComboBox=" & file & ",click:openSaveButton,click:btnClose,exit", rc)
        Assert.Contains("MSG|Export VMA|Wählen Sie einen gültigen Zeitraum aus!", seen)
        Assert.Contains("MSG|Export VMA|Export erfolgreich abgeschlossen!", seen)
        ' 08:00 to 18:00 two days later: two days of 14 hours and one of 24; one day of 9 hours; none after three months
        ' at the same place; two trips of one day (4 + 6 hours) count once, with the one that ends later; a last day
        ' under 8 hours adds no day and keeps the days before it
        Assert.Equal({"Hans;02.03.2026;04.03.2026;0;2;1;58;Deutschland;56,00", "Hans;10.03.2026;10.03.2026;1;;;9;Deutschland;14,00",
                      "Hans;16.03.2026;18.03.2026;0;1;1;45;Deutschland;42,00",
                      "Hans;20.03.2026;20.03.2026;0;0;0;10;Deutschland;Dreimonatsfrist erreicht", "Hans;25.03.2026;25.03.2026;0;;;4;Deutschland;0,00",
                      "Hans;25.03.2026;25.03.2026;1;;;6;Deutschland;14,00"}, IO.File.ReadAllLines(file).Skip(1))
    End Sub

    <Fact>
    Public Sub ForeignReceiptAsksForTheDailyRateAndConvertsWithIt()
        Dim tv As Program = WithAccounts("")
        Dim b As String = Date.Today.AddDays(-10).ToString("dd.MM.yyyy"), e As String = Date.Today.AddDays(-8).ToString("dd.MM.yyyy")
        Dim rc As Integer
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarLargeButton_neuereise2,set:Reisender=Hans,set:ZielortLookUp=Berlin,set:Zweck=Messe," &
            "set:BeginnDatum=" & b & ",set:BeginnUhrzeit=" & b & " 08:00,set:EndeDatum=" & e & ",set:EndeUhrzeit=" & e & " 18:00,click:Weiter," &
            "click:btn_fahtkosten,click:btn_ok_pauschalen,click:btn_ok_beköst,click:btn_belege_neu,set:Belegnummer=R1,set:BruttoW=110,set:Waehrung=USD," &
            "set:txKurs=,click:cmdOK,set:txKurs=2,click:cmdOK,set:VorsteuerProzent=0,set:Zahlung=Bar,click:BelegSpeichernSchließen,click:BarLarge_save,exit", rc)
        ' no rate given: the query comes again
        Assert.Contains("MSG||Geben Sie einen Kurs ein!", seen)
        Assert.Equal("USD|2.0", Program.Query(Company, "SELECT Code, Kurs FROM Tageskurse"))
        Assert.Equal("USD|2.0|110|55", Program.Query(Company, "SELECT Waehrung, Kurs, BetragBruttoW, BetragBrutto FROM ReisenBelege"))
    End Sub

    <Fact>
    Public Sub MinimiseOptionsAreKeptForTheUser()
        Dim tv As Program = WithAccounts("")
        Dim rc As Integer
        tv.Run("TeltaVan.exe", "click:BarButton_Einstell_xbutton,click:BarButton_Einstell_mini,exit", rc)
        Assert.Equal("True|True", tv.RegistryValue("MitXMinimieren") & "|" & tv.RegistryValue("ZuSymbolMinimieren"))
        ' the next start shows "minimise with [X]" on, so a click turns it off; "to tray" always starts off
        tv.Run("TeltaVan.exe", "click:BarButton_Einstell_xbutton,click:BarButton_Einstell_mini,exit", rc)
        Assert.Equal("False|True", tv.RegistryValue("MitXMinimieren") & "|" & tv.RegistryValue("ZuSymbolMinimieren"))
    End Sub

    <Fact>
    Public Sub MealBenefitRatesShownAreThoseInForceOnTheChosenDate()
        Program.Installed()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim copy As String = Path.Combine(Path.GetTempPath(), "psch-" & Guid.NewGuid().ToString("N") & ".rkdb")
        IO.File.Copy(Program.Data & "/Templates/Pauschalen.rkdb", copy)
        TeltaVan.Daten.ConnPauschalen = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & copy
        TeltaVan.DBDaten.CreatePauschalen()
        Using f As New TeltaVan.pschBekoestigung()
            Dim shown As Func(Of String, String) = Function(d)
                                                       f.gültigAb.EditValue = d
                                                       Return f.Frühstück.Text & "|" & f.Mittagessen.Text & "|" & f.Abendessen.Text
                                                   End Function
            Assert.Equal("2,17 €|4,13 €|4,13 €", shown("15.06.2024"))
            Assert.Equal("2,30 €|4,40 €|4,40 €", shown("01.01.2025"))
            Assert.Equal("0,00 €|0,00 €|0,00 €", shown("01.01.2000"))
        End Using
    End Sub

End Class
