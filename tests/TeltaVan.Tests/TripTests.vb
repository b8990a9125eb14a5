' Trips: a new trip through the trip form from the main window (saved, listed, reopened, deleted), and the rules
' of Berechnungen the trip's totals rest on, run in-process on the template databases.
<Collection("TeltaVan")>
Public Class TripTests

    ''' <summary>
    ''' Runs the program three times against one company database: the trip is created and saved,
    ''' reopened and saved again, then deleted from the list, with the database checked after each
    ''' run.
    ''' </summary>
    <Fact>
    Public Sub NewTripWithReceiptIsSavedListedReopenedAndDeleted()
        Dim tv As Program = Program.Installed()
        Dim rc As Integer
        tv.Run("TeltaVan.exe", "OK,set:Firma=Muster GmbH,click:btn_ok,click:AppMenu_btnBeenden,set:txt_name=Muster,click:btn_ok", rc)
        Dim db As String = Program.Data & "/Muster.rkdb"
        ' The traveller and destination go straight into the database file the first run created,
        ' so the trip form can offer them when the next run starts.
        Program.Query(db, "INSERT INTO Mitarbeiter (Name, MitarbeiterArt, Startort, aktiv) VALUES ('Max Muster', 'Arbeitnehmer', 'Hamburg', 1); INSERT INTO Zielorte (Zielort, LandID) VALUES ('Berlin', 1)")
        ' The demo edits only trips of the last 90 days.
        Dim b As String = Date.Today.AddDays(-10).ToString("dd.MM.yyyy"), e As String = Date.Today.AddDays(-8).ToString("dd.MM.yyyy")
        ' The script fills the first page, passes the allowance and meal pages unchanged, adds one
        ' cash receipt of 119 at 19 % input tax, saves, then reopens the trip from the list and
        ' saves it again.
        Dim seen As String = tv.Run("TeltaVan.exe", "click:BarLargeButton_neuereise2,set:Reisender=Max Muster,set:ZielortLookUp=Berlin,set:Zweck=Messe," &
            "set:BeginnDatum=" & b & ",set:BeginnUhrzeit=" & b & " 08:00,set:EndeDatum=" & e & ",set:EndeUhrzeit=" & e & " 18:00,click:Weiter," &
            "click:btn_fahtkosten,click:btn_ok_pauschalen,click:btn_ok_beköst,click:btn_belege_neu,set:Belegnummer=R1,set:BruttoW=119,set:VorsteuerProzent=19," &
            "set:Zahlung=Bar,click:BelegSpeichernSchließen,click:BarLarge_save,click:BarLargeButton_Open2,click:BarLarge_save,exit", rc)
        ' Any message box during the script would appear as a "MSG|" line in the output, so this
        ' checks that no warning or error was shown.
        Assert.DoesNotContain("MSG|", seen)
        Assert.Contains("click|BarLarge_save", seen.Substring(seen.IndexOf("BarLargeButton_Open2")))
        ' 14 + 28 + 14 for the days, 2 x 20 for the nights, the receipt
        Assert.Equal("Max Muster|Berlin|56|40|119|215", Program.Query(db, "SELECT Reisender, Zielort, Verpflegung, Übernachtung, Belege, Verpflegung + Übernachtung + Belege FROM Reisen"))
        ' The script never sets the receipt's kind, yet Bewirtung is expected to be stored.
        Assert.Equal("R1|Bewirtung|119|19|Bar", Program.Query(db, "SELECT Belegnummer, Art, BetragBrutto, Vorsteuer, Zahlung FROM ReisenBelege"))
        ' A trip from 10 to 8 days ago spans three calendar days, and each day gets one allowance
        ' row and one meal row.
        Assert.Equal("3|3", Program.Query(db, "SELECT (SELECT Count(*) FROM ReisenPauschalen), (SELECT Count(*) FROM ReisenBeköstigung)"))
        ' a receipt without a rate (as older data has it) shows in its fields at the rate 1
        Program.Query(db, "UPDATE ReisenBelege SET Kurs = NULL")
        ' Reopens the trip, walks its pages to the receipts and clicks the grid so the receipt's
        ' fields are filled from the stored row.
        seen = tv.Run("TeltaVan.exe", "click:BarLargeButton_Open2,click:Weiter,click:btn_fahtkosten,click:btn_ok_pauschalen,click:btn_ok_beköst,click:BelegeGrid,show:Belegnummer,show:BruttoW,exit", rc)
        Assert.Contains("SHOW|Belegnummer|R1", seen)
        Assert.Contains("SHOW|BruttoW|119,00", seen)

        ' Confirming the question deletes the trip, and the four zero counts show that its
        ' receipts, allowances and meals are removed with it.
        seen = tv.Run("TeltaVan.exe", "click:BarLargeButton_delete2,OK,exit", rc)
        Assert.Contains("Möchten Sie die ausgewählte Reise wirklich löschen?", seen)
        Assert.Equal("0|0|0|0", Program.Query(db, "SELECT (SELECT Count(*) FROM Reisen), (SELECT Count(*) FROM ReisenBelege), (SELECT Count(*) FROM ReisenPauschalen), (SELECT Count(*) FROM ReisenBeköstigung)"))
    End Sub

    ' The program's data sets on copies of the templates, and a trip form (not shown) holding the trip's dates.
    Friend Shared Function Trip(ByVal beginn As Date, ByVal ende As Date, Optional ByVal art As Integer = 1) As Integer
        ' The static flag makes the setup run once per test process, so every later call,
        ' including calls from the other test classes, reuses the same data sets and form.
        Static loaded As Boolean
        If Not loaded Then
            Program.Installed()
            ' A new temporary folder with a unique name receives copies of the templates, so the
            ' calculations never write into the installed files.
            Dim dir As String = Path.Combine(Path.GetTempPath(), "trip-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(dir)
            File.Copy(Program.Data & "/Templates/Reisekosten_tmp.rkdb", dir & "/R.rkdb")
            File.Copy(Program.Data & "/Templates/Pauschalen.rkdb", dir & "/P.rkdb")
            TeltaVan.Daten.ConnReisen = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dir & "/R.rkdb"
            TeltaVan.Daten.ConnPauschalen = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dir & "/P.rkdb"
            TeltaVan.Daten.PhysDBPath = Program.Data
            TeltaVan.DBDaten.CreateDataSets()
            TeltaVan.DBDaten.CreatePauschalen()
            ' The form is created but never shown; Berechnungen gets only the trip id, and the
            ' tests change this form's fields to get different results for the same id.
            TeltaVan.ModuleMain.ReiseForm = New TeltaVan.Reisen()
            loaded = True
        End If
        ' Trips are added to DSReisen only here, so ids count up 1, 2, 3 in call order; the
        ' returned row gets the traveller name "R" plus its id.
        Dim id As Integer = TeltaVan.DBDaten.DSReisen.Tables(0).Rows.Count + 1
        TeltaVan.DBDaten.DSReisen.Tables(0).Rows.Add(Nothing, id)("Reisender") = "R" & id
        With TeltaVan.ModuleMain.ReiseForm
            ' Kind, status, dates and times are set again on every call, because the form is
            ' shared and still holds the previous trip's values.
            .ReiseArt.EditValue = art
            .rgStatus.EditValue = 0
            .BeginnDatum.EditValue = beginn.Date
            .EndeDatum.EditValue = ende.Date
            .BeginnUhrzeit.EditValue = beginn
            .EndeUhrzeit.EditValue = ende
            .TaetBeginn.EditValue = beginn.Date
        End With
        Return id
    End Function

    ' Meal allowance, lodging allowance and meal cut of one day
    Private Shared Function Day(ByVal id As Integer, ByVal tag As Date, Optional ByVal land As Integer = 1) As String
        ' berechnePauschalen fills its outputs by reference; only the hours, the two allowances
        ' and the meal cut are returned.
        Dim h As Double, vp, üp, vpst, vpdir, üpoff, kürz As Decimal
        TeltaVan.Berechnungen.berechnePauschalen(land, tag, h, vp, üp, vpst, vpdir, üpoff, id, kürz)
        ' Yields text such as "16h 14/0/0"; decimals print in the current culture, so the meal
        ' tests replace commas with dots.
        Return h & "h " & vp & "/" & üp & "/" & kürz
    End Function

    <Fact>
    Public Sub AllowancesFollowHoursOfTheDayAndCountry()
        ' From 8:00 on the first day to 18:00 on the last gives 16 h, 24 h and 18 h; only the
        ' nights after the first day get the lodging allowance.
        Dim id As Integer = Trip(#3/3/2025 8:00:00 AM#, #3/5/2025 6:00:00 PM#)
        Assert.Equal("16h 14/0/0", Day(id, #3/3/2025#))
        Assert.Equal("24h 28/20/0", Day(id, #3/4/2025#))
        Assert.Equal("18h 14/20/0", Day(id, #3/5/2025#))
        Assert.Equal("24h 44/115/0", Day(id, #3/4/2025#, 58))
        ' one day: more than 8 hours give the small rate, 8 hours nothing
        id = Trip(#3/10/2025 8:00:00 AM#, #3/10/2025 5:00:00 PM#)
        ' Nine hours on a single day earn 14, while exactly eight earn nothing, so the limit is
        ' "more than eight hours".
        Assert.Equal("9h 14/0/0", Day(id, #3/10/2025#))
        id = Trip(#3/11/2025 8:00:00 AM#, #3/11/2025 4:00:00 PM#)
        Assert.Equal("8h 0/0/0", Day(id, #3/11/2025#))
    End Sub

    <Fact>
    Public Sub ProvidedMealsCutTheAllowanceAndCountAtTheirValues()
        Dim id As Integer = Trip(#3/3/2025 8:00:00 AM#, #3/5/2025 6:00:00 PM#)
        Dim meals As DataTable = TeltaVan.DBDaten.DSReisen_Beköst.Tables(0)
        Dim r As DataRow = meals.Rows.Add(Nothing, id)
        r("Datum") = #3/4/2025# : r("FrühstückIsTrue") = 1 : r("MittagessenIsTrue") = 0 : r("AbendessenIsTrue") = 0 : r("Zuzahlung") = 0
        ' breakfast 20 % of the full day's 28
        Assert.Equal("24h 28/20/5.6", Day(id, #3/4/2025#).Replace(",", "."))
        r("AbendessenIsTrue") = 1
        Assert.Equal("24h 28/20/16.8", Day(id, #3/4/2025#).Replace(",", "."))
        ' the traveller's own payment lowers the cut
        r("Zuzahlung") = 5
        Assert.Equal("24h 28/20/11.8", Day(id, #3/4/2025#).Replace(",", "."))
        Dim f, m, a As Decimal
        ' The per-meal values come from the date alone; no trip id is passed.
        TeltaVan.Berechnungen.berechneBeköstigung(#3/4/2025#, f, m, a)
        Assert.Equal("2.3/4.4/4.4", (f & "/" & m & "/" & a).Replace(",", "."))
        ' a payment above the meals' cut leaves no cut
        r("Zuzahlung") = 20
        ' A co-payment of 20 exceeds the 16,8 cut, and the cut stops at 0 instead of going below
        ' it.
        Assert.Equal("24h 28/20/0", Day(id, #3/4/2025#))
    End Sub

    <Fact>
    Public Sub KilometreCostIsTheRateForOwnCarsOnly()
        ' 200 business km give 60 at 0,30 for a car and 40 at 0,20 for a moped; rgFahrzeug 0 means
        ' an own vehicle.
        Dim id As Integer = Trip(#3/3/2025 8:00:00 AM#, #3/3/2025 6:00:00 PM#)
        With TeltaVan.ModuleMain.ReiseForm
            .Fahrzeugart.EditValue = "KFZ"
            .kmDienstlich.Text = "200"
            .rgFahrzeug.EditValue = 0
            Assert.Equal(60D, TeltaVan.Berechnungen.berechneFahrtkosten(id))
            .Fahrzeugart.EditValue = "Moped"
            Assert.Equal(40D, TeltaVan.Berechnungen.berechneFahrtkosten(id))
            ' company car, or a trip of receipts only
            .rgFahrzeug.EditValue = 1
            Assert.Equal(0D, TeltaVan.Berechnungen.berechneFahrtkosten(id))
            .rgFahrzeug.EditValue = 0
            ' rgFahrzeug is set back to 0 first, so this zero comes from trip kind 3 alone.
            .ReiseArt.EditValue = 3
            Assert.Equal(0D, TeltaVan.Berechnungen.berechneFahrtkosten(id))
        End With
    End Sub

End Class
