' The trip form's further jobs as the user reaches them from the main window: distances (looked up, taken over into
' the master data, and the Entfernungen form), accounting a single trip, the link to its travel request, receipts in
' foreign currency; and the km cost rules, in-process. The route button ends in the shell, which hands no URL on here.
<Collection("TeltaVan")>
Public Class TripFormTests

    Private Shared ReadOnly Company As String = Program.Data & "/Muster.rkdb"

    ' Company Muster with traveller Max Muster (start Hamburg) and the destinations Berlin and München.
    Private Shared Function Muster() As Program
        Dim tv As Program = Program.Installed()
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", 0)
        Program.Query(Company, "INSERT INTO Mitarbeiter (Name, MitarbeiterArt, Startort, aktiv) VALUES ('Max Muster', 'Arbeitnehmer', 'Hamburg', 1);" &
            "INSERT INTO Startorte (Startort) VALUES ('Hamburg'); INSERT INTO Zielorte (Zielort, LandID) VALUES ('Berlin', 1), ('München', 1)")
        Return tv
    End Function

    ' A new trip of the given days back (the demo edits only the last 90 days), its first page filled.
    Private Shared Function NewTrip(ByVal von As Integer, ByVal bis As Integer, ByVal ziel As String) As String
        Dim b As String = Date.Today.AddDays(-von).ToString("dd.MM.yyyy"), e As String = Date.Today.AddDays(-bis).ToString("dd.MM.yyyy")
        Return "click:BarLargeButton_neuereise2,set:Reisender=Max Muster,set:Zweck=Messe,set:BeginnDatum=" & b & ",set:BeginnUhrzeit=" & b & " 08:00," &
            "set:EndeDatum=" & e & ",set:EndeUhrzeit=" & e & " 18:00,type:ZielortLookUp=" & ziel & ",click:Weiter,"
    End Function

    <Fact>
    Public Sub DistancesFormSavesNewEditedAndDeletedRows()
        Dim tv As Program = Muster()
        ' the country follows the destination picked
        tv.Run("TeltaVan.exe", "click:BarButton_stamm_entfernung,click:BarNeu,set:GridView1.Startort=Hamburg,set:GridView1.Zielort=Berlin,set:GridView1.KM=290,click:BarSchließen,exit", 0)
        Assert.Equal("Hamburg|Berlin|1|290", Program.Query(Company, "SELECT Startort, Zielort, LandID, KM FROM Entfernungen"))
        ' a row without km is refused
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarButton_stamm_entfernung,set:GridView1.KM=300,click:BarNeu,set:GridView1.Startort=Hamburg,click:BarSpeichern,OK,click:BarDelete,Yes,click:BarSchließen,exit", 0)
        Assert.Contains("Die Felder 'Startort','Zielort','Land-Zielort' und 'KM' dürfen nicht leer bleiben!", seen)
        Assert.Equal("Hamburg|Berlin|300", Program.Query(Company, "SELECT Startort, Zielort, KM FROM Entfernungen"))
        tv.Run("TeltaVan.exe", "click:BarButton_stamm_entfernung,click:BarDelete,Yes,click:BarSchließen,exit", 0)
        Assert.Equal("0", Program.Query(Company, "SELECT Count(*) FROM Entfernungen"))
    End Sub

    <Fact>
    Public Sub KnownDistanceIsOfferedAndANewOneIsTakenIntoTheMasterData()
        Dim tv As Program = Muster()
        Program.Query(Company, "INSERT INTO Entfernungen (Startort, Zielort, LandID, KM) VALUES ('Hamburg', 'Berlin', 1, 290)")
        Dim seen As String = tv.Run("TeltaVan.exe", NewTrip(20, 18, "Berlin") & "click:btn_km,click:BarLarge_save," &
            NewTrip(10, 8, "München") & "type:kmDienstlich=600,click:btn_neueentfernung,click:BarSchließen,click:BarLarge_save,exit", 0)
        Assert.DoesNotContain("MSG|", seen)
        Assert.Equal("Berlin|290|290" & vbLf & "München|600|600", Program.Query(Company, "SELECT Zielort, kmDienstlich, kmGesamt FROM Reisen ORDER BY BeginnDatum"))
        Assert.Equal("Hamburg|München|1|600", Program.Query(Company, "SELECT Startort, Zielort, LandID, KM FROM Entfernungen WHERE Zielort = 'München'"))
    End Sub

    <Fact>
    Public Sub ClosedTripIsAccountedFromItsForm()
        Dim tv As Program = Muster()
        tv.Run("TeltaVan.exe", NewTrip(10, 8, "Berlin") & "click:btn_fahtkosten,click:btn_ok_pauschalen,click:btn_ok_beköst,click:btn_belege_neu," &
            "set:Belegnummer=R1,set:BruttoW=119,set:VorsteuerProzent=19,set:Zahlung=Bar,click:BelegSpeichernSchließen,click:BarLarge_save," &
            "click:BarLargeButton_Open2,click:bbiAbschließen,wait:500,exit", 0)
        ' the receipt is the first booking of the closed trip
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarLargeButton_Open2,click:bbiKontierung,set:KontierungsGridView.Auszahlungskonto=1590," &
            "set:KontierungsGridView.Gegenkonto=4660,click:btn_ok,wait:500,exit", 0)
        Assert.DoesNotContain("MSG|", seen)
        Assert.Equal("R1|1590|4660", Program.Query(Company, "SELECT Belegnummer, Auszahlungskonto, Gegenkonto FROM ReisenBelege"))
    End Sub

    <Fact>
    Public Sub TripMadeFromARequestOpensItAgain()
        Dim tv As Program = Muster()
        Program.Query(Company, "INSERT INTO ReiseAntrag (ReiseID, Reisender, ReisenderArt, Art, BeginnDatum, BeginnUhrzeit, EndeDatum, EndeUhrzeit, Startort, Zielort, Zweck, " &
            "Verpflegung, Übernachtung, Belege, Fahrtkosten, Kosten, Status, x_guid) VALUES (1, 'Max Muster', 1, 1, '" & Date.Today.AddDays(-10).ToString("yyyy-MM-dd") &
            "', 28800, '" & Date.Today.AddDays(-8).ToString("yyyy-MM-dd") & "', 64800, 'Hamburg', 'Berlin', 'Messe', 0, 0, 0, 0, 0, 'genehmigt', 'G-1')")
        ' the request opens from the trip (closed again without saving), then the trip is saved
        Dim seen As String = tv.Run("TeltaVan.exe", "click:Cont_antrag_öffnen,click:BarLarge_reiseerstellen,click:BarLarge_save,wait:500," &
            "click:BarLargeButton_Open2,click:bbiAntrag,click:BarLarge_save,click:BarLarge_save,exit", 0)
        Assert.DoesNotContain("Es wurde kein entspr. Reisekostenantrag gefunden.", seen)
        Assert.Equal(4, Split(seen, "click|BarLarge_save").Length)
        Assert.Equal("Max Muster|Berlin|G-1", Program.Query(Company, "SELECT Reisender, Zielort, x_antragnr FROM Reisen"))
        Assert.Equal("erstellt", Program.Query(Company, "SELECT Status FROM ReiseAntrag"))
    End Sub

    ' A rate of the day from the Kurse form, or asked for when the receipt needs it (and kept): the amount is divided by it.
    <Fact>
    Public Sub ForeignReceiptsAreConvertedAtTheRateOfTheirDay()
        Dim tv As Program = Muster()
        Dim b As String = Date.Today.AddDays(-10).ToString("dd.MM.yyyy")
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarButton_stamm_Kurse,set:Waehrung=USD,click:BarButton_neu,set:GridView1.Datum=" & b & ",set:GridView1.Kurs=1\,25,click:BarButton_Close," &
            NewTrip(10, 8, "Berlin") & "click:btn_fahtkosten,click:btn_ok_pauschalen,click:btn_ok_beköst," &
            "click:btn_belege_neu,set:Belegnummer=R1,set:Waehrung=USD,set:BruttoW=125,set:VorsteuerProzent=0,set:Zahlung=Bar,click:BelegSpeichernSchließen," &
            "click:btn_belege_neu,set:Belegnummer=R2,set:Waehrung=CHF,set:txKurs=0\,8,click:cmdOK,set:BruttoW=50,set:VorsteuerProzent=0,set:Zahlung=Bar,click:BelegSpeichernSchließen," &
            "click:BarLarge_save,exit", 0)
        Assert.DoesNotContain("MSG|", seen)
        Assert.Equal("R1|USD|1.25|125|100" & vbLf & "R2|CHF|0.8|50|62.5", Program.Query(Company, "SELECT Belegnummer, Waehrung, Kurs, BetragBruttoW, BetragBrutto FROM ReisenBelege ORDER BY Belegnummer"))
        Assert.Equal("CHF|0.8" & vbLf & "USD|1.25", Program.Query(Company, "SELECT Code, Kurs FROM Tageskurse ORDER BY Code"))
        Assert.Equal("162.5", Program.Query(Company, "SELECT Belege FROM Reisen"))
    End Sub

    ' A co-payment typed key by key for a ticked breakfast counts whole before its cell is left (the cut is 20 % of 28
    ' less 3,50, and the trip saved from the ribbon has it), and a receipt's deduction changes its subtotal as it is typed.
    <Fact>
    Public Sub MealCoPaymentAndReceiptDeductionCountAtOnce()
        Dim tv As Program = Muster()
        Dim seen As String = tv.Run("TeltaVan.exe", NewTrip(10, 8, "Berlin") & "click:btn_fahtkosten,click:btn_ok_pauschalen," &
            "set:BeköstigungGridView._Frühstück=True,type:BeköstigungGridView._Zuzahlung=3\,5,wait:500,show:BeköstigungGridView.Zuzahlung," &
            "show:AuswertungKuerzung,click:bbiSave,click:btn_ok_beköst," &
            "click:btn_belege_neu,set:BruttoW=100,set:AbzugSonstigesW=10,wait:300,show:Zwischensumme,exit", 0)
        Assert.Contains("SHOW|BeköstigungGridView.Zuzahlung|3,5;", seen)
        Assert.Contains("SHOW|AuswertungKuerzung|- 2,10", seen)
        Assert.Contains("SHOW|Zwischensumme|90,00", seen)
        Assert.Equal("2.1", Program.Query(Company, "SELECT VerpflPauschKuerzung FROM Reisen"))
    End Sub

    ' A day's cut goes with its meals: deleting the first day's meals (breakfast and lunch less 0,50, at most that day's
    ' 14,00) leaves no cut, and after "alle neu" the second day's dinner (11,20) is gone too; the saved trip has only the
    ' breakfast then ticked (5,60) when it is saved and closed.
    <Fact>
    Public Sub MealCutsFollowTheMealsLeftAfterDeleteAndAllNew()
        Dim tv As Program = Muster()
        Dim seen As String = tv.Run("TeltaVan.exe", NewTrip(10, 8, "Berlin") & "click:btn_fahtkosten,click:btn_ok_pauschalen," &
            "set:BeköstigungGridView._Frühstück=True,set:BeköstigungGridView._Mittagessen=True,type:BeköstigungGridView._Zuzahlung=0\,5," &
            "wait:300,show:AuswertungKuerzung,click:btn_beköst_delete,Yes,wait:300,show:AuswertungKuerzung," &
            "set:BeköstigungGridView._Abendessen=True,wait:300,show:AuswertungKuerzung,click:btn_beköst_alleneu,Yes," &
            "set:BeköstigungGridView._Frühstück=True,wait:300,click:BarLarge_save,exit", 0)
        Assert.Contains("SHOW|AuswertungKuerzung|- 14,00 €" & vbLf & "click|btn_beköst_delete", seen)
        Assert.Contains("SHOW|AuswertungKuerzung|- 0,00 €" & vbLf & "set|BeköstigungGridView._Abendessen", seen)
        Assert.Contains("SHOW|AuswertungKuerzung|- 11,20 €" & vbLf & "click|btn_beköst_alleneu", seen)
        Assert.Equal("5.6", Program.Query(Company, "SELECT VerpflPauschKuerzung FROM Reisen"))
        Assert.Equal("5.6" & vbLf & "0" & vbLf & "0", Program.Query(Company, "SELECT VerpflPauschKuerzung FROM ReisenPauschalen ORDER BY Datum"))
    End Sub

    ' "New" on the allowance and meal pages adds no day past the trip's end, and the new day is the focused row
    ' (the delete after it takes the new day, not the first).
    <Fact>
    Public Sub NewDaysStayWithinTheTripAndTheNewOneIsFocused()
        Dim tv As Program = Muster()
        Dim seen As String = tv.Run("TeltaVan.exe", NewTrip(10, 8, "Berlin") & "click:btn_fahtkosten,click:btn_psch_neu,click:btn_ok_pauschalen," &
            "click:btn_beköst_deleteall,Yes,click:btn_beköst_neu,click:btn_beköst_neu,click:btn_beköst_delete,Yes," &
            "click:btn_beköst_neu,click:btn_beköst_neu,click:btn_beköst_neu,click:BarLarge_save,exit", 0)
        Assert.Equal(2, Split(seen, "MSG||Das gewählte Datum liegt nicht im Reisezeitraum.").Length - 1)
        Dim days As String = String.Join(vbLf, {10, 9, 8}.Select(Function(d) Date.Today.AddDays(-d).ToString("yyyy-MM-dd")))
        Assert.Equal(days, Program.Query(Company, "SELECT date(Datum) FROM ReisenPauschalen ORDER BY Datum"))
        Assert.Equal(days, Program.Query(Company, "SELECT date(Datum) FROM ReisenBeköstigung ORDER BY Datum"))
    End Sub

    <Fact>
    Public Sub KilometreCostAddsPassengersAndPrefersTheCompanyRate()
        ' 2013: 0,30 per km and 0,02 per passenger km for a car
        Dim id As Integer = TripTests.Trip(#3/4/2013 8:00:00 AM#, #3/4/2013 6:00:00 PM#)
        Dim mit As DataTable = TeltaVan.DBDaten.DSReisen_Mitfahrer.Tables(0)
        Dim m As DataRow = mit.Rows.Add()
        m("ReiseID") = id : m("AnzahlMitfahrer") = 2 : m("AnzahlKM") = 150
        With TeltaVan.ModuleMain.ReiseForm
            .Fahrzeugart.EditValue = "KFZ"
            .kmDienstlich.Text = "200"
            .rgFahrzeug.EditValue = 0
        End With
        Assert.Equal(66D, TeltaVan.Berechnungen.berechneFahrtkosten(id))
        ' a company rate valid at the trip's end replaces the official one, which stays for the official figure
        Dim fi As DataTable = TeltaVan.DBDaten.DSFahrtKostenpsch_FI.Tables(0)
        Dim r As DataRow = fi.Rows.Add()
        r("gültigAb") = #1/1/2013# : r("Fahrzeugart") = "KFZ" : r("kmPauschale") = 0.35D : r("AufschlagProMitgenommenerPerson") = 0.03D
        Try
            Assert.Equal(79D, TeltaVan.Berechnungen.berechneFahrtkosten(id))
            Assert.Equal(66D, TeltaVan.Berechnungen.berechneFahrtkosten(id, True))
            r("gültigAb") = #1/1/2014#
            Assert.Equal(66D, TeltaVan.Berechnungen.berechneFahrtkosten(id))
        Finally
            fi.Rows.Remove(r)
            mit.Rows.Remove(m)
        End Try
    End Sub

End Class
