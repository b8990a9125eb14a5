' The reports of TeltaVan, printed from the main window as the user prints them, on a trip made here in the
' company database: the report stand-in writes what each band shows into the print folder (a preview into a
' PDF file of the temp folder), and the figures that the program computed are read from there.
<Collection("TeltaVan")>
Public Class ReportTests

    ''' <summary>
    ''' The trip begins six days before today and ends five days before, matching d(-6) and d(-5) in
    ''' MitReise, formatted as the reports print dates.
    ''' </summary>
    Private Shared ReadOnly Beginn As String = Date.Today.AddDays(-6).ToString("dd.MM.yyyy")
    Private Shared ReadOnly Ende As String = Date.Today.AddDays(-5).ToString("dd.MM.yyyy")
    ''' <summary>
    ''' Where printed documents land unless a test passes another folder to Gedruckt.
    ''' </summary>
    Private Shared ReadOnly PrintFolder As String = Path.Combine(Path.GetTempPath(), "TeltaVanPrint")

    ' A company after its first start, with one trip in draft of Max Mustermann as the trip form saves it:
    ' 600 km by car (180,00), two days' meal allowances of 14,00, a hotel receipt of 119,00 with 19 % VAT
    ' paid in cash, one line of activity report; and one travel request.
    Private Shared Function MitReise() As Program
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", rc)
        ' d(n) builds a SQLite expression for the local date n days from today at midnight; d(-6)
        ' yields date('now','localtime','-6 day')||' 00:00:00', the same day as Beginn.
        Dim d As Func(Of Integer, String) = Function(n) "date('now','localtime','" & n & " day')||' 00:00:00'"
        ' Times are seconds after midnight, so 28800 is 08:00 and 64800 is 18:00, as the reports
        ' print them. The booking month is the first day of the current month, and the travel
        ' request lies 10 and 11 days ahead.
        Program.Query(Program.Data & "/Muster.rkdb",
            "INSERT INTO Mitarbeiter (Name, Kürzel, MitarbeiterArt, Startort, aktiv, PersNr) VALUES ('Max Mustermann', 'MM', 'Arbeitnehmer', 'Berlin', 1, '4711');" &
            "INSERT INTO Reisen (ReiseID, Reisender, ReisenderArt, Art, BeginnDatum, BeginnUhrzeit, EndeDatum, EndeUhrzeit, TaetBeginn, Startort, Zielort, LandID, Zweck, Belegnummer, Fahrzeugart, KFZKennzeichen, Fahrzeugnutzung, kmDienstlich, kmPrivat, kmGesamt, Kilometergeld, KilometergeldOffiziell, Verpflegung, VerpflegungPauschalbesteuert, VerpflegungDirektbesteuert, Übernachtung, ÜbernachtungOffiziell, Belege, BelegeDienstlich, Abzüge, Vorschuss, Sachbezüge, Tätigkeitsbericht, VerpflPauschKuerzung, x_status, x_Buchungsmonat) " &
            "VALUES (1, 'Max Mustermann', 1, 1, " & d(-6) & ", 28800, " & d(-5) & ", 64800, " & d(-6) & ", 'Berlin', 'München', 1, 'Kundenbesuch', 'TRK-1', 'KFZ', 'B-MM 1', 1, 600, 0, 600, 180, 180, 28, 0, 0, 0, 0, 119, 0, 0, 0, 0, 1, 0, 'angelegt', date('now','localtime','start of month')||' 00:00:00');" &
            "INSERT INTO ReisenPauschalen (ReiseID, Datum, LandID, AnzahlStunden, Verpflegungspauschale, VerpflegungPauschalbesteuert, VerpflegungDirektbesteuert, Übernachtungspauschale, ÜbernachtungspauschaleOffiziell, inaktiv, VerpflPauschKuerzung) " &
            "VALUES (1, " & d(-6) & ", 1, 16, 14, 0, 0, 0, 0, 0, 0), (1, " & d(-5) & ", 1, 18, 14, 0, 0, 0, 0, 0, 0);" &
            "INSERT INTO ReisenBelege (ReiseID, Datum, Art, Belegnummer, BetragBrutto, Waehrung, Kurs, Vorsteuer, VorsteuerProzent, Zahlung, Bemerkung, LandID, AbzugSonstiges, AbzugFrühstück) " &
            "VALUES (1, " & d(-6) & ", 'Übernachtung', 'H-77', 119, 'EUR', 1, 19, 19, 'Bar', 'Hotel Adler', 1, 0, 0);" &
            "INSERT INTO ReisenTätigkeitsbericht (ReiseID, Datum, von, bis, Tätigkeit) VALUES (1, " & d(-6) & ", '1899-12-30 09:00:00', '1899-12-30 17:00:00', 'Montage der Anlage');" &
            "INSERT INTO ReiseAntrag (ReiseID, Reisender, ReisenderArt, Art, BeginnDatum, BeginnUhrzeit, EndeDatum, EndeUhrzeit, Startort, Zielort, Zweck, Verpflegung, Übernachtung, Belege, Fahrtkosten, Kosten, Status, Bezeichnung, NameAngelegt) " &
            "VALUES (1, 'Max Mustermann', 1, 1, " & d(10) & ", 28800, " & d(11) & ", 64800, 'Berlin', 'Hamburg', 'Messe', 28, 80, 50, 171, 329, 'angelegt', 'Messestand aufbauen', 'Max Mustermann');")
        Return tv
    End Function

    ' Runs the user's actions and returns the text of the documents that they printed (folder) or previewed.
    Private Shared Function Gedruckt(ByVal tv As Program, ByVal actions As String, Optional ByVal folder As String = Nothing, Optional ByVal pattern As String = "*.txt") As String
        ' Nothing means the default print folder.
        folder = If(folder, PrintFolder)
        Directory.CreateDirectory(folder)
        ' Files already present are remembered, so only documents made by this run are returned
        ' and those of earlier tests in shared folders like temp are skipped.
        Dim before As New HashSet(Of String)(Directory.GetFiles(folder, pattern))
        Dim rc As Integer
        ' wait lets printing finish before exit ends the program.
        tv.Run("TeltaVan.exe", actions & ",wait,exit", rc)
        ' New files sorted by name, their texts joined with LF into one string.
        Return String.Join(vbLf, Directory.GetFiles(folder, pattern).Where(Function(f) Not before.Contains(f)).OrderBy(Function(f) f).Select(AddressOf File.ReadAllText))
    End Function

    <Fact>
    Public Sub DirectPrintOfATripPrintsSettlementItemsWageTaxAndActivityReport()
        ' Totals follow from MitReise: 180 mileage + 28 meals + 119 receipt = 327 gross; the
        ' receipt's 19 VAT leaves 308 net.
        Dim text As String = Gedruckt(MitReise(), "click:AuswahlAlleMonate1,click:BarButtonDirektDruck,click:btnJa")
        Assert.Contains("Wasserzeichen: ENTWURF", text)
        Assert.Contains("[ReportAbrechnung.ReportHeader] Name: | Max Mustermann | Personal-Nr.: | 4711", text)
        Assert.Contains("Beginn der Reise: | " & Beginn & "  08:00 Uhr", text)
        Assert.Contains("| Kilometergeld | 180,00 € |  | 180,00 € |", text)
        ' 119 gross at 19 % gives 19 VAT and 100 net.
        Assert.Contains("| Einzelbelege | 119,00 € | 19,00 € | 100,00 € |", text)
        Assert.Contains("| REISEKOSTEN GESAMT | 327,00 € | 19,00 € | 308,00 € |", text)
        ' No advance or deduction was entered, so the payout equals the gross total of 327.
        Assert.Contains("| AUSZAHLUNGSBETRAG | 327,00 €", text)
        Assert.Contains("[ReportEinzelaufstellung.Detail] " & Beginn & " | Deutschland | Hotel Adler | Übernachtung | 119,00 € | H-77 | P | 19 % |", text)
        Assert.Contains("[ReportEinzelaufstellung.Detail] " & Ende & " |  | (600 km) | Fahrtkosten | 180,00 € | P |", text)
        Assert.Contains("[ReportEinzelaufstellung.ReportFooter] Summe | 327,00 €", text)
        Assert.Contains("[ReportLohnsteuerbericht.ReportHeader] Abfahrtsort: | Berlin | Zielort: | München", text)
        Assert.Contains("[ReportLohnsteuerbericht.ReportFooter] Summe | 327,00 € | 327,00 € | 0,00 € | 0,00 € | 0,00 €", text)
        Assert.Contains("[ReportTätigkeitsbericht.Detail] " & Beginn & " | 09:00 | 17:00 | Montage der Anlage", text)
        ' The page numbering runs across all printed reports, four pages in total.
        Assert.Contains("Seite 4 von 4", text)
    End Sub

    <Fact>
    Public Sub PrintDialogPrintsOnlyTheChosenReportsAndKeepsTheChoice()
        Dim tv As Program = MitReise()
        ' Only Einzeldarstellung and Tätigkeitsbericht stay ticked in the print dialog.
        Dim text As String = Gedruckt(tv, "click:AuswahlAlleMonate1,click:BarLargeButton_print,set:Abrechnung=False,set:Einzeldarstellung=True,set:Lohnsteuerbericht=False,set:Tätigkeitsbericht=True,click:btn_print,click:btnJa")
        Assert.DoesNotContain("ReportAbrechnung", text)
        Assert.Contains("[ReportEinzelaufstellung.ReportFooter] Summe | 327,00 €", text)
        Assert.Contains("Montage der Anlage", text)
        ' With two reports chosen the numbering counts two pages.
        Assert.Contains("Seite 2 von 2", text)
        ' The dialog's choices are kept in the registry as 0 and 1.
        Assert.Equal("0", tv.RegistryValue("DruckAbrechnung"))
        Assert.Equal("1", tv.RegistryValue("DruckEinzeldarstellung"))
    End Sub

    <Fact>
    Public Sub PreviewWritesTheDocumentAsPdfIntoTheTempFolder()
        ' The preview's PDF is found in the temp folder by its report name prefix.
        Dim text As String = Gedruckt(MitReise(), "click:BarButton_Extras_ueber,click:btn_preview,click:btn_cancel", Path.GetTempPath(), "ReportMonatsübersicht_*.pdf")
        Assert.Contains("| München | 600 | 180,00 € | 28,00 € | 0,00 € | 119,00 € | 327,00 € | 327,00 € | Entwurf |", text)
    End Sub

    <Fact>
    Public Sub MonthlyOverviewPrintsTheTripsOfTheMonthWithTheirItems()
        Dim text As String = Gedruckt(MitReise(), "click:BarButton_Extras_ueber,set:CheckDetails=True,click:btn_print,click:btn_cancel")
        ' Row: trip number, traveller's short name, dates, destination, km, mileage, meals,
        ' lodging, receipts, gross and payout, each summing to 327 as above, with the draft
        ' status.
        Assert.Contains("[ReportMonatsübersicht.Detail] 1 | MM | IL | " & Beginn & " | " & Ende & " | München | 600 | 180,00 € | 28,00 € | 0,00 € | 119,00 € | 327,00 € | 327,00 € | Entwurf |", text)
        Assert.Contains("[ReportMonatsübersicht.ReportFooter]  | Summe (in EUR) |  |  |  |  |  | 180,00 € | 28,00 € | 0,00 € | 119,00 € | 327,00 € | 327,00 €", text)
        Assert.Contains("[ReportEinzelaufstellungAnlagen1.Detail]  | " & Beginn & " | Deutschland | Hotel Adler | Übernachtung | 119,00 € |", text)
        Assert.Contains("Seite 2 von 2", text)
    End Sub

    <Fact>
    Public Sub TravelRequestPrintsItsEstimatedCosts()
        Dim text As String = Gedruckt(MitReise(), "click:Cont_antrag_öffnen,click:BarLarge_AntragDruck,click:BarLarge_save")
        Assert.Contains("Wasserzeichen: ENTWURF", text)
        Assert.Contains("[ReportAntrag.ReportHeader] Abfahrtsort: | Berlin | Zielort: | Hamburg", text)
        ' The request's own figures: 28 meals + 80 lodging + 50 receipts + 171 travel = 329.
        Assert.Contains("[ReportAntrag.ReportHeader] Kilometergeld | 171,00 €", text)
        Assert.Contains("[ReportAntrag.ReportHeader] REISEKOSTEN GESAMT | 329,00 €", text)
        Assert.Contains("Messestand aufbauen", text)
    End Sub

    <Fact>
    Public Sub TravelRequestPreviewWritesItAsPdfIntoTheTempFolder()
        Dim text As String = Gedruckt(MitReise(), "click:Cont_antrag_öffnen,click:BarLarge_Vorschau,click:BarLarge_save", Path.GetTempPath(), "ReportGesamtausdruckAntrag_*.pdf")
        Assert.Contains("Wasserzeichen: ENTWURF", text)
        Assert.Contains("[ReportAntrag.ReportHeader] REISEKOSTEN GESAMT | 329,00 €", text)
    End Sub

    <Fact>
    Public Sub TripListIsExportedAsCsvXlsAndPdf()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "tv-" & Guid.NewGuid().ToString("N"))
        ' save(ext) builds the actions that export the list to Reisen.<ext> in the folder; its
        ' leading comma lets the three calls chain.
        Dim save As Func(Of String, String) = Function(ext) ",click:Cont_AllExp,set:fileNameComboBox=" & folder & "/Reisen." & ext & ",click:openSaveButton,wait"
        Gedruckt(MitReise(), "click:AuswahlAlleMonate1" & save("csv") & save("xls") & save("pdf"), folder)
        Dim row As String = "Max Mustermann;4711;" & Beginn & " 08:00;" & Ende & " 18:00;Berlin;München;327,00 €;327,00 €"
        Assert.Contains(row, File.ReadAllText(folder & "/Reisen.csv"))
        ' The xls and pdf exports hold the same row with tabs in place of semicolons.
        Assert.Contains(row.Replace(";", vbTab), File.ReadAllText(folder & "/Reisen.xls"))
        Assert.Contains(row.Replace(";", vbTab), File.ReadAllText(folder & "/Reisen.pdf"))
    End Sub

    <Fact>
    Public Sub PrintDialogOpensTheDesignerOfEachReportAfterAltCtrlShiftD()
        Dim rc As Integer
        ' The key combination on the print button makes the designer button available; each report
        ' button then opens its designer.
        Dim seen As String = MitReise().Run("TeltaVan.exe", "click:AuswahlAlleMonate1,click:BarLargeButton_print,key:btn_print=Alt+Control+Shift+D,click:btn_designer," &
            "click:btn_abrechnung,click:btn_einzel,click:btn_lohn,click:btn_tät,click:btn_zusammen,click:btn_gesamt,click:btn_monat,click:btn_cancel,click:btn_cancel,wait,exit", rc)
        For Each report As String In {"Abrechnung", "Einzelaufstellung", "Lohnsteuerbericht", "Tätigkeitsbericht", "Zusammenfassung", "Gesamtausdruck", "Monatsübersicht"}
            ' The trailing LF makes the form name match exactly, not as a prefix of a longer name.
            Assert.Contains("FORM|Report" & report & vbLf, seen)
        Next
        ' No message box may appear on the way.
        Assert.DoesNotContain("MSG|", seen)
    End Sub

    <Fact>
    Public Sub PreviewOfAllReportsFromTheListAndFromTheTripForm()
        Dim text As String = Gedruckt(MitReise(), "click:AuswahlAlleMonate1,click:BarButton_Rei_print,click:btnJa,OK,click:Bar_exit,wait:1000," &
            "click:BarLargeButton_Open,click:bbiVorschau,click:btnJa,OK,click:Bar_exit", Path.GetTempPath(), "ReportGesamtausdruck_*.pdf")
        For Each line As String In {"Name: | Max Mustermann | Personal-Nr.: | 4711", "[ReportAbrechnung.ReportHeader] Beginn der Reise: | " & Beginn & "  08:00 Uhr", "| AUSZAHLUNGSBETRAG | 327,00 €",
                                    "[ReportLohnsteuerbericht.ReportFooter] Summe | 327,00 €", "Montage der Anlage", "Seite 4 von 4"}
            ' Three parts mean two occurrences: one preview from the list and one from the trip
            ' form.
            Assert.Equal(3, text.Split({line}, StringSplitOptions.None).Length)
        Next
    End Sub

    <Fact>
    Public Sub TripFormPrintsAllReportsDirectly()
        ' wait:3000 lets the direct print finish before the trip form is closed.
        Dim text As String = Gedruckt(MitReise(), "click:AuswahlAlleMonate1,click:BarLargeButton_Open,click:bbiDruck,click:btnJa,wait:3000,click:Bar_exit")
        Assert.Contains("[ReportAbrechnung.ReportHeader] Name: | Max Mustermann | Personal-Nr.: | 4711", text)
        Assert.Contains("Ende der Reise: | " & Ende & "  18:00 Uhr", text)
        Assert.Contains("| REISEKOSTEN GESAMT | 327,00 € | 19,00 € | 308,00 € |", text)
        Assert.Contains("[ReportEinzelaufstellung.ReportFooter] Summe | 327,00 €", text)
        Assert.Contains("Montage der Anlage", text)
        Assert.Contains("Seite 4 von 4", text)
    End Sub

End Class
