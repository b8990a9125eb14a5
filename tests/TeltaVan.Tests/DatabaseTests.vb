' In-process tests of TeltaVan's database access (DBDaten, Import.sqlExecute, Laender, settings, JRO) on a company
' database made from the template and set up as DataAccess.CreateConnection does, with the Jet SQL the program sends.
Imports System.Globalization
Imports TeltaVan

''' <summary>
''' Sharing the "TeltaVan" collection puts this class with the other TeltaVan test classes, so xUnit
''' runs them one after another rather than in parallel; they all overwrite the same shared state
''' (the Daten paths and connection strings, the DBDaten data sets, the settings).
''' </summary>
<Collection("TeltaVan")>
Public Class DatabaseTests

    ''' <summary>
    ''' xUnit builds a new instance for each test method, so each test gets its own company folder
    ''' from the constructor.
    ''' </summary>
    Private ReadOnly Folder As String
    Private ReadOnly Db As String

    ' An error the program reports in a message box: the box is closed (the call then fails), so the test does not wait.
    Private Shared ReadOnly Watcher As New Threading.Timer(AddressOf CloseBoxes, Nothing, 500, 500)

    ''' <summary>
    ''' The German culture matters to the inputs below: toDecDBString("1,0875") and the Laender
    ''' dates such as "31.12.2020" are read as German text.
    ''' </summary>
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Folder = Company()
        Db = Folder & "/Muster.rkdb"
    End Sub

    ''' <summary>
    ''' Runs on the timer's thread every 500 ms; it closes only forms whose type name is
    ''' MessageBoxForm, so the program's other windows stay open.
    ''' </summary>
    Private Shared Sub CloseBoxes(ByVal state As Object)
        ' ToList takes a snapshot, because closing a form removes it from OpenForms while the loop
        ' would still be walking that collection.
        For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
            ' BeginInvoke posts Close to the thread that owns the form instead of calling it from
            ' the timer thread; the Visible check skips boxes that are not yet shown or are
            ' already closing.
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then f.BeginInvoke(New Windows.Forms.MethodInvoker(AddressOf f.Close))
        Next
    End Sub

    ' <path>\Muster.rkdb, <path>\Templates\Pauschalen.rkdb and the template, from the schema the install uses.
    Friend Shared Function Company() As String
        ' Climbs from the test output folder until the folder holding Reisekosten.slnx is found,
        ' so the schema scripts resolve however deep the build output lies.
        Dim repo As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(repo, "Reisekosten.slnx"))
            ' The trailing "/" is trimmed first: GetDirectoryName(".../bin/Debug/") returns
            ' ".../bin/Debug", the same folder, while ".../bin/Debug" returns ".../bin".
            repo = Path.GetDirectoryName(repo.TrimEnd("/"c))
        Loop
        ' The GUID in "N" form gives each call its own folder, so the second Company() call in the
        ' settings test does not overwrite the first company.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "rk-" & Guid.NewGuid().ToString("N"))
        ' Creating Templates also creates dir itself.
        Directory.CreateDirectory(dir & "/Templates")
        ' The ".read" command has the query helper run the schema script into the new file, which
        ' becomes the company database.
        Program.Query(dir & "/Muster.rkdb", ".read '" & repo & "/001_TeltaVan/Schema/Reisekosten_tmp.sql'")
        Program.Query(dir & "/Templates/Pauschalen.rkdb", ".read '" & repo & "/001_TeltaVan/Schema/Pauschalen.sql'")
        ' The template is copied before any test adds rows, so it holds only what the schema
        ' script made.
        File.Copy(dir & "/Muster.rkdb", dir & "/Templates/Reisekosten_tmp.rkdb")
        Dim conn As String = "Provider=" & Variablen.DBProvider & ";Data Source="
        ' General is assigned before the next lines, because ConnReisen is built from it.
        UserLog.General = ""
        Daten.PhysDBPath = dir
        Daten.PhysDB = dir & "/Muster.rkdb"
        ' The Jet connection strings use "\" between folder and file, as the program's own paths
        ' do, while PhysDB keeps "/".
        Daten.ConnReisen = conn & dir & "\Muster.rkdb;Jet OLEDB:Database Password=" & UserLog.General
        Daten.ConnPauschalen = conn & dir & "\Templates\Pauschalen.rkdb;Jet OLEDB:Database Password="
        Return dir
    End Function

    <Fact>
    Public Sub LoadingClosesOpenTripsAndTheBuilderSavesEdits()
        ' BeginnUhrzeit 30600 is 8 × 3600 + 30 × 60 seconds, i.e. 08:30; gesperrt 0 makes the trip
        ' start open.
        Program.Query(Db, "INSERT INTO Reisen (ReiseID, Reisender, BeginnDatum, BeginnUhrzeit, EndeDatum, gesperrt) VALUES (1, 'Muster', '2024-03-14 00:00:00', 30600, '2024-03-15 00:00:00', 0)")
        DBDaten.CreateDataSets()
        ' The query helper joins columns with "|" and rows with vbLf; loading has locked the ended
        ' trip and set both its closing date and its booking month to its end date.
        Assert.Equal("1|abgeschlossen|2024-03-15 00:00:00|2024-03-15 00:00:00", Program.Query(Db, "SELECT gesperrt, x_status, x_abgeschlossen, x_Buchungsmonat FROM Reisen"))
        Dim trip As DataRow = DBDaten.DSReisen.Tables(0).Rows(0)
        Assert.Equal(New Date(2024, 3, 14), trip("BeginnDatum"))
        Assert.Equal(True, trip("gesperrt"))
        ' Kilometergeld is filled as Decimal, so the 12.6D assigned below keeps its exact value.
        Assert.Equal(GetType(Decimal), trip.Table.Columns("Kilometergeld").DataType)
        ' a new trip gets its counter, an edited one is written by its key, a deleted one removed
        Dim neu As DataRow = DBDaten.DSReisen.Tables(0).NewRow()
        neu("ReiseID") = 2 : neu("Reisender") = "Schmidt" : neu("EndeDatum") = New Date(2024, 4, 2) : neu("gesperrt") = False : neu("Kilometergeld") = 12.6D
        DBDaten.DSReisen.Tables(0).Rows.Add(neu)
        trip("Reisender") = "Müller"
        Assert.True(DBDaten.Update_DSReisen(False))
        Assert.Equal(Program.Query(Db, "SELECT ID FROM Reisen WHERE ReiseID = 2"), CStr(neu("ID")))
        ' The first trip's empty Kilometergeld shows as nothing after the last "|"; 12.6 is
        ' written as a number, not as German text.
        Assert.Equal("Müller|1|" & vbLf & "Schmidt|0|12.6", Program.Query(Db, "SELECT Reisender, gesperrt, Kilometergeld FROM Reisen ORDER BY ReiseID"))
        trip.Delete()
        Assert.True(DBDaten.Update_DSReisen(True))
        Assert.Equal("Schmidt", CStr(DBDaten.DSReisen.Tables(0).Rows(0)("Reisender")))
        Assert.Equal("1", Program.Query(Db, "SELECT count(*) FROM Reisen"))
    End Sub

    <Fact>
    Public Sub JetStatementsRunAsTheProgramWritesThem()
        Program.Query(Db, "INSERT INTO Reisen (ReiseID, Reisender, EndeDatum, gebucht) VALUES (1, 'Muster', '2024-03-15 00:00:00', 0), (2, 'Schmidt', '2024-04-02 00:00:00', 0)")
        ' "DELETE *" is Jet syntax; four Belegarten rows are expected to remain.
        Assert.True(Import.sqlExecute("DELETE * FROM Belegarten WHERE Kostenart Is Null", Daten.ConnReisen))
        Assert.Equal("4", Program.Query(Db, "SELECT count(*) FROM Belegarten"))
        ' A Jet date literal is month first whatever the culture, so only the trip ending before
        ' April is marked booked.
        Assert.True(Import.sqlExecute("UPDATE Reisen SET gebucht = True WHERE EndeDatum < #04/01/2024#", Daten.ConnReisen))
        ' toDecDBString turns "1,0875" into "1.0875", so the German comma cannot split the VALUES
        ' list.
        Assert.True(Import.sqlExecute("INSERT INTO Tageskurse (Code, Datum, Kurs) VALUES ('USD', #03/15/2024#, " & toDecDBString("1,0875") & ")", Daten.ConnReisen))
        Assert.True(Import.sqlExecute("ALTER TABLE ReisenBeköstigung ADD Zuschuss Currency DEFAULT 0", Daten.ConnReisen))
        ' The saved query is then read like a table; sorting Status descending puts "nein" before
        ' "ja", so TOP 1 yields the unbooked trip.
        Assert.True(Import.sqlExecute("CREATE PROCEDURE GebuchteReisen AS SELECT Reisender, IIf(gebucht = True, 'ja', 'nein') AS Status FROM Reisen;", Daten.ConnReisen))
        Dim t As DataTable = DBDaten.CreateDS(Daten.ConnReisen, "SELECT TOP 1 * FROM GebuchteReisen ORDER BY Status DESC").Tables(0)
        Assert.Equal("Schmidt|nein", String.Join("|", t.Rows.Cast(Of DataRow).Select(Function(r) r("Reisender") & "|" & r("Status"))))
        ' fill types: dates as DateTime, Yes/No as Boolean, currency as Decimal; umlaut names in another case
        Dim kurs As DataRow = DBDaten.CreateDS(Daten.ConnReisen, "SELECT * FROM tageskurse WHERE Datum = #3/15/2024#").Tables(0).Rows(0)
        Assert.Equal(New Date(2024, 3, 15), kurs("Datum"))
        Assert.Equal(1.0875, kurs("Kurs"))
        Dim r1 As DataRow = DBDaten.CreateDS(Daten.ConnReisen, "SELECT gebucht FROM Reisen WHERE ReiseID = 1").Tables(0).Rows(0)
        Assert.Equal(True, r1("gebucht"))
        ' The brackets let the umlaut name pass; the column comes back named as stored
        ' ("Frühstück"), not as typed.
        Dim bek As DataTable = DBDaten.CreateDS(Daten.ConnReisen, "SELECT [frühstück], zuschuss FROM reisenbeköstigung").Tables(0)
        Assert.Equal(GetType(Decimal), bek.Columns("zuschuss").DataType)
        Assert.Equal("Frühstück", bek.Columns(0).ColumnName)
        ' a column added as Setup adds one keeps its type, and gets a default only when it has one
        Assert.True(Import.sqlExecute(DBDaten.AlterTableAddStr("Reisen", New DataColumn("Erstattet", GetType(Boolean)), 0, 0), Daten.ConnReisen))
        Assert.True(Import.sqlExecute(DBDaten.AlterTableAddStr("Reisen", New DataColumn("Satz", GetType(Decimal)), 10, 2), Daten.ConnReisen))
        Dim neu As DataTable = DBDaten.CreateDS(Daten.ConnReisen, "SELECT Erstattet, Satz FROM Reisen WHERE ReiseID = 2").Tables(0)
        Assert.Equal(GetType(Boolean), neu.Columns("Erstattet").DataType)
        Assert.Equal(GetType(Decimal), neu.Columns("Satz").DataType)
        ' Both columns are Null in an existing row: neither new column got a default here.
        Assert.True(IsDBNull(neu.Rows(0)("Erstattet")) AndAlso IsDBNull(neu.Rows(0)("Satz")))
    End Sub

    <Fact>
    Public Sub SettingsTravelToAnotherCompanyThroughAFile()
        Program.Query(Db, "INSERT INTO Einstellungen (Einstellung, Wert) VALUES ('FirmendatenFirma', 'Muster GmbH'), ('LetzterMonat', '03.2024')")
        Dim export As String = Folder & "\System\Export.rkn"
        Directory.CreateDirectory(Folder & "/System")
        ' Form1.EinstellungenExport: a new file, filled by make-table queries into it
        Assert.True(ReiseExportFTP.createNewDatabase(export))
        ' SELECT … INTO … IN 'file' is Jet's make-table query into another database file; the Like
        ' filters pick the settings that travel.
        Assert.True(Import.sqlExecute("SELECT * INTO Einstellungen IN '" & export & "' FROM Einstellungen WHERE Einstellung Like 'Firmendaten%' or Einstellung like 'Version%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", Daten.ConnReisen))
        Assert.True(Import.sqlExecute("SELECT * INTO Belegarten IN '" & export & "' FROM Belegarten", Daten.ConnReisen))
        ' FTPImportEinstellungen: another company replaces its settings with the file's
        Dim other As String = Company()
        ' The old rows go first, so the rows inserted from the file do not sit beside duplicates.
        Assert.True(Import.sqlExecute("DELETE * FROM Einstellungen WHERE Einstellung Like 'Firmendaten%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", Daten.ConnReisen))
        Assert.True(Import.sqlExecute("DELETE * FROM Belegarten", Daten.ConnReisen))
        Assert.True(Import.sqlExecute("INSERT INTO Einstellungen SELECT * FROM Einstellungen IN '" & export & "' WHERE Einstellung Like 'Firmendaten%' OR Einstellung Like 'Benutzersystem%' OR Einstellung Like 'RKAntragsverfahren%'", Daten.ConnReisen))
        Assert.True(Import.sqlExecute("INSERT INTO Belegarten SELECT * FROM Belegarten IN '" & export & "'", Daten.ConnReisen))
        ' The settings data set is rebuilt, because getKonfigMandant reads from it and not from
        ' the file.
        DBDaten.DSEinstellungen = DBDaten.CreateDSEinstellungen()
        Assert.Equal("Muster GmbH", getKonfigMandant("FirmendatenFirma"))
        Assert.Null(getKonfigMandant("LetzterMonat"))
        Assert.Equal(Program.Query(Db, "SELECT count(*) FROM Belegarten"), Program.Query(other & "/Muster.rkdb", "SELECT count(*) FROM Belegarten"))
    End Sub

    <Fact>
    Public Sub CountryListsHoldTheCountriesWhoseAllowancesAreInForce()
        ' all countries, Germany (LandID 1) first, the rest by name with umlauts beside their letters
        DBDaten.CreatePauschalen()
        Dim names = Function(t As DataTable) t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToList()
        Dim all As List(Of String) = names(DBDaten.DSPauschalen.Tables("LND"))
        Assert.Equal(13, all.Count)
        Assert.Equal("Deutschland", all(0))
        ' Ö is sorted as O, between Niederlande and Polen.
        Assert.True(all.IndexOf("Niederlande") < all.IndexOf("Österreich") AndAlso all.IndexOf("Österreich") < all.IndexOf("Polen"))
        ' An empty date gives the same list as the full table.
        Assert.Equal(all, names(Laender("")))
        ' on a date, the countries with rates in force then: Germany's from 2010 on, the others' from 2021 on
        Assert.Equal(all, names(Laender("01.07.2026")))
        Assert.Equal({"Deutschland"}, names(Laender("31.12.2020")))
    End Sub

    <Fact>
    Public Sub ReceiptNumbersFollowTheFormatAndRestartEachYear()
        DBDaten.DSEinstellungen = DBDaten.CreateDSEinstellungen()
        ' %n is the running number, %j the two-digit year.
        setKonfigMandant("AutoNummerFormat", "%n/%j")
        setKonfigMandant("LfdAutoNummer", "152")
        ' the example the settings form shows: %n/%j becomes 153/10
        Assert.Equal("153/10", GetAutoNummer(2010))
        SetAutonummer(2010)
        Assert.Equal("153", Program.Query(Db, "SELECT Wert FROM Einstellungen WHERE Einstellung = 'LfdAutoNummer'"))
        Assert.Equal("154/10", GetAutoNummer(2010))
        ' A new year starts again at 1.
        Assert.Equal("1/11", GetAutoNummer(2011))
        SetAutonummer(2011)
        setKonfigMandant("AutoNummerStellen", "4")
        setKonfigMandant("AutoNummerFormat", "RK-%J-%n")
        ' %J is the four-digit year; AutoNummerStellen 4 pads the counter, so 2 becomes 0002.
        Assert.Equal("RK-2011-0002", GetAutoNummer(2011))
    End Sub

    <Fact>
    Public Sub CompactingKeepsTheDataAndDropsTheTemporaryFile()
        ' 20000 rows of 80 hex characters (40 random bytes each) make the file large; after the
        ' DROP, the freed pages stay in the file.
        Program.Query(Db, "CREATE TABLE Ballast AS WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 20000) SELECT i, hex(randomblob(40)) AS x FROM n")
        Assert.True(Import.sqlExecute("DROP TABLE Ballast", Daten.ConnReisen))
        Dim before As Long = New FileInfo(Db).Length
        ' Compacts into the _tmp file, which must be gone afterwards, with the company file
        ' smaller and its Optionen row still readable.
        Assert.True(JRO.CompactDatabase(Daten.PhysDB, Daten.PhysDB & "_tmp.rkdb"))
        Assert.False(File.Exists(Daten.PhysDB & "_tmp.rkdb"))
        Assert.True(New FileInfo(Db).Length < before)
        Assert.Equal("00006.00001.00016", Program.Query(Db, "SELECT DBVersion FROM Optionen"))
    End Sub

End Class
