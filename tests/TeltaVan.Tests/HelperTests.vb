' In-process tests of the rules in TeltaVan's helper modules (Hilfsfunktionen, DataSetHelper, ZipLib) as the program,
' set to German (ModuleMain), calls them.
Imports System.Globalization
Imports TeltaVan

<Collection("TeltaVan")>
Public Class HelperTests

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
    End Sub

    <Fact>
    Public Sub GermanNumbersBecomeSqlLiterals()
        Assert.Equal(12.5D, toDec("12,50"))
        Assert.Equal(1234.56D, toDec("1.234,56"))
        Assert.Equal(0D, toDec(DBNull.Value))
        Assert.Equal(0D, toDec(" "))
        Assert.Equal(4.8D, toDec(4.8R))
        Assert.Equal("12.5", toDecDBString("12,5"))
        Assert.Equal("0.2", toDecDBString(0.2))
        Assert.Equal("0", toDecDBString(DBNull.Value))
        Assert.Equal("'O''Neil'", notIsNull("O'Neil"))
        Assert.Equal("Null", notIsNull(DBNull.Value))
        Assert.Equal(DBNull.Value, notNull(""))
    End Sub

    <Fact>
    Public Sub TimesAreSecondsSinceMidnightAndDatesJetLiterals()
        ' Reisen stores BeginnUhrzeit as seconds (SetTime of the time editor), the grid shows GetTime
        Assert.Equal(30600, SetTime("08:30"))
        Assert.Equal(30600, SetTime(New Date(2024, 3, 15, 8, 30, 0)))
        Assert.Equal("08:30", GetTime(30600))
        Assert.Equal("17:05", GetTime(New Date(1899, 12, 30, 17, 5, 0)))
        Assert.Equal("00:00", GetTime(DBNull.Value))
        ' Form1.Reiseliste: date and time joined into the trip's beginning; Berechnungen: hours of a day
        Assert.Equal(New Date(2024, 3, 15, 8, 30, 0), CDate(New Date(2024, 3, 15) & " " & GetTime(30600)))
        Assert.Equal(8.5, SetTime(GetTime(30600)) / 60 / 60)
        ' RefreshLänderListe builds its key date as German text
        Assert.Equal("#01/13/2021#", ToAccDBDate("13.01.2021"))
        Assert.Equal("#03/05/2024#", ToAccDBDate(New Date(2024, 3, 5, 14, 0, 0)))
    End Sub

    <Fact>
    Public Sub ResetCodeDependsOnTheClosingMinuteAndSurvivesTyping()
        Dim closed As New Date(2024, 3, 15, 14, 27, 10)
        Dim code As Integer = ReiseCode(closed)
        Assert.InRange(code, 100000, 999999)
        Assert.Equal(code, ReiseCode(closed.AddSeconds(40)))
        Assert.NotEqual(code, ReiseCode(closed.AddMinutes(1)))
        Assert.NotEqual(code, ReiseCode(closed.AddDays(1)))
        ' Reisen.WaehrungAuszahlung compares the typed code as CInt(toDec(text))
        Assert.Equal(code, CInt(toDec(code.ToString)))
    End Sub

    <Fact>
    Public Sub MonthListsHoldEachMonthOfTheTripsOnceNewestFirst()
        Dim t As New DataTable("Reisen")
        t.Columns.Add("EndeDatum", GetType(Date))
        t.Columns.Add("x_Buchungsmonat", GetType(Date))
        t.Rows.Add(New Date(2024, 3, 15), New Date(2024, 4, 1))
        t.Rows.Add(New Date(2023, 1, 2), New Date(2023, 1, 2))
        t.Rows.Add(New Date(2024, 3, 31), DBNull.Value)
        DBDaten.DSReisen = New DataSet
        DBDaten.DSReisen.Tables.Add(t)
        ' the forms list them as Format(row("Monate"), "MM.yyyy")
        Assert.Equal({"03.2024", "01.2023"}, SetMonat().Rows.Cast(Of DataRow).Select(Function(r) Format(r("Monate"), "MM.yyyy")))
        Assert.Equal({"04.2024", "01.2023"}, SetBuchungsMonat().Rows.Cast(Of DataRow).Select(Function(r) Format(r("Monate"), "MM.yyyy")))
    End Sub

    <Fact>
    Public Sub DistinctValuesAreSortedWithoutNulls()
        Dim t As New DataTable
        t.Columns.Add("Reisender", GetType(String))
        For Each n As Object In {"Schmidt", "Müller", DBNull.Value, "Schmidt", "Albers"}
            t.Rows.Add(n)
        Next
        Dim d As DataTable = New DataSetHelper().SelectDistinct("DistinctMitarbeiter", t, "Reisender")
        Assert.Equal("DistinctMitarbeiter", d.TableName)
        Assert.Equal({"Albers", "Müller", "Schmidt"}, d.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Reisender"))))
    End Sub

    <Fact>
    Public Sub ZipArchivesRoundTripFoldersAndFiles()
        Dim root As String = Path.Combine(Path.GetTempPath(), "zip-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(root & "/Daten/System")
        File.WriteAllText(root & "/Daten/Muster.rkdb", "Firma")
        File.WriteAllText(root & "/Daten/System/Setup.txt", "Ä")
        ' Form1.Datenaustausch packs the data folder, a backup packs the company file (callers give Windows paths)
        Assert.True(ZipLib.CreateArchive(root & "\Daten.zip", root & "\Daten"))
        Assert.True(ZipLib.CreateArchive(root & "/Muster.zip", root & "/Daten/Muster.rkdb"))
        Assert.True(ZipLib.ExtractArchive(root & "/Daten.zip", root & "/Neu"))
        Assert.Equal("Ä", File.ReadAllText(root & "/Neu/System/Setup.txt"))
        Assert.True(ZipLib.ExtractArchive(root & "/Muster.zip", root & "/Neu"))
        Assert.Equal("Firma", File.ReadAllText(root & "/Neu/Muster.rkdb"))
        Assert.False(ZipLib.CreateArchive(root & "/Fehlt.zip", root & "/Fehlt"))
        ' a settings import is taken only when it holds a settings file
        Assert.False(ZipLib.ExtractImport1(root & "/Muster.zip", root & "/Import"))
        File.WriteAllText(root & "/Daten/Muster.rke", "x")
        Assert.True(ZipLib.CreateArchive(root & "/Import.zip", root & "/Daten/Muster.rke"))
        Assert.True(ZipLib.ExtractImport1(root & "/Import.zip", root & "/Import"))
        Assert.True(File.Exists(root & "/Import/Muster.rke"))
    End Sub

End Class
