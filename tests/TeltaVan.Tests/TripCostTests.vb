' The trip form's travel costs, activity report, meals, advances and cost centre, typed in from the main window
' and saved, opened and saved again; and the rule that the vehicle picked brings its use from the master data.
' Passengers can't be typed in: from 2014 on the form keeps them locked (no passenger surcharge since then), and
' the demo edits only the last 90 days; their km cost is a rule of TripFormTests.
<Collection("TeltaVan")>
Public Class TripCostTests

    <Fact>
    Public Sub PrivateCarMealsAdvanceActivityReportAndCostCentreAreSavedAndKept()
        Dim tv As Program = Program.Installed()
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", 0)
        Dim db As String = Program.Data & "/Muster.rkdb"
        ' Max Muster drives his own car; the company's cost centre VT
        Program.Query(db, "INSERT INTO Fahrzeuge (Kennzeichen, Nutzungsart) VALUES ('HH-MM 1', 'Privatfahrzeug');" &
            "INSERT INTO Mitarbeiter (Name, MitarbeiterArt, Startort, FahrzeugID, aktiv) VALUES ('Max Muster', 'Arbeitnehmer', 'Hamburg', 1, 1);" &
            "INSERT INTO Startorte (Startort) VALUES ('Hamburg'); INSERT INTO Zielorte (Zielort, LandID) VALUES ('Berlin', 1);" &
            "INSERT INTO Kost1 (Bez, Kuerzel, KstNr) VALUES ('Vertrieb', 'VT', '100')")
        Dim b As String = Date.Today.AddDays(-10).ToString("dd.MM.yyyy"), e As String = Date.Today.AddDays(-8).ToString("dd.MM.yyyy")
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarLargeButton_neuereise2,type:Reisender=Max Muster,set:Zweck=Messe,set:BeginnDatum=" & b &
            ",set:BeginnUhrzeit=" & b & " 08:00,set:EndeDatum=" & e & ",set:EndeUhrzeit=" & e & " 18:00,type:ZielortLookUp=Berlin,type:LookUpKoSt1=VT," &
            "type:Tätigkeitsbericht=True,click:Weiter,click:btn_ttb_neu,set:TätigkeitsberichtGridView._von=" & b & " 09:00,set:TätigkeitsberichtGridView._bis=" & b & " 17:00," &
            "set:TätigkeitsberichtGridView.Tätigkeit=Messestand,click:btn_save_ttb,type:Tachoanfang=1000,type:Tachoende=1600,type:kmDienstlich=500,click:btn_fahtkosten," &
            "click:btn_ok_pauschalen,set:BeköstigungGridView._Frühstück=True,set:BeköstigungGridView._Zuzahlung=2,click:btn_ok_beköst,click:btn_belege_weiter," &
            "click:btn_vorschuss_neu,set:VorschüsseGridView.BetragBrutto=100,click:btn_save_vorschüsse1,click:BarLarge_save," &
            "click:BarLargeButton_Open2,show:TätigkeitsberichtGridView.Tätigkeit,show:VorschüsseGridView.BetragBrutto,show:BeköstigungGridView._Frühstück,click:BarLarge_save,exit", 0)
        Assert.DoesNotContain("MSG|", seen)
        Assert.Contains("SHOW|TätigkeitsberichtGridView.Tätigkeit|Messestand", seen)
        Assert.Contains("SHOW|VorschüsseGridView.BetragBrutto|100", seen)
        Assert.Contains("SHOW|BeköstigungGridView._Frühstück|True;False;False", seen)
        Assert.Contains("click|BarLarge_save", seen.Substring(seen.IndexOf("BarLargeButton_Open2")))
        ' the private car from the traveller: 500 km business at 0,30; the odometer's rest is private
        Assert.Equal("KFZ|HH-MM 1|1|1000|1600|500|100|600|150", Program.Query(db, "SELECT Fahrzeugart, KFZKennzeichen, Fahrzeugnutzung, Tachoanfang, Tachoende, kmDienstlich, kmPrivat, kmGesamt, Kilometergeld FROM Reisen"))
        ' breakfast on the first day cuts 20 % of 28 less the 2 paid; the advance; the cost centre and the report
        Assert.Equal("56|3.6|100|VT|1", Program.Query(db, "SELECT Verpflegung, VerpflPauschKuerzung, Vorschuss, Kost1, Tätigkeitsbericht FROM Reisen"))
        Assert.Equal("1|2" & vbLf & "0|0" & vbLf & "0|0", Program.Query(db, "SELECT FrühstückIsTrue, Zuzahlung FROM ReisenBeköstigung ORDER BY Datum"))
        Assert.Equal(Date.Today.AddDays(-10).ToString("yyyy-MM-dd") & "|09:00|17:00|Messestand", Program.Query(db, "SELECT date(Datum), strftime('%H:%M', von), strftime('%H:%M', bis), Tätigkeit FROM ReisenTätigkeitsbericht"))
        Assert.Equal("1|100", Program.Query(db, "SELECT ReiseID, BetragBrutto FROM ReisenVorschüsse"))
    End Sub

    <Fact>
    Public Sub PickedVehicleBringsItsUseFromTheMasterData()
        Dim id As Integer = TripTests.Trip(#3/3/2025 8:00:00 AM#, #3/3/2025 6:00:00 PM#)
        Dim fz As DataTable = TeltaVan.DBDaten.DSFahrzeuge.Tables(0)
        Dim added As New List(Of DataRow)
        For Each v As String() In {New String() {"P-1", "Privatfahrzeug"}, New String() {"D-1", "Dienstfahrzeug"}}
            added.Add(fz.Rows.Add())
            added.Last()("Kennzeichen") = v(0) : added.Last()("Nutzungsart") = v(1)
        Next
        Try
            With TeltaVan.ModuleMain.ReiseForm
                .Fahrzeugart.EditValue = "KFZ"
                .kmDienstlich.Text = "200"
                .Kennzeichen.EditValue = "D-1"
                Assert.Equal(1, CInt(.rgFahrzeug.EditValue))
                Assert.Equal(0D, TeltaVan.Berechnungen.berechneFahrtkosten(id))
                .Kennzeichen.EditValue = "P-1"
                Assert.Equal(0, CInt(.rgFahrzeug.EditValue))
                Assert.Equal(60D, TeltaVan.Berechnungen.berechneFahrtkosten(id))
            End With
        Finally
            added.ForEach(AddressOf fz.Rows.Remove)
        End Try
    End Sub

End Class
