' Trips from the main window's list: copy, close with the automatic voucher number, reset (rights, 24 hours,
' reset code), the list's filters by month, traveller and payment, and marking a trip paid.
<Collection("TeltaVan")>
Public Class TripListTests

    Private Shared ReadOnly Company As String = Program.Data & "/Muster.rkdb"
    Private Shared ReadOnly Beginn As Date = Date.Today.AddDays(-10)

    ' Company Muster with one trip of Max Muster (Hamburg - Berlin, 10 to 8 days ago, a receipt of 119) made in the trip form.
    Private Shared Function WithTrip() As Program
        Dim tv As Program = Program.Installed()
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", 0)
        Program.Query(Company, "INSERT INTO Mitarbeiter (Name, MitarbeiterArt, Startort, aktiv) VALUES ('Max Muster', 'Arbeitnehmer', 'Hamburg', 1); INSERT INTO Zielorte (Zielort, LandID) VALUES ('Berlin', 1)")
        tv.Run("TeltaVan.exe", "click:BarLargeButton_neuereise2,set:Reisender=Max Muster,set:ZielortLookUp=Berlin,set:Zweck=Messe," & Dates(Beginn, Beginn.AddDays(2)) &
            "click:Weiter,click:btn_fahtkosten,click:btn_ok_pauschalen,click:btn_ok_beköst,click:btn_belege_neu,set:Belegnummer=R1,set:BruttoW=119," &
            "set:VorsteuerProzent=19,set:Zahlung=Bar,click:BelegSpeichernSchließen,click:BarLarge_save,exit", 0)
        Assert.Equal("1", Program.Query(Company, "SELECT Count(*) FROM Reisen"))
        Return tv
    End Function

    Private Shared Function Dates(ByVal b As Date, ByVal e As Date) As String
        Return String.Format("set:BeginnDatum={0:dd.MM.yyyy},set:BeginnUhrzeit={0:dd.MM.yyyy} 08:00,set:EndeDatum={1:dd.MM.yyyy},set:EndeUhrzeit={1:dd.MM.yyyy} 18:00,", b, e)
    End Function

    Private Shared Function Trips(ByVal columns As String) As String
        Return Program.Query(Company, "SELECT " & columns & " FROM Reisen ORDER BY ReiseID")
    End Function

    <Fact>
    Public Sub TripIsCopiedWithNewDatesAndItsOwnAllowances()
        Dim tv As Program = WithTrip()
        Dim b As Date = Date.Today.AddDays(-5)
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarLargeButton_Copy2," & Dates(b, b.AddDays(1)) &
            "click:Weiter,click:btn_fahtkosten,click:btn_ok_pauschalen,click:btn_ok_beköst,click:BarLarge_save,exit", 0)
        Assert.DoesNotContain("MSG|", seen)
        ' the copy keeps traveller, route and purpose; its allowances are its own two days (14 + 14, one night 20)
        Assert.Equal(String.Format("1|Max Muster|Berlin|Messe|{0:yyyy-MM-dd}|56|40|angelegt" & vbLf & "2|Max Muster|Berlin|Messe|{1:yyyy-MM-dd}|28|20|angelegt", Beginn, b),
                     Trips("ReiseID, Reisender, Zielort, Zweck, date(BeginnDatum), Verpflegung, Übernachtung, x_status"))
        Assert.Equal("2", Program.Query(Company, "SELECT Count(*) FROM ReisenPauschalen WHERE ReiseID = 2"))
    End Sub

    <Fact>
    Public Sub TripIsClosedWithTheNextVoucherNumberAndResetAgain()
        Dim tv As Program = WithTrip()
        ' numbering on (RK<year>-<3 digits>); closed, its reset code shown in the list, reset (no user system: no code asked)
        ' and closed again: the trip keeps its number
        Dim seen As String = tv.Run("TeltaVan.exe", "click:bbiAutoNummer,set:CheckEdit1=True,set:txt_format=RK%J-%n,set:txStellen=3,click:SimpleButton1," &
            "click:BarLargeButton_Open2,click:bbiAbschließen,wait:500,click:Bar_exit,wait,click:Cont_Code,OK," &
            "click:BarLargeButton_Open2,click:bbiZurück,wait:500,click:Bar_exit,wait,click:Cont_Code,OK,exit", 0)
        Assert.Contains("MSG|Code Status rücksetzen|Code: ", seen)
        Assert.Contains("MSG|Unbekannter Fehler|Codegenerierung nicht möglich!", seen)
        Assert.Equal("0|angelegt|RK" & Beginn.Year & "-001|1", Trips("gesperrt, x_status, Belegnummer, x_abgeschlossen IS NOT NULL"))
        tv.Run("TeltaVan.exe", "click:BarLargeButton_Open2,click:bbiAbschließen,wait:500,exit", 0)
        Assert.Equal("1|abgeschlossen|RK" & Beginn.Year & "-001", Trips("gesperrt, x_status, Belegnummer"))
        Assert.Equal("1", Program.Query(Company, "SELECT Wert FROM Einstellungen WHERE Einstellung = 'LfdAutoNummer'"))
    End Sub

    <Fact>
    Public Sub ClosedTripIsResetWithoutCodeWithin24HoursAndOnlyWithTheRightCodeAfter()
        Dim tv As Program = WithTrip()
        ' user Meier (traveller Max Muster) may reset within 24 hours, or later with the reset code
        Program.Query(Company, "INSERT INTO Passtabelle (Name, Passwort, Zugriff_RK, Aktiv, Email, x_reisender) VALUES ('Meier', 'geheim', 'ReiNeu,ReiZurueck24,ReiZurueckCode', 1, 'meier@example.test', 'Max Muster');" &
            "INSERT OR REPLACE INTO Einstellungen (Einstellung, Wert) VALUES ('Benutzersystem', '1')")
        Const Login As String = "set:BenutzerLookUp=2,set:PWD=geheim,click:Log_In,click:BarLargeButton_Open2,"
        Dim seen As String = tv.Run("TeltaVan.exe", Login & "click:bbiAbschließen,wait:500,click:bbiZurück,wait:500,exit", 0)
        Assert.DoesNotContain("INPUT|", seen)
        Assert.Equal("0|angelegt", Trips("gesperrt, x_status"))
        ' closed two days ago: the code is asked for, a wrong one refused
        Program.Query(Company, "UPDATE Reisen SET gesperrt = 1, x_status = 'abgeschlossen', x_abgeschlossen = datetime('now', 'localtime', '-2 days')")
        seen = tv.Run("TeltaVan.exe", Login & "click:bbiZurück,input:123,OK,wait:500,exit", 0)
        Assert.Contains("INPUT|Status zurücksetzen|123", seen)
        Assert.Contains("MSG|Fehler|Der Code ist falsch!", seen)
        Assert.Equal("1|abgeschlossen", Trips("gesperrt, x_status"))
    End Sub

    ' Deleted after the list's filters were used, the trip takes its allowance and meal rows along.
    <Fact>
    Public Sub TripDeletedAfterTheListFiltersLeavesNoRowsBehind()
        Dim tv As Program = WithTrip()
        tv.Run("TeltaVan.exe", "click:AuswahlMonatMinus1,click:AuswahlMonatPlus,click:bbiOffen,click:bbiBezahlt,click:bbiAlle,click:BarLargeButton_delete,OK,wait:500,exit", 0)
        Assert.Equal("0|0|0|0", Program.Query(Company, "SELECT (SELECT Count(*) FROM Reisen), (SELECT Count(*) FROM ReisenBelege), (SELECT Count(*) FROM ReisenPauschalen), (SELECT Count(*) FROM ReisenBeköstigung)"))
    End Sub

    <Fact>
    Public Sub ListFiltersByMonthTravellerAndPaymentAndATripIsMarkedPaid()
        Dim tv As Program = WithTrip()
        ' a closed trip of Erika Beispiel two months back, paid out
        Dim d As String = Date.Today.AddMonths(-2).ToString("yyyy-MM-dd")
        Program.Query(Company, "INSERT INTO Reisen (ReiseID, Reisender, Art, BeginnDatum, BeginnUhrzeit, EndeDatum, EndeUhrzeit, Startort, Zielort, Verpflegung, gesperrt, x_status, x_Buchungsmonat) " &
            "VALUES (2, 'Erika Beispiel', 1, '" & d & "', 28800, '" & d & "', 64800, 'Hamburg', 'Berlin', 14, 1, 'abgeschlossen', '" & d & "');" &
            "INSERT INTO ReiseAuszahlung (ReiseID, Datum, BetragBrutto, Belegnummer) VALUES (2, '" & d & "', 14, 1); UPDATE Reisen SET gesperrt = 1 WHERE ReiseID = 1")
        Const Shown As String = "show:GridView1.Reisender,"
        Dim seen As String = tv.Run("TeltaVan.exe", "click:AuswahlHeute1,click:AuswahlMonatMinus1,click:AuswahlMonatMinus1," & Shown & "click:AuswahlAlleMonate1," &
            "click:bbiOffen," & Shown & "click:bbiBezahlt," & Shown & "click:bbiAlle,click:biReisendeAusw," & Shown &
            "click:bbiOffen,click:Cont_Bezahlt,wait:500," & Shown & "exit", 0)
        Dim lists As String() = seen.Split({vbLf}, StringSplitOptions.None).Where(Function(l) l.StartsWith("SHOW|")).Select(Function(l) l.Substring(l.LastIndexOf("|") + 1)).ToArray()
        ' the month two back, the open ones, the paid ones, Max Muster's (the traveller menu's last entry, as it is sorted),
        ' then the open ones after the payout
        Assert.Equal({"Erika Beispiel", "Max Muster", "Erika Beispiel", "Max Muster", ""}, lists)
        ' 56 + 40 + 119 paid out today, the trip's first payout
        Assert.Equal(Date.Today.ToString("yyyy-MM-dd") & "|215|1", Program.Query(Company, "SELECT date(Datum), BetragBrutto, Belegnummer FROM ReiseAuszahlung WHERE ReiseID = 1"))
    End Sub

End Class
