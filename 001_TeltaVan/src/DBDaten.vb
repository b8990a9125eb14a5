' Loads each table of the travel-expense database into its own module-level DataSet through an
' OleDbDataAdapter with a command builder, and writes edits back through the matching Update_DS*
' function. CreateDataSets or CreateDataSetsChange fill all of them in one pass and then do
' upkeep: close trips that have no status, make sure an Administrator user exists, and copy
' missing access functions from a template database. Every Create and Update function locks on the
' module's type, so only one load or save runs at a time. A failed load shows the error and ends
' the program through databaseerror. Helpers cover ad-hoc queries, filtered table copies, ALTER
' TABLE text, access checks and a progress dialog.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

''' <summary>
''' Every field here is module-wide and mostly Public, so a Create or Update call that reassigns a
''' DataSet or adapter replaces it for every caller at once; code that still holds the old object
''' keeps working on the old rows.
''' </summary>
Module DBDaten
    ' *************** Allgemeine Datenbankfunktionen **************************

    Private tt As Threading.Thread

    ''' <summary>
    ''' Set by CreateDA together with Da_Conn; the command builder created there registers itself
    ''' with this adapter, so da.Update on the table CreateDA returned writes changes back.
    ''' </summary>
    Public da As OleDbDataAdapter
    Public da1 As OleDbDataAdapter
    Public da2 As OleDbDataAdapter
    ''' <summary>
    ''' Connection used by CreateDA; it is opened there and left open after the fill, so
    ''' CloseConnections is what closes it.
    ''' </summary>
    Public Da_Conn As OleDbConnection
    ''' <summary>
    ''' Every CreateDS* method and RefreshLänderListe assign a fresh OleDbConnection here, so Conn
    ''' only refers to the connection of the most recent load; each adapter keeps its own reference
    ''' to the connection it was built with.
    ''' </summary>
    Public Conn As OleDbConnection
    Public Conn1 As OleDbConnection
    Public Conn2 As OleDbConnection

    ''' <summary>
    ''' Holds the tables FK, FA, LND, PSCH and PSCHBEK from the separate allowance database
    ''' (ConnPauschalen); RefreshLänderListe refills LND in place.
    ''' </summary>
    Public DSPauschalen As DataSet

    ''' <summary>
    ''' Each DS* field below pairs with the da* adapter after it: CreateDS&lt;Name&gt; sets both,
    ''' and Update_DS&lt;Name&gt; pushes the DataSet's changes back through that adapter, so an
    ''' Update call only works after the matching Create call has run.
    ''' </summary>
    Public DSReisen As DataSet
    Public daReisen As OleDbDataAdapter
    Public DSBelegarten As DataSet
    Public daBelegarten As OleDbDataAdapter
    Public DSWaehrung As DataSet
    Public daWaehrung As OleDbDataAdapter
    Public DSTageskurse As DataSet
    Public daTageskurse As OleDbDataAdapter
    Public DSEinstellungen As DataSet
    Public daEinstellungen As OleDbDataAdapter
    Public DSFahrtKostenpsch_FI As DataSet
    Public daFahrtKostenpsch_FI As OleDbDataAdapter
    Public DSFahrzeuge As DataSet
    Public daFahrzeuge As OleDbDataAdapter
    Public DSKontierungsdaten As DataSet
    Public daKontierungsdaten As OleDbDataAdapter
    Public DSMitarbeiter As DataSet
    Public daMitarbeiter As OleDbDataAdapter
    Public DSReisen_Beköst As DataSet
    Public daReisen_Beköst As OleDbDataAdapter
    Public DSReisen_Belege As DataSet
    Public daReisen_Belege As OleDbDataAdapter
    Public DSReisen_Mitfahrer As DataSet
    Public daReisen_Mitfahrer As OleDbDataAdapter
    Public DSReisen_Pauschalen As DataSet
    Public daReisen_Pauschalen As OleDbDataAdapter
    Public DSReisen_TtBericht As DataSet
    Public daReisen_TtBericht As OleDbDataAdapter
    Public DSReisen_Vorschüsse As DataSet
    Public daReisen_Vorschüsse As OleDbDataAdapter
    Public DSReisen_Auszahlung As DataSet
    Public daReisen_Auszahlung As OleDbDataAdapter
    Public DSÜbernachtung_FI As DataSet
    Public daÜbernachtung_FI As OleDbDataAdapter
    Public DSVerpflegung_FI As DataSet
    Public daVerpflegung_FI As OleDbDataAdapter
    Public DSZahlungsarten As DataSet
    Public daZahlungsarten As OleDbDataAdapter
    Public DSZielorte As DataSet
    Public daZielorte As OleDbDataAdapter
    Public DSStartorte As DataSet
    Public daStartorte As OleDbDataAdapter
    Public DSBenutzer As DataSet
    Public daBenutzer As OleDbDataAdapter
    Public DSZugriff As DataSet
    Public daZugriff As OleDbDataAdapter
    Public DSAntrag As DataSet
    Public daAntrag As OleDbDataAdapter
    Public DSEntfernung As DataSet
    Public daEntfernung As OleDbDataAdapter
    Public DSKost1 As DataSet
    Public daKost1 As OleDbDataAdapter
    Public DSKost2 As DataSet
    Public daKost2 As OleDbDataAdapter

    ''' <summary>
    ''' Progress dialog; created once at module load and replaced on each StartPBTX call, so
    ''' StopPBTX closes whichever instance was created last.
    ''' </summary>
    Private PB As New Ladebalken1

    ''' <summary>
    ''' Creates a new dialog, sets its German caption and message and shows it modally; ShowDialog
    ''' returns only after StopPBTX sets the dialog result, which is why CreateDataSetsChange runs
    ''' this on its own thread.
    ''' </summary>
    Public Sub StartPBTX()
        PB = New Ladebalken1
        PB.Text = "Datenaufbereitung läuft..."
        PB.Label1.Text = "Die Daten werden zusammengestellt." & vbNewLine & _
                         "Bitte haben Sie Geduld, dies kann einige Sekunden dauern..."
        PB.ShowDialog()
        ' DoEvents after the dialog has closed lets pending window messages on this thread be
        ' handled before the thread ends.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a modal form ends its ShowDialog loop; the Close call and DoEvents
    ''' that follow finish the shutdown and let the closing messages be processed.
    ''' </summary>
    Public Sub StopPBTX()
        PB.DialogResult = DialogResult.OK
        PB.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each Close has its own empty Try block, so a connection that is Nothing (a
    ''' NullReferenceException) or fails to close does not stop the others from being closed;
    ''' closing an OleDbConnection that is already closed does nothing.
    ''' </summary>
    Public Sub CloseConnections()
        Try
            Da_Conn.Close()
        Catch
        End Try
        Try
            Conn.Close()
        Catch
        End Try
        Try
            Conn1.Close()
        Catch
        End Try
        Try
            Conn2.Close()
        Catch
        End Try
    End Sub

    ' **************************************************************************

    ' ************* allgemeines Dataset *************************

    Public Function CreateDS(ByVal ConnReisen As String, ByVal strSQL As String) As DataSet
        ' Runs any SELECT on a short-lived connection and returns the rows in one table named
        ' TestDS, with no adapter kept for writing back. The lock is the same one every Create and
        ' Update method takes; a thread that already holds it may enter again, so calling this
        ' from inside another locked method does not deadlock.
        SyncLock GetType(DBDaten)
            Try
                ' These locals hide the module fields Conn and da, so an ad-hoc query leaves the
                ' shared connection and adapter untouched.
                Dim Conn As New OleDbConnection(ConnReisen)
                Dim da As New OleDbDataAdapter(strSQL, Conn)
                Dim ds As New DataSet

                ds.Clear()
                ds.Tables.Add("TestDS")
                ' EnforceConstraints False and BeginLoadData switch off constraint checks,
                ' notifications and index upkeep while Fill adds rows; EndLoadData turns them back
                ' on once all rows are in.
                ds.EnforceConstraints = False
                ds.Tables("TestDS").BeginLoadData()

                Conn.Open()
                ' Fill adds the query's columns to the empty TestDS table (the default
                ' MissingSchemaAction is Add), so the table's schema comes entirely from the
                ' SELECT.
                da.Fill(ds, "TestDS")
                Conn.Close()
                ' The rows are already in memory at this point, so the connection is closed and
                ' disposed before the table is handed back.
                Conn.Dispose()

                ds.Tables("TestDS").EndLoadData()

                Return ds
            Catch ex As Exception
                wr.newwriter = True
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Like CreateDS, but it keeps the adapter and connection in the module fields da and Da_Conn
    ''' and attaches a command builder, so the returned table named DSName can later be saved with
    ''' da.Update. A second call replaces both fields, after which the earlier table can no longer
    ''' be saved through da.
    ''' </summary>
    Public Function CreateDA(ByVal ConnReisen As String, ByVal strSQL As String, ByVal DSName As String) As DataSet
        SyncLock GetType(DBDaten)
            Try
                Da_Conn = New OleDbConnection(ConnReisen)
                da = New OleDbDataAdapter(strSQL, Da_Conn)

                ' The builder generates INSERT, UPDATE and DELETE commands from the SELECT text
                ' when da.Update needs them; this works only for a single-table query whose result
                ' includes a primary key or unique column.
                Dim dsbuilder As New OleDbCommandBuilder(da)
                Dim ds As New DataSet

                ds.Clear()
                ds.Tables.Add(DSName)
                ds.EnforceConstraints = False
                ds.Tables(DSName).BeginLoadData()
                ' Da_Conn is opened explicitly; Fill leaves an already open connection open, so it
                ' stays open until CloseConnections or the failure path disposes it.
                Da_Conn.Open()
                ' The fill targets the DataTable itself, so the table carries the DSName passed
                ' in; for example, DSName "Kost1" yields ds.Tables("Kost1").
                da.Fill(ds.Tables(DSName))
                ds.Tables(DSName).EndLoadData()

                ' AcceptChanges marks every loaded row Unchanged, so a da.Update straight after
                ' the load sends nothing until rows are edited.
                ds.AcceptChanges()

                Return ds
            Catch ex As Exception
                ' On failure the connection is disposed before the error handler ends the program.
                Da_Conn.Dispose()
                wr.newwriter = True
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Returns a new, unbound DataTable with the columns of the first table in DS and only the rows
    ''' matching strSelect, in the order strOrder gives; it works in memory only. Example: strSelect
    ''' "ReiseID = 7" with strOrder "Datum" copies the rows of trip 7 sorted by a column named
    ''' Datum. Edits to the result do not reach DS, because the rows are copies.
    ''' </summary>
    Public Function CreateDT(ByVal strSelect As String, ByVal strOrder As String, ByVal DS As DataSet) As DataTable
        SyncLock GetType(DBDaten)
            Try
                Dim datr As DataRow()
                Dim dtq As DataTable
                Dim dr As DataRow

                ' DataTable.Select uses DataColumn expression syntax: an empty filter returns all
                ' rows and an empty sort keeps the table order; a filter that names an unknown
                ' column throws, and the program then ends through databaseerror.
                datr = DS.Tables(0).Select(strSelect, strOrder)
                ' Clone copies the schema (columns, keys and constraints) but none of the rows.
                dtq = DS.Tables(0).Clone()

                For Each dr In datr
                    ' ImportRow copies the values and the row state, so a row that was Added or
                    ' Modified in DS is still Added or Modified in the copy.
                    dtq.ImportRow(dr)
                Next
                Return dtq

            Catch ex As Exception
                wr.newwriter = True
                databaseerror(ex.ToString)

            End Try
        End SyncLock
    End Function

    ' *****************************************

    Public Function CreatePauschalen() As Boolean
        ' ***************************** Pauschalen *******************************
        ' Tabellen: FahrtKostenpauschalen, Fahrzeugarten, Länder, Pauschalen   *'
        ' ************************************************************************
        DSPauschalen = New DataSet
        ' Fills DSPauschalen from the allowance database; the empty DataSet created just before is
        ' replaced at once by the result.
        DSPauschalen = CreateDSPauschalen()
    End Function

    ''' <summary>
    ''' Loads five lookup tables from the ConnPauschalen database through one connection that stays
    ''' open for all five fills. The adapters are locals without a command builder, and nothing in
    ''' this module writes DSPauschalen back to the database.
    ''' </summary>
    Public Function CreateDSPauschalen() As DataSet
        ' Verbindung zur Pauschalendatenbank
        SyncLock GetType(DBDaten)
            Try

                ' Conn now points at the allowance database, so after this call it no longer
                ' refers to the connection of any earlier ConnReisen load.
                Conn = New OleDbConnection(ConnPauschalen)

                ' FahrtKostenPauschalen
                Dim daFK As New OleDbDataAdapter("SELECT * FROM Fahrtkostenpauschalen ORDER BY Fahrzeugart", Conn)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("FK")
                ' The short table names FK, FA, LND, PSCH and PSCHBEK are the keys other code must
                ' use with DSPauschalen.Tables; RefreshLänderListe depends on LND existing.
                ds.Tables.Add("FA")
                ds.Tables.Add("LND")
                ds.Tables.Add("PSCH")
                ds.Tables.Add("PSCHBEK")
                ds.EnforceConstraints = False
                ' Verbindung zur Datenbank öffnen
                Conn.Open()

                ' Because Conn is already open, each Fill leaves it open, so the five queries
                ' share one open connection and the single Close after the last fill ends it.
                daFK.Fill(ds, "FK")

                ' Fahrzeugarten
                Dim daFA As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM Fahrzeugarten ORDER BY Fahrzeugart", Conn)
                daFA.Fill(ds, "FA")

                ' Länder
                Dim daLND As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM Länder WHERE Name Is Not Null ORDER BY IIf(LandID=1,LandID,Name)", Conn)
                ' Only countries that have a name are loaded; the sort key is LandID for the row
                ' with LandID 1 and the name for every other row, as the IIf in the ORDER BY
                ' gives.
                daLND.Fill(ds, "LND")

                ' Pauschalen
                Dim daPSCH As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM Pauschalen ORDER BY LandID", Conn)
                ' PSCH is ordered by LandID, so all allowance rows of one country sit next to each
                ' other.
                daPSCH.Fill(ds, "PSCH")

                ' Pauschalen Beköstigung
                Dim daPSCHBEK As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM [Pauschalen Beköstigung] ORDER BY gültigAb", Conn)
                ' The table name contains a space, so Access needs it in square brackets; the rows
                ' are ordered by their gültigAb date.
                daPSCHBEK.Fill(ds, "PSCHBEK")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ' The connection is closed before the DataSet is returned; on failure
                ' databaseerror ends the program instead.
                Return ds
            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Rebuilds the LND table of DSPauschalen so that it lists only countries with at least one
    ''' allowance row valid from 1 January of iYear onward. It opens its own connection in Conn and
    ''' takes no lock. Any exception is swallowed: a failure before the Clear leaves LND as it was,
    ''' and a failure during the fill can leave it empty. DSPauschalen must already be loaded, since
    ''' LND is looked up by name.
    ''' </summary>
    Sub RefreshLänderListe(ByVal iYear As Integer)
        Try
            ' Builds a German-format date text; for an iYear of Y the text is "01.01.Y", which
            ' ToAccDBDate turns into the date expression placed in the WHERE clause.
            Dim dat As String = "01.01." & iYear

            Conn = New OleDbConnection(ConnPauschalen)

            Conn.Open()

            Dim SQL As String = ""
            ' Grouping by name and currency fields merges countries that share all of them into
            ' one row carrying the lowest LandID, so the same name with the same currency fields
            ' appears only once.
            SQL = "SELECT Min(L.LandID) as LandID, L.Name, L.WaeISOCode, L.Waehrung, L.LandISO2 from Länder L"
            SQL += " LEFT OUTER JOIN Pauschalen P ON L.LandID = P.LandID"
            ' The filter tests a Pauschalen column, so a country with no matching Pauschalen row
            ' gets a null there and is dropped; the LEFT OUTER JOIN therefore keeps only countries
            ' with at least one allowance dated on or after the given date.
            SQL += " WHERE(P.gültigAB >= " & ToAccDBDate(dat) & " And Name Is Not null)"
            SQL += " group by L.Name, L.WaeISOCode, L.Waehrung, L.LandISO2"
            ' Same ordering rule as in CreateDSPauschalen, applied to the grouped minimum LandID.
            SQL += " order by IIf(Min(L.LandID)=1,Min(L.LandID),Name)"

            ' Clearing first makes the fill replace the list instead of appending to it; the table
            ' keeps its existing columns.
            DSPauschalen.Tables("LND").Clear()
            Dim daLND As OleDbDataAdapter = New OleDbDataAdapter(SQL, Conn)
            ' Fill into the existing LND table matches columns by name; the five selected columns
            ' are filled and any other LND columns stay null in the new rows.
            daLND.Fill(DSPauschalen, "LND")
            Conn.Close()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads every module DataSet in turn, then runs three upkeep steps that need DSReisen,
    ''' DSBenutzer and DSZugriff: it closes trips that have no status, ensures an Administrator user
    ''' exists, and merges access functions from the template database under PhysDBPath. A Create
    ''' call that fails ends the program, so the upkeep is reached only after every load has
    ''' succeeded.
    ''' </summary>
    Function CreateDataSets() As Boolean

        ' The empty DataSet is replaced at once by the Create result; each Create method builds
        ' into a local DataSet first, so the field never points at a half-filled set.
        DSReisen = New DataSet
        DSReisen = CreateDSReisen()

        DSBelegarten = New DataSet
        DSBelegarten = CreateDSBelegarten()

        DSWaehrung = New DataSet
        DSWaehrung = CreateDSWaehrung()

        DSTageskurse = New DataSet
        DSTageskurse = CreateDSTageskurse()

        DSEinstellungen = New DataSet
        DSEinstellungen = CreateDSEinstellungen()

        DSFahrtKostenpsch_FI = New DataSet
        DSFahrtKostenpsch_FI = CreateDSFahrtKostenpsch_FI()

        DSFahrzeuge = New DataSet
        DSFahrzeuge = CreateDSFahrzeuge

        DSKontierungsdaten = New DataSet
        DSKontierungsdaten = CreateDSKontierungsdaten()

        DSMitarbeiter = New DataSet
        DSMitarbeiter = CreateDSMitarbeiter()

        DSReisen_Beköst = New DataSet
        DSReisen_Beköst = CreateDSReisen_Beköst()

        DSReisen_Belege = New DataSet
        DSReisen_Belege = CreateDSReisen_Belege()

        DSReisen_Mitfahrer = New DataSet
        DSReisen_Mitfahrer = CreateDSReisen_Mitfahrer()

        DSReisen_Pauschalen = New DataSet
        DSReisen_Pauschalen = CreateDSReisen_Pauschalen()

        DSReisen_TtBericht = New DataSet
        DSReisen_TtBericht = CreateDSReisen_TtBericht()

        DSReisen_Vorschüsse = New DataSet
        DSReisen_Vorschüsse = CreateDSReisen_Vorschüsse()

        DSReisen_Auszahlung = New DataSet
        DSReisen_Auszahlung = CreateDSReisen_Auszahlung()

        DSÜbernachtung_FI = New DataSet
        DSÜbernachtung_FI = CreateDSÜbernachtung_FI()

        DSVerpflegung_FI = New DataSet
        DSVerpflegung_FI = CreateDSVerpflegung_FI()

        DSZahlungsarten = New DataSet
        DSZahlungsarten = CreateDSZahlungsarten()

        DSZielorte = New DataSet
        DSZielorte = CreateDSZielorte()

        DSStartorte = New DataSet
        DSStartorte = CreateDSStartorte()

        DSBenutzer = New DataSet
        DSBenutzer = CreateDSBenutzer()

        DSZugriff = New DataSet
        DSZugriff = CreateDSZugriff()

        DSAntrag = New DataSet
        DSAntrag = CreateDSAntrag()

        DSEntfernung = New DataSet
        DSEntfernung = CreateDSEntfernung()

        DSKost1 = New DataSet
        DSKost1 = CreateDSkost1()

        DSKost2 = New DataSet
        DSKost2 = CreateDSkost2()

        ' Trips whose x_status is null are treated as finished: each one is locked and marked
        ' abgeschlossen, and its EndeDatum becomes both its completion date and its booking month.
        ' After the save the select no longer finds them, so each trip is handled only once.
        Dim toClose As DataRow() = DSReisen.Tables(0).Select("x_status IS NULL")
        For Each drR As DataRow In toClose
            drR!gesperrt = True
            drR!x_status = "abgeschlossen"
            ' x_abgeschlossen and x_Buchungsmonat both take EndeDatum unchanged, so a null
            ' EndeDatum leaves both null.
            drR!x_abgeschlossen = drR!EndeDatum
            drR!x_ersteller = "Administrator"
            drR!x_Buchungsmonat = drR!EndeDatum
        Next
        ' One batch Update saves all of these trips, and only when at least one row changed;
        ' passing True reloads DSReisen afterwards so that it matches the stored rows.
        If toClose.Length > 0 Then
            Update_DSReisen(True)
        End If

        ' If no user row is named exactly Administrator, one is added with the admin and
        ' full-access flags and saved at once; a later run finds that row and adds nothing.
        Dim drBN As DataRow() = DSBenutzer.Tables(0).Select("Name = 'Administrator'")
        If drBN.Length = 0 Then
            Dim drN As DataRow
            drN = DSBenutzer.Tables(0).NewRow
            drN!Name = "Administrator"
            drN!Passwort = ""
            drN!Kuerzel = "[ADM]"
            drN!Zugriff_RK = "Vollzugriff"
            drN!IstAdmin_RK = True
            drN!IstVollzugriff_RK = True
            drN!Aktiv = True
            ' x_guid and x_ersteller each get their own newly generated GUID string from MakeGuid,
            ' so the two values differ.
            drN!x_guid = MakeGuid()
            drN!x_angelegt = DateTime.Now()
            drN!x_geaendert = DateTime.Now()
            drN!x_ersteller = MakeGuid()
            DSBenutzer.Tables(0).Rows.Add(drN)
            ' True reloads DSBenutzer after the save, so the in-memory table reflects the stored
            ' row.
            Update_DSBenutzer(True)
        End If


        ' Fehlende Zugriffsfunktionen aus der Vorlage ergänzen
        Try
            ' The template connection string uses the same provider as the main database and sets
            ' the Jet database password property from UserLog.General.
            Dim database As String = "Provider=" + DBProvider + ";Data Source="
            Dim pfad As String = ""
            Dim pass As String = ";Jet OLEDB:Database Password=" & UserLog.General
            Dim bDataChanged As Boolean = False
            Dim myds As New DataSet

            Dim ioCon As String = ""
            ' The template file is read from the Templates folder under PhysDBPath;
            ' CreateDataSetsChange reads it from a folder under the common application-data
            ' directory instead.
            ioCon = database + PhysDBPath + "\Templates\Reisekosten_tmp.rkdb" + pass
            ' CreateDS returns the template's Zugriff rows in a table named TestDS; if the
            ' template cannot be opened, CreateDS's own handler ends the program before the Catch
            ' below is reached.
            myds = CreateDS(ioCon, "Select * from Zugriff")

            For Each zeile As DataRow In myds.Tables(0).Rows
                ' Rows are matched only by MC: a template function whose MC already exists in
                ' DSZugriff is left as it is, even if its other columns differ.
                Dim drTemplateZugriff() As DataRow = DSZugriff.Tables(0).Select("MC = '" & zeile.Item("MC").ToString & "'")
                If drTemplateZugriff.Length = 0 Then ' Funktion fehlt
                    bDataChanged = True
                    Dim drNew As DataRow = DSZugriff.Tables(0).NewRow
                    drNew!Programm = zeile.Item("Programm").ToString
                    drNew!Kuerzel = zeile.Item("Kuerzel").ToString
                    drNew!Bereich = zeile.Item("Bereich").ToString
                    drNew!Bez = zeile.Item("Bez").ToString
                    drNew!MC = zeile.Item("MC").ToString
                    ' The three flags go through CType, so a null flag in the template throws
                    ' here; the Catch then shows the alert and skips the save, and rows already
                    ' added in this loop stay in DSZugriff unsaved until the next
                    ' Update_DSZugriff.
                    drNew!InStandard = CType(zeile.Item("InStandard"), Boolean)
                    drNew!InPro = CType(zeile.Item("InPro"), Boolean)
                    drNew!InKontierung = CType(zeile.Item("InKontierung"), Boolean)

                    DSZugriff.Tables(0).Rows.Add(drNew)
                End If
            Next zeile
            ' A single save covers all added rows and happens only when something was added; True
            ' reloads DSZugriff afterwards.
            If bDataChanged Then Update_DSZugriff(True)
        Catch ex As Exception
            ' A failure in this step is shown through the alert form and does not stop the rest of
            ' startup.
            Alert(ex.ToString, "Zugriffsrechte erweitern: ")
        End Try


    End Function

    ''' <summary>
    ''' Does the same loading and upkeep as CreateDataSets while a progress dialog runs on a
    ''' background thread, and reads the template database from a fixed folder under the common
    ''' application-data directory. Waehrung and Tageskurse are loaded near the end here; none of
    ''' the Create calls reads another's result, so the order only changes timing. Returns True
    ''' after the dialog has been told to close.
    ''' </summary>
    Function CreateDataSetsChange() As Boolean
        ' StartPBTX blocks in ShowDialog, so it gets its own thread; IsBackground lets the process
        ' exit even if that thread is still running.
        tt = New System.Threading.Thread(AddressOf StartPBTX)
        tt.IsBackground = True
        tt.Priority = Threading.ThreadPriority.Normal
        tt.Start()

        DSReisen = New DataSet
        ' Each load runs on the calling thread while the dialog thread only displays the message,
        ' so the dialog does not show any progress count.
        DSReisen = CreateDSReisen()

        DSBelegarten = New DataSet
        DSBelegarten = CreateDSBelegarten()

        DSEinstellungen = New DataSet
        DSEinstellungen = CreateDSEinstellungen()

        DSFahrtKostenpsch_FI = New DataSet
        DSFahrtKostenpsch_FI = CreateDSFahrtKostenpsch_FI()

        DSFahrzeuge = New DataSet
        DSFahrzeuge = CreateDSFahrzeuge()

        DSKontierungsdaten = New DataSet
        DSKontierungsdaten = CreateDSKontierungsdaten()

        DSMitarbeiter = New DataSet
        DSMitarbeiter = CreateDSMitarbeiter()

        DSReisen_Beköst = New DataSet
        DSReisen_Beköst = CreateDSReisen_Beköst()

        DSReisen_Belege = New DataSet
        DSReisen_Belege = CreateDSReisen_Belege()

        DSReisen_Mitfahrer = New DataSet
        DSReisen_Mitfahrer = CreateDSReisen_Mitfahrer()

        DSReisen_Pauschalen = New DataSet
        DSReisen_Pauschalen = CreateDSReisen_Pauschalen()

        DSReisen_TtBericht = New DataSet
        DSReisen_TtBericht = CreateDSReisen_TtBericht()

        DSReisen_Vorschüsse = New DataSet
        DSReisen_Vorschüsse = CreateDSReisen_Vorschüsse()

        DSReisen_Auszahlung = New DataSet
        DSReisen_Auszahlung = CreateDSReisen_Auszahlung

        DSÜbernachtung_FI = New DataSet
        DSÜbernachtung_FI = CreateDSÜbernachtung_FI()

        DSVerpflegung_FI = New DataSet
        DSVerpflegung_FI = CreateDSVerpflegung_FI()

        DSZahlungsarten = New DataSet
        DSZahlungsarten = CreateDSZahlungsarten()

        DSZielorte = New DataSet
        DSZielorte = CreateDSZielorte()

        DSStartorte = New DataSet
        DSStartorte = CreateDSStartorte()

        DSBenutzer = New DataSet
        DSBenutzer = CreateDSBenutzer()

        DSZugriff = New DataSet
        DSZugriff = CreateDSZugriff()

        DSAntrag = New DataSet
        DSAntrag = CreateDSAntrag()

        DSEntfernung = New DataSet
        DSEntfernung = CreateDSEntfernung()

        DSWaehrung = New DataSet
        DSWaehrung = CreateDSWaehrung()

        DSTageskurse = New DataSet
        DSTageskurse = CreateDSTageskurse()

        DSKost1 = New DataSet
        DSKost1 = CreateDSkost1()

        DSKost2 = New DataSet
        DSKost2 = CreateDSkost2()

        ' Same closing of status-less trips as in CreateDataSets, done after all DataSets have
        ' been reloaded.
        Dim toClose As DataRow() = DSReisen.Tables(0).Select("x_status IS NULL")
        For Each drR As DataRow In toClose
            drR!gesperrt = True
            drR!x_status = "abgeschlossen"
            drR!x_abgeschlossen = drR!EndeDatum
            drR!x_ersteller = "Administrator"
            drR!x_Buchungsmonat = drR!EndeDatum
        Next
        If toClose.Length > 0 Then
            Update_DSReisen(True)
        End If

        ' Same Administrator check as in CreateDataSets; it relies on DSBenutzer having just been
        ' loaded.
        Dim drBN As DataRow() = DSBenutzer.Tables(0).Select("Name = 'Administrator'")
        If drBN.Length = 0 Then
            Dim drN As DataRow
            drN = DSBenutzer.Tables(0).NewRow
            drN!Name = "Administrator"
            drN!Passwort = ""
            drN!Kuerzel = "[ADM]"
            drN!Zugriff_RK = "Vollzugriff"
            drN!IstAdmin_RK = True
            drN!IstVollzugriff_RK = True
            drN!Aktiv = True
            drN!x_guid = MakeGuid()
            drN!x_angelegt = DateTime.Now()
            drN!x_geaendert = DateTime.Now()
            drN!x_ersteller = MakeGuid()
            DSBenutzer.Tables(0).Rows.Add(drN)
            Update_DSBenutzer(True)
        End If


        ' Fehlende Zugriffsfunktionen aus der Vorlage ergänzen
        Try
            Dim database As String = "Provider=" + DBProvider + ";Data Source="
            Dim pfad As String = ""
            Dim pass As String = ";Jet OLEDB:Database Password=" & UserLog.General
            Dim bDataChanged As Boolean = False
            Dim myds As New DataSet

            Dim ioCon As String = ""
            ' Here the template path does not depend on PhysDBPath but on the machine-wide
            ' application-data folder returned by Environment.GetFolderPath.
            ioCon = database + System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\JalsaVel\Reisekosten\Templates\Reisekosten_tmp.rkdb" + pass
            myds = CreateDS(ioCon, "Select * from Zugriff")

            For Each zeile As DataRow In myds.Tables(0).Rows
                Dim drTemplateZugriff() As DataRow = DSZugriff.Tables(0).Select("MC = '" & zeile.Item("MC").ToString & "'")
                If drTemplateZugriff.Length = 0 Then ' Funktion fehlt
                    bDataChanged = True
                    Dim drNew As DataRow = DSZugriff.Tables(0).NewRow
                    drNew!Programm = zeile.Item("Programm").ToString
                    drNew!Kuerzel = zeile.Item("Kuerzel").ToString
                    drNew!Bereich = zeile.Item("Bereich").ToString
                    drNew!Bez = zeile.Item("Bez").ToString
                    drNew!MC = zeile.Item("MC").ToString
                    drNew!InStandard = CType(zeile.Item("InStandard"), Boolean)
                    drNew!InPro = CType(zeile.Item("InPro"), Boolean)
                    drNew!InKontierung = CType(zeile.Item("InKontierung"), Boolean)

                    DSZugriff.Tables(0).Rows.Add(drNew)
                End If
            Next zeile
            If bDataChanged Then Update_DSZugriff(True)
        Catch ex As Exception
            Alert(ex.ToString, "Zugriffsrechte erweitern: ")
        End Try
        Try
            ' Closing the dialog has its own Try so that a failure there, which is ignored, cannot
            ' turn a finished load into an error.
            StopPBTX()
        Catch ex As Exception

        End Try
        ' A 50 ms pause gives the dialog thread time to handle the close before the caller
        ' continues.
        Threading.Thread.Sleep(50)

        ' Reaching this line means every load succeeded, since any failed Create call ends the
        ' program.
        Return True
    End Function

    ' ********************************** Reisen **********************************
    ' Tabelle: Reisen                                                            *'
    ' ****************************************************************************
    Public Function CreateDSReisen() As DataSet
        ' Loads the Reisen table into a new DataSet under the module lock and stores the matching
        ' adapter in daReisen. Update_DSReisen calls this from inside its own lock; SyncLock is
        ' re-entrant for the thread that already holds it, so the nested lock does not block.
        SyncLock GetType(DBDaten)
            Try

                ' The adapter built on this connection keeps it for later Update calls, which open
                ' and close it themselves when it is closed.
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daReisen = New OleDbDataAdapter("SELECT * FROM Reisen", Conn)

                ' The builder is only a local variable, but it registers itself with daReisen, so
                ' Update_DSReisen can use the INSERT, UPDATE and DELETE commands it generates from
                ' "SELECT * FROM Reisen"; these need a primary key in the Reisen table.
                Dim dsbuilder As New OleDbCommandBuilder(daReisen)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Reisen")

                ' With constraints off for the whole DataSet, duplicate or missing key values are
                ' not rejected in memory; the database is what enforces them when Update runs.
                ds.EnforceConstraints = False

                ' BeginLoadData suspends notifications, index upkeep and constraint checks for the
                ' fill; EndLoadData, after the connection is closed, turns them back on.
                ds.Tables("Reisen").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                ' The DataSet table is named Reisen, the same name Update_DSReisen looks up.
                daReisen.Fill(ds, "Reisen")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Reisen").EndLoadData()

                Return ds

            Catch ex As Exception
                ' databaseerror shows the exception and ends the program, so callers do not go on
                ' after a failed load.
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Writes every Added, Modified and Deleted row of DSReisen's Reisen table back through
    ''' daReisen and returns True, or False after any failure. CreateNewDS asks for a reload after
    ''' the save; because it is ByVal, the Catch blocks can set it locally to force a reload after a
    ''' failure without touching the caller's variable. A reload replaces DSReisen with a new
    ''' DataSet, so anything bound to the old one must be rebound.
    ''' </summary>
    Public Function Update_DSReisen(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)

            ret = True

            Try
                DSReisen.EnforceConstraints = False

                ' With the builder's default conflict check, the generated UPDATE and DELETE
                ' compare every searchable column with the values originally loaded, so a row that
                ' another user changed or deleted since the load affects no rows and raises
                ' DBConcurrencyException.
                daReisen.Update(DSReisen.Tables("Reisen"))
            Catch dbcex As DBConcurrencyException
                ' Update stops at the first conflicting row, so rows saved before it stay saved;
                ' the reload in Finally then throws away the unsaved edits of this DataSet.
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                ' Other errors show the full exception text with its source as the caption and
                ' also force a reload.
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                ' Finally runs after success and after either Catch, so the reload happens
                ' whenever the caller passed True or the save failed; if the reload fails,
                ' databaseerror ends the program.
                If CreateNewDS Then
                    DSReisen = CreateDSReisen()
                End If
            End Try
            ' The result is returned after the Finally block, so any reload has finished before
            ' the caller sees it.
            Return ret

        End SyncLock
    End Function

    ' ********************************** Belegarten ******************************
    ' Tabelle: Belegarten                                                        *'
    ' ****************************************************************************
    Public Function CreateDSBelegarten() As DataSet
        ' Loads Belegarten sorted by Belegart into a table of the same name and leaves
        ' daBelegarten ready for Update_DSBelegarten; the ORDER BY fixes only the initial row
        ' order, since rows added later are appended at the end of the table.
        SyncLock GetType(DBDaten)
            Try

                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daBelegarten = New OleDbDataAdapter("SELECT * FROM Belegarten ORDER BY Belegart", Conn)

                ' Generated commands write back to the Belegarten table named in the SELECT; they
                ' need the table to have a primary key.
                Dim dsbuilder As New OleDbCommandBuilder(daBelegarten)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Belegarten")

                ds.EnforceConstraints = False

                ds.Tables("Belegarten").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daBelegarten.Fill(ds, "Belegarten")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Belegarten").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSBelegarten through daBelegarten with the same result and reload rules as
    ''' Update_DSReisen: False on any failure, and a reload whenever CreateNewDS is True or the save
    ''' failed.
    ''' </summary>
    Public Function Update_DSBelegarten(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)

            ret = True

            Try
                DSBelegarten.EnforceConstraints = False
                daBelegarten.Update(DSBelegarten.Tables("Belegarten"))

            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    ' The reload also replaces daBelegarten, so the saved DataSet and its adapter
                    ' stay paired.
                    DSBelegarten = CreateDSBelegarten()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Waehrung ********************************
    ' Tabelle: Waehrung                                                          *'
    ' ****************************************************************************
    Public Function CreateDSWaehrung() As DataSet
        ' Loads the currency table ordered by Code; daWaehrung keeps the builder's default
        ' conflict check, unlike the Tageskurse adapter below.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daWaehrung = New OleDbDataAdapter("SELECT * FROM Waehrung ORDER BY Code", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daWaehrung)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet


                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Waehrung")

                ds.EnforceConstraints = False

                ds.Tables("Waehrung").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daWaehrung.Fill(ds, "Waehrung")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Waehrung").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSWaehrung's Waehrung table; an edit that another user made in between raises
    ''' DBConcurrencyException, which shows the refresh message, returns False and reloads.
    ''' </summary>
    Public Function Update_DSWaehrung(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSWaehrung.EnforceConstraints = False
                daWaehrung.Update(DSWaehrung.Tables("Waehrung"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSWaehrung = CreateDSWaehrung()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Tageskurse ********************************
    ' Tabelle: Tageskurse                                                          *'
    ' ****************************************************************************
    Public Function CreateDSTageskurse() As DataSet
        ' Loads the daily rates newest first (Datum DESC), so right after a load the first row
        ' holds the latest date.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daTageskurse = New OleDbDataAdapter("SELECT * FROM Tageskurse ORDER BY Datum DESC", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daTageskurse)

                ' OverwriteChanges makes the generated UPDATE and DELETE find rows by primary key
                ' only, so a save overwrites another user's changes made in between instead of
                ' raising DBConcurrencyException; the conflict branch in Update_DSTageskurse then
                ' only fires when the row is gone or its key changed.
                dsbuilder.ConflictOption = ConflictOption.OverwriteChanges

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet


                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Tageskurse")

                ds.EnforceConstraints = False

                ds.Tables("Tageskurse").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daTageskurse.Fill(ds, "Tageskurse")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()


                ds.Tables("Tageskurse").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSTageskurse; with OverwriteChanges the last writer wins for every row that still
    ''' exists.
    ''' </summary>
    Public Function Update_DSTageskurse(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSTageskurse.EnforceConstraints = False
                daTageskurse.Update(DSTageskurse.Tables("Tageskurse"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSTageskurse = CreateDSTageskurse()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Kost1 ***********************************
    ' Tabelle: Kost1                                                             *'
    ' ****************************************************************************
    Public Function CreateDSkost1() As DataSet
        ' Loads Kost1 sorted by Bez into a table named Kost1, the name Update_DSKost1 looks up.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daKost1 = New OleDbDataAdapter("SELECT * FROM Kost1 Order by Bez", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daKost1)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Kost1")

                ds.EnforceConstraints = False

                ds.Tables("Kost1").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daKost1.Fill(ds, "Kost1")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Kost1").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSKost1; the reload calls CreateDSkost1, whose name differs from the header only in
    ''' case, which Visual Basic ignores.
    ''' </summary>
    Public Function Update_DSKost1(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSKost1.EnforceConstraints = False
                daKost1.Update(DSKost1.Tables("Kost1"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSKost1 = CreateDSkost1()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Kost2 ***********************************
    ' Tabelle: Kost2                                                             *'
    ' ****************************************************************************
    Public Function CreateDSkost2() As DataSet
        ' Same pattern for Kost2, sorted by Bez; daKost2 is replaced on every call, so only the
        ' latest DSKost2 can be saved.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daKost2 = New OleDbDataAdapter("SELECT * FROM Kost2 Order by Bez", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daKost2)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Kost2")

                ds.EnforceConstraints = False

                ds.Tables("Kost2").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daKost2.Fill(ds, "Kost2")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Kost2").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSKost2 with the default conflict check; a concurrent change by another user shows the
    ''' refresh message and reloads.
    ''' </summary>
    Public Function Update_DSKost2(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSKost2.EnforceConstraints = False
                daKost2.Update(DSKost2.Tables("Kost2"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSKost2 = CreateDSkost2()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Einstellungen ***************************
    ' Tabelle: Einstellungen                                                     *'
    ' ****************************************************************************
    Public Function CreateDSEinstellungen() As DataSet
        ' Loads the Einstellungen table without ORDER BY, so row order is whatever the database
        ' returns.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daEinstellungen = New OleDbDataAdapter("SELECT * FROM Einstellungen", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daEinstellungen)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Einstellungen")

                ds.EnforceConstraints = False

                ds.Tables("Einstellungen").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daEinstellungen.Fill(ds, "Einstellungen")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Einstellungen").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSEinstellungen and shows a message box for any failure.
    ''' </summary>
    Public Function Update_DSEinstellungen(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSEinstellungen.EnforceConstraints = False
                daEinstellungen.Update(DSEinstellungen.Tables("Einstellungen"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSEinstellungen = CreateDSEinstellungen()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ''' <summary>
    ''' Variant of Update_DSEinstellungen that stays silent on errors other than a concurrency
    ''' conflict: they still return False and force a reload, but show nothing.
    ''' </summary>
    Public Function Update_DSEinstellungenCheck(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSEinstellungen.EnforceConstraints = False
                daEinstellungen.Update(DSEinstellungen.Tables("Einstellungen"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                ' No message here; the caller learns of the failure only through the False result.
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSEinstellungen = CreateDSEinstellungen()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Fahrtkostenpauschalen FI ****************
    ' Tabelle: FahrtkostenpauschalenFI                                           *'
    ' ****************************************************************************
    Public Function CreateDSFahrtKostenpsch_FI() As DataSet
        ' The database table is FahrtkostenpauschalenFI, but the DataSet table is named
        ' FahrtKostenpsch_FI; the command builder takes the real table name from the adapter's
        ' SELECT, so the different in-memory name does not affect saving.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daFahrtKostenpsch_FI = New OleDbDataAdapter("SELECT * FROM FahrtkostenpauschalenFI ORDER BY Fahrzeugart", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daFahrtKostenpsch_FI)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("FahrtKostenpsch_FI")

                ds.EnforceConstraints = False

                ds.Tables("FahrtKostenpsch_FI").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daFahrtKostenpsch_FI.Fill(ds, "FahrtKostenpsch_FI")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("FahrtKostenpsch_FI").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves by the in-memory name FahrtKostenpsch_FI, which must match the name given in
    ''' CreateDSFahrtKostenpsch_FI or the Tables lookup returns Nothing.
    ''' </summary>
    Public Function Update_DSFahrtKostenpsch_FI(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSFahrtKostenpsch_FI.EnforceConstraints = False
                daFahrtKostenpsch_FI.Update(DSFahrtKostenpsch_FI.Tables("FahrtKostenpsch_FI"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSFahrtKostenpsch_FI = CreateDSFahrtKostenpsch_FI()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Fahrzeuge *******************************
    ' Tabelle: Fahrzeuge                                                         *'
    ' ****************************************************************************
    Public Function CreateDSFahrzeuge() As DataSet
        ' Loads the vehicles ordered by Kennzeichen into a table named Fahrzeuge.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daFahrzeuge = New OleDbDataAdapter("SELECT * FROM Fahrzeuge ORDER BY Kennzeichen", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daFahrzeuge)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Fahrzeuge")

                ds.EnforceConstraints = False

                ds.Tables("Fahrzeuge").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daFahrzeuge.Fill(ds, "Fahrzeuge")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Fahrzeuge").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSFahrzeuge through daFahrzeuge; a failure shows the exception text, returns False and
    ''' reloads both fields.
    ''' </summary>
    Public Function Update_DSFahrzeuge(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSFahrzeuge.EnforceConstraints = False
                daFahrzeuge.Update(DSFahrzeuge.Tables("Fahrzeuge"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSFahrzeuge = CreateDSFahrzeuge()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Kontierungsdaten ************************
    ' Tabelle: Kontierungsdaten                                                  *'
    ' ****************************************************************************
    Public Function CreateDSKontierungsdaten() As DataSet
        ' Loads Kontierungsdaten ordered by ReisenderArt, so rows of the same ReisenderArt sit
        ' together after a load.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daKontierungsdaten = New OleDbDataAdapter("SELECT * FROM Kontierungsdaten ORDER BY ReisenderArt", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daKontierungsdaten)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Kontierungsdaten")

                ds.EnforceConstraints = False

                ds.Tables("Kontierungsdaten").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daKontierungsdaten.Fill(ds, "Kontierungsdaten")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Kontierungsdaten").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSKontierungsdaten; on success the DataSet is reloaded only if the caller passed True.
    ''' </summary>
    Public Function Update_DSKontierungsdaten(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSKontierungsdaten.EnforceConstraints = False
                daKontierungsdaten.Update(DSKontierungsdaten.Tables("Kontierungsdaten"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSKontierungsdaten = CreateDSKontierungsdaten()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Mitarbeiter *****************************
    ' Tabelle: Mitarbeiter                                                       *'
    ' ****************************************************************************
    Public Function CreateDSMitarbeiter() As DataSet
        ' Loads the employees ordered by Name into a table named Mitarbeiter.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daMitarbeiter = New OleDbDataAdapter("SELECT * FROM Mitarbeiter ORDER BY Name", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daMitarbeiter)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Mitarbeiter")

                ds.EnforceConstraints = False

                ds.Tables("Mitarbeiter").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daMitarbeiter.Fill(ds, "Mitarbeiter")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Mitarbeiter").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSMitarbeiter; after a reload the old DSMitarbeiter object is no longer the one the
    ''' module saves.
    ''' </summary>
    Public Function Update_DSMitarbeiter(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSMitarbeiter.EnforceConstraints = False
                daMitarbeiter.Update(DSMitarbeiter.Tables("Mitarbeiter"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSMitarbeiter = CreateDSMitarbeiter()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Reisen Beköstigung **********************
    ' Tabelle: ReisenBeköstigung                                                 *'
    ' ****************************************************************************
    Public Function CreateDSReisen_Beköst() As DataSet
        ' Loads ReisenBeköstigung for all trips at once, ordered by ReiseID, into a table named
        ' Reisen_Beköst; a subset for one trip has to be filtered in memory, for example with
        ' CreateDT.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daReisen_Beköst = New OleDbDataAdapter("SELECT * FROM ReisenBeköstigung ORDER BY ReiseID", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daReisen_Beköst)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Reisen_Beköst")

                ds.EnforceConstraints = False

                ds.Tables("Reisen_Beköst").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daReisen_Beköst.Fill(ds, "Reisen_Beköst")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Reisen_Beköst").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves the whole Reisen_Beköst table, so changes for several trips go out in one call.
    ''' </summary>
    Public Function Update_DSReisen_Beköst(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSReisen_Beköst.EnforceConstraints = False
                daReisen_Beköst.Update(DSReisen_Beköst.Tables("Reisen_Beköst"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSReisen_Beköst = CreateDSReisen_Beköst()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Reisen Belege ***************************
    ' Tabelle: ReisenBelege                                                      *'
    ' ****************************************************************************
    Public Function CreateDSReisen_Belege() As DataSet
        ' Loads ReisenBelege for all trips, ordered by ReiseID, into a table named Reisen_Belege.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daReisen_Belege = New OleDbDataAdapter("SELECT * FROM ReisenBelege ORDER BY ReiseID", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daReisen_Belege)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Reisen_Belege")

                ds.EnforceConstraints = False

                ds.Tables("Reisen_Belege").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daReisen_Belege.Fill(ds, "Reisen_Belege")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Reisen_Belege").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSReisen_Belege; a conflict on one receipt row stops the save there and reloads the
    ''' whole table.
    ''' </summary>
    Public Function Update_DSReisen_Belege(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSReisen_Belege.EnforceConstraints = False
                daReisen_Belege.Update(DSReisen_Belege.Tables("Reisen_Belege"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSReisen_Belege = CreateDSReisen_Belege()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Reisen Mitfahrer ************************
    ' Tabelle: ReisenMitfahrer                                                   *'
    ' ****************************************************************************
    Public Function CreateDSReisen_Mitfahrer() As DataSet
        ' Loads ReisenMitfahrer for all trips, ordered by ReiseID, into a table named
        ' Reisen_Mitfahrer.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daReisen_Mitfahrer = New OleDbDataAdapter("SELECT * FROM ReisenMitfahrer ORDER BY ReiseID", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daReisen_Mitfahrer)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Reisen_Mitfahrer")

                ds.EnforceConstraints = False

                ds.Tables("Reisen_Mitfahrer").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daReisen_Mitfahrer.Fill(ds, "Reisen_Mitfahrer")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Reisen_Mitfahrer").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSReisen_Mitfahrer with the default conflict check and the usual reload on failure.
    ''' </summary>
    Public Function Update_DSReisen_Mitfahrer(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSReisen_Mitfahrer.EnforceConstraints = False
                daReisen_Mitfahrer.Update(DSReisen_Mitfahrer.Tables("Reisen_Mitfahrer"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSReisen_Mitfahrer = CreateDSReisen_Mitfahrer()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Reisen Pauschalen ***********************
    ' Tabelle: ReisenPauschalen                                                  *'
    ' ****************************************************************************
    Public Function CreateDSReisen_Pauschalen() As DataSet
        ' Loads ReisenPauschalen for all trips, ordered by ReiseID, into a table named
        ' Reisen_Pauschalen.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daReisen_Pauschalen = New OleDbDataAdapter("SELECT * FROM ReisenPauschalen ORDER BY ReiseID", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daReisen_Pauschalen)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Reisen_Pauschalen")

                ds.EnforceConstraints = False

                ds.Tables("Reisen_Pauschalen").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daReisen_Pauschalen.Fill(ds, "Reisen_Pauschalen")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Reisen_Pauschalen").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSReisen_Pauschalen; deleted rows are removed from the database only here, not when
    ''' they are deleted in memory.
    ''' </summary>
    Public Function Update_DSReisen_Pauschalen(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSReisen_Pauschalen.EnforceConstraints = False
                daReisen_Pauschalen.Update(DSReisen_Pauschalen.Tables("Reisen_Pauschalen"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSReisen_Pauschalen = CreateDSReisen_Pauschalen()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Reisen Tätigkeitsbericht ****************
    ' Tabelle: ReisenTätigkeitsbericht                                           *'
    ' ****************************************************************************
    Public Function CreateDSReisen_TtBericht() As DataSet
        ' Loads ReisenTätigkeitsbericht, ordered by ReiseID, into the shorter table name
        ' Reisen_TtBericht; the builder still writes to the real table named in the SELECT.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daReisen_TtBericht = New OleDbDataAdapter("SELECT * FROM ReisenTätigkeitsbericht ORDER BY ReiseID", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daReisen_TtBericht)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Reisen_TtBericht")

                ds.EnforceConstraints = False

                ds.Tables("Reisen_TtBericht").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daReisen_TtBericht.Fill(ds, "Reisen_TtBericht")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Reisen_TtBericht").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSReisen_TtBericht by its in-memory name Reisen_TtBericht.
    ''' </summary>
    Public Function Update_DSReisen_TtBericht(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSReisen_TtBericht.EnforceConstraints = False
                daReisen_TtBericht.Update(DSReisen_TtBericht.Tables("Reisen_TtBericht"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSReisen_TtBericht = CreateDSReisen_TtBericht()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Reisen Vorschüsse ***********************
    ' Tabelle: ReisenVorschüsse                                                  *'
    ' ****************************************************************************
    Public Function CreateDSReisen_Vorschüsse() As DataSet
        ' Loads ReisenVorschüsse for all trips, ordered by ReiseID, into a table named
        ' Reisen_Vorschüsse.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daReisen_Vorschüsse = New OleDbDataAdapter("SELECT * FROM ReisenVorschüsse ORDER BY ReiseID", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daReisen_Vorschüsse)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Reisen_Vorschüsse")

                ds.EnforceConstraints = False

                ds.Tables("Reisen_Vorschüsse").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daReisen_Vorschüsse.Fill(ds, "Reisen_Vorschüsse")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Reisen_Vorschüsse").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSReisen_Vorschüsse; False means that at least part of the save failed and the DataSet
    ''' was reloaded.
    ''' </summary>
    Public Function Update_DSReisen_Vorschüsse(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSReisen_Vorschüsse.EnforceConstraints = False
                daReisen_Vorschüsse.Update(DSReisen_Vorschüsse.Tables("Reisen_Vorschüsse"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSReisen_Vorschüsse = CreateDSReisen_Vorschüsse()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Reisen Auszahlung ***********************
    ' Tabelle: ReiseAuszahlung                                                   *'
    ' ****************************************************************************
    Public Function CreateDSReisen_Auszahlung() As DataSet
        ' The database table is ReiseAuszahlung (without the n of the other trip tables); it is
        ' loaded ordered by ReiseID into a table named Reisen_Auszahlung.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daReisen_Auszahlung = New OleDbDataAdapter("SELECT * FROM ReiseAuszahlung ORDER BY ReiseID", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daReisen_Auszahlung)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Reisen_Auszahlung")

                ds.EnforceConstraints = False

                ds.Tables("Reisen_Auszahlung").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daReisen_Auszahlung.Fill(ds, "Reisen_Auszahlung")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Reisen_Auszahlung").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSReisen_Auszahlung by its in-memory name Reisen_Auszahlung.
    ''' </summary>
    Public Function Update_DSReisen_Auszahlung(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSReisen_Auszahlung.EnforceConstraints = False
                daReisen_Auszahlung.Update(DSReisen_Auszahlung.Tables("Reisen_Auszahlung"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSReisen_Auszahlung = CreateDSReisen_Auszahlung()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Übernachtung FI *************************
    ' Tabelle: ÜbernachtungFI                                                    *'
    ' ****************************************************************************
    Public Function CreateDSÜbernachtung_FI() As DataSet
        ' Loads ÜbernachtungFI ordered by its gültigAb date into a table named Übernachtung_FI;
        ' the umlauts in the names are plain Unicode identifiers for both Visual Basic and Access.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daÜbernachtung_FI = New OleDbDataAdapter("SELECT * FROM ÜbernachtungFI ORDER BY gültigAb", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daÜbernachtung_FI)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Übernachtung_FI")

                ds.EnforceConstraints = False

                ds.Tables("Übernachtung_FI").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daÜbernachtung_FI.Fill(ds, "Übernachtung_FI")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Übernachtung_FI").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSÜbernachtung_FI with the usual conflict message and reload.
    ''' </summary>
    Public Function Update_DSÜbernachtung_FI(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSÜbernachtung_FI.EnforceConstraints = False
                daÜbernachtung_FI.Update(DSÜbernachtung_FI.Tables("Übernachtung_FI"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSÜbernachtung_FI = CreateDSÜbernachtung_FI()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Verpflegung FI **************************
    ' Tabelle: VerpflegungFI                                                     *'
    ' ****************************************************************************
    Public Function CreateDSVerpflegung_FI() As DataSet
        ' Loads VerpflegungFI ordered by gültigAb into a table named Verpflegung_FI.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daVerpflegung_FI = New OleDbDataAdapter("SELECT * FROM VerpflegungFI ORDER BY gültigAb", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daVerpflegung_FI)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Verpflegung_FI")

                ds.EnforceConstraints = False

                ds.Tables("Verpflegung_FI").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daVerpflegung_FI.Fill(ds, "Verpflegung_FI")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Verpflegung_FI").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSVerpflegung_FI; the reload in Finally replaces both DSVerpflegung_FI and
    ''' daVerpflegung_FI.
    ''' </summary>
    Public Function Update_DSVerpflegung_FI(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSVerpflegung_FI.EnforceConstraints = False
                daVerpflegung_FI.Update(DSVerpflegung_FI.Tables("Verpflegung_FI"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSVerpflegung_FI = CreateDSVerpflegung_FI()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Zahlungsarten ***************************
    ' Tabelle: Zahlungsarten                                                     *'
    ' ****************************************************************************
    Public Function CreateDSZahlungsarten() As DataSet
        ' Loads the payment types ordered by Zahlungsart into a table named Zahlungsarten.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daZahlungsarten = New OleDbDataAdapter("SELECT * FROM Zahlungsarten ORDER BY Zahlungsart", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daZahlungsarten)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Zahlungsarten")

                ds.EnforceConstraints = False

                ds.Tables("Zahlungsarten").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daZahlungsarten.Fill(ds, "Zahlungsarten")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Zahlungsarten").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSZahlungsarten through daZahlungsarten with the default conflict check.
    ''' </summary>
    Public Function Update_DSZahlungsarten(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSZahlungsarten.EnforceConstraints = False
                daZahlungsarten.Update(DSZahlungsarten.Tables("Zahlungsarten"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSZahlungsarten = CreateDSZahlungsarten()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Zielorte ********************************
    ' Tabelle: Zielorte                                                          *'
    ' ****************************************************************************
    Public Function CreateDSZielorte() As DataSet
        ' Loads the destinations ordered by Zielort into a table named Zielorte.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daZielorte = New OleDbDataAdapter("SELECT * FROM Zielorte ORDER BY Zielort", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daZielorte)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Zielorte")

                ds.EnforceConstraints = False

                ds.Tables("Zielorte").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daZielorte.Fill(ds, "Zielorte")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Zielorte").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSZielorte; rows added in memory become INSERTs built from the columns of "SELECT *
    ''' FROM Zielorte".
    ''' </summary>
    Public Function Update_DSZielorte(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSZielorte.EnforceConstraints = False
                daZielorte.Update(DSZielorte.Tables("Zielorte"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSZielorte = CreateDSZielorte()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ' ********************************** Startorte *******************************
    ' Tabelle: Startorte                                                         *'
    ' ****************************************************************************
    Public Function CreateDSStartorte() As DataSet
        ' Loads the starting points ordered by Startort into a table named Startorte.
        SyncLock GetType(DBDaten)
            Try
                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daStartorte = New OleDbDataAdapter("SELECT * FROM Startorte ORDER BY Startort", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daStartorte)

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet

                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Startorte")

                ds.EnforceConstraints = False

                ds.Tables("Startorte").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daStartorte.Fill(ds, "Startorte")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Startorte").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Saves DSStartorte with the same result and reload rules as the other Update functions.
    ''' </summary>
    Public Function Update_DSStartorte(ByVal CreateNewDS As Boolean) As Boolean
        Dim ret As Boolean

        SyncLock GetType(DBDaten)
            ret = True

            Try
                DSStartorte.EnforceConstraints = False
                daStartorte.Update(DSStartorte.Tables("Startorte"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                XtraMessageBox.Show(ex.ToString(), ex.Source())
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSStartorte = CreateDSStartorte()
                End If
            End Try
            Return ret
        End SyncLock
    End Function

    ''' <summary>
    ''' Returns a new random GUID in the default 36-character hyphenated form; CreateDataSets uses
    ''' it for x_guid and x_ersteller of a generated Administrator row.
    ''' </summary>
    Public Function MakeGuid() As String
        Return System.Guid.NewGuid.ToString
    End Function

    ' ********************************** Tabellenstruktur ************************

    Public Function AlterTableAddStr(ByRef cTabelleName As String, ByRef Spalte As DataColumn, ByRef Laenge As Integer, ByRef Dezimalstellen As Integer) As String
        'Ziel :  Erzeugt die Anweisung, die der Tabelle cTabelleName eine Spalte hinzufügt
        '        In Spalte steht die totale Beschreibung

        Dim cCmd As String             'Sql-Anweisung
        Dim cDefault As String = ""    'Wert bei AddColumn not Null DEFAULT 
        Dim bQuoted As Boolean = False 'Defaultwert musste in '' eingeschlossen werden
        Dim [cType] As String          'Typen in Jet4 konvertieren
        Dim cTypeName As String        'Typname ohne Laden des eigentlichen Wertes

        ' Only builds the statement text and executes nothing. Int16, Int32 and Int64 all become
        ' INTEGER, String becomes VARCHAR of Laenge, Boolean BIT, Decimal
        ' DECIMAL(Laenge,Dezimalstellen), and every type not listed DOUBLE. Example: a Decimal
        ' column Betrag on table T with Laenge 10 and Dezimalstellen 2 gives "ALTER TABLE T ADD
        ' COLUMN Betrag DECIMAL(10,2) " followed by the default clause, if the column has one.
        cTypeName = Spalte.DataType.Name

        Select Case cTypeName
            Case "Int16", "Int32", "Int64"
                [cType] = "INTEGER"
            Case "String"
                [cType] = "VARCHAR(" & Laenge.ToString & ")"
                bQuoted = True
            ' Char maps to CHAR without a length, and like String its default value is quoted.
            Case "Char"
                [cType] = "CHAR"
                bQuoted = True
            Case "DateTime"
                [cType] = "DATETIME"
            Case "Boolean"
                [cType] = "BIT"
            Case "Decimal"
                [cType] = "DECIMAL(" & Laenge.ToString & "," & Dezimalstellen.ToString & ")"
            Case Else
                [cType] = "DOUBLE"
        End Select

        ' A default clause is added only when DefaultValue is neither Nothing nor DBNull; a new
        ' DataColumn's DefaultValue is DBNull, so such a column gets no default and stays
        ' nullable.
        If Not IsNothing(Spalte.DefaultValue) AndAlso Not IsDBNull(Spalte.DefaultValue) Then
            cDefault = " NOT NULL DEFAULT "
            If bQuoted Then
                ' String and Char defaults go between single quotes: a String default of abc gives
                ' " NOT NULL DEFAULT 'abc'".
                cDefault &= "'" & Spalte.DefaultValue.ToString & "'"
            Else
                ' Defaults of every other type are formatted by toDecDBString and inserted without
                ' quotes.
                cDefault &= toDecDBString(Spalte.DefaultValue)
            End If
        End If

        ' Without a default the text ends in a space after the type; the ByRef parameters are only
        ' read, never changed.
        AlterTableAddStr = "ALTER TABLE " & cTabelleName & " ADD COLUMN " & Spalte.ColumnName & " " & [cType] & " " & cDefault
    End Function

    ''' <summary>
    ''' Runs a command that returns no rows, such as an ALTER TABLE built by AlterTableAddStr;
    ''' ExecuteNonQuery needs the command's connection to be open already. Errors show only the
    ''' message text in an error box and turn into a False result instead of being thrown to the
    ''' caller.
    ''' </summary>
    Public Function comExecute(ByRef command As OleDbCommand) As Boolean
        ' Kommando ausführen und behandeln
        '
        '   R: Ret Execute() oder False

        Try
            command.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString, _
                                "comEXECUTE", System.Windows.Forms.MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ' ************************************************************************

    ' **************************** Benutzer ************************************
    ' Tabelle: Benutzer                                                          *'
    ' ********************************************************************************
    Public Function CreateDSBenutzer() As DataSet
        ' Users are read from the database table Passtabelle but live in a DataSet table named
        ' Benutzer, ordered by Name; Update_DSBenutzer looks the table up by that name.
        SyncLock GetType(DBDaten)
            Try

                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daBenutzer = New OleDbDataAdapter("SELECT * FROM Passtabelle Order by Name", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daBenutzer)

                ' OverwriteChanges locates user rows by primary key only, so a save overwrites
                ' concurrent edits to the same user row instead of raising a conflict.
                dsbuilder.ConflictOption = ConflictOption.OverwriteChanges

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet


                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Benutzer")

                ds.EnforceConstraints = False

                ds.Tables("Benutzer").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daBenutzer.Fill(ds, "Benutzer")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Benutzer").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
                Return Nothing

            End Try
        End SyncLock

    End Function

    ''' <summary>
    ''' Saves DSBenutzer; general errors go to the alert form instead of a message box, and
    ''' WSet.SetWorkingSet runs in Finally after every attempt, successful or not.
    ''' </summary>
    Public Function Update_DSBenutzer(ByVal CreateNewDS As Boolean) As Boolean

        Dim ret As Boolean

        SyncLock GetType(DBDaten)

            ret = True
            Try
                DSBenutzer.EnforceConstraints = False
                daBenutzer.Update(DSBenutzer.Tables("Benutzer"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                Alert(ex.ToString(), "Modul: DBDaten")
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSBenutzer = CreateDSBenutzer()
                End If
                WSet.SetWorkingSet()
            End Try
            Return ret

        End SyncLock

    End Function

    ' ********************************** Zugriff ********************************
    ' Tabelle: Zugriff                                                          *'
    ' ****************************************************************************
    Public Function CreateDSZugriff() As DataSet
        ' Loads the access functions ordered by Bez; OverwriteChanges below lets saves overwrite
        ' concurrent edits, as for Benutzer.
        SyncLock GetType(DBDaten)
            Try

                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daZugriff = New OleDbDataAdapter("SELECT * FROM Zugriff Order by Bez", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daZugriff)

                dsbuilder.ConflictOption = ConflictOption.OverwriteChanges


                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet


                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Zugriff")

                ds.EnforceConstraints = False

                ds.Tables("Zugriff").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daZugriff.Fill(ds, "Zugriff")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Zugriff").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
                Return Nothing

            End Try
        End SyncLock

    End Function

    ''' <summary>
    ''' Saves DSZugriff; CreateDataSets calls this with True after adding template rows, so the
    ''' table is reloaded right after the save.
    ''' </summary>
    Public Function Update_DSZugriff(ByVal CreateNewDS As Boolean) As Boolean

        Dim ret As Boolean

        SyncLock GetType(DBDaten)

            ret = True
            Try
                DSZugriff.EnforceConstraints = False
                daZugriff.Update(DSZugriff.Tables("Zugriff"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                Alert(ex.ToString(), "Modul: DBDaten")
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSZugriff = CreateDSZugriff()
                End If
                WSet.SetWorkingSet()
            End Try
            Return ret

        End SyncLock

    End Function


    ' ********************************** Antrag ********************************
    ' Tabelle: ReiseAntrag                                                          *'
    ' ****************************************************************************
    Public Function CreateDSAntrag() As DataSet
        ' Trip requests come from the database table ReiseAntrag, ordered by Reisender, into a
        ' DataSet table named Antrag.
        SyncLock GetType(DBDaten)
            Try

                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daAntrag = New OleDbDataAdapter("SELECT * FROM ReiseAntrag Order by Reisender", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daAntrag)

                dsbuilder.ConflictOption = ConflictOption.OverwriteChanges

                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet


                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Antrag")

                ds.EnforceConstraints = False

                ds.Tables("Antrag").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daAntrag.Fill(ds, "Antrag")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Antrag").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
                Return Nothing

            End Try
        End SyncLock

    End Function

    ''' <summary>
    ''' Saves DSAntrag by its in-memory name Antrag, with the alert form for general errors and the
    ''' working-set call in Finally.
    ''' </summary>
    Public Function Update_DSAntrag(ByVal CreateNewDS As Boolean) As Boolean

        Dim ret As Boolean

        SyncLock GetType(DBDaten)

            ret = True
            Try
                DSAntrag.EnforceConstraints = False
                daAntrag.Update(DSAntrag.Tables("Antrag"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                Alert(ex.ToString(), "Modul: DBDaten")
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSAntrag = CreateDSAntrag()
                End If
                WSet.SetWorkingSet()
            End Try
            Return ret

        End SyncLock

    End Function

    ' ********************************** Entfernung ********************************
    ' Tabelle: Entfernungen                                                          *'
    ' ****************************************************************************
    Public Function CreateDSEntfernung() As DataSet
        ' Distances come from the table Entfernungen, ordered by Startort, into a DataSet table
        ' named Entfernung.
        SyncLock GetType(DBDaten)
            Try

                Conn = New OleDbConnection(ConnReisen)

                ' Dateneadapter erzeugen
                daEntfernung = New OleDbDataAdapter("SELECT * FROM Entfernungen Order by Startort", Conn)

                Dim dsbuilder As New OleDbCommandBuilder(daEntfernung)

                dsbuilder.ConflictOption = ConflictOption.OverwriteChanges


                ' Dataset-Objekt erzeugen und initialisieren
                Dim ds As New DataSet


                ' alte Inhalte löschen
                ds.Clear()

                ' Neue Tabellen in DataSet anlegen
                ds.Tables.Add("Entfernung")

                ds.EnforceConstraints = False

                ds.Tables("Entfernung").BeginLoadData()
                ' Verbindung zur Datenbank öffnen
                Conn.Open()
                daEntfernung.Fill(ds, "Entfernung")

                ' Verbindung zur Datenbank schliessen   
                Conn.Close()

                ds.Tables("Entfernung").EndLoadData()

                Return ds

            Catch ex As Exception
                databaseerror(ex.ToString)
                Return Nothing

            End Try
        End SyncLock

    End Function

    ''' <summary>
    ''' Saves DSEntfernung; the reload in Finally replaces both DSEntfernung and daEntfernung.
    ''' </summary>
    Public Function Update_DSEntfernung(ByVal CreateNewDS As Boolean) As Boolean

        Dim ret As Boolean

        SyncLock GetType(DBDaten)

            ret = True
            Try
                DSEntfernung.EnforceConstraints = False
                daEntfernung.Update(DSEntfernung.Tables("Entfernung"))
            Catch dbcex As DBConcurrencyException
                XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von einem anderen Benutzer im Netzwerk geändert! Ich frische die Daten jetzt auf. Überprüfen Sie die aktuellen Daten und entscheiden Sie dann, ob die Aktion erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
                ret = False
                CreateNewDS = True
            Catch ex As Exception
                Alert(ex.ToString(), "Modul: DBDaten")
                ret = False
                CreateNewDS = True
            Finally
                If CreateNewDS Then
                    DSEntfernung = CreateDSEntfernung()
                End If
                WSet.SetWorkingSet()
            End Try
            Return ret

        End SyncLock

    End Function

    ''' <summary>
    ''' Decides whether the current user may use the function with code strFunction. The code must
    ''' exist in DSZugriff with the flag for the running program variant; then admins and users
    ''' whose Zugriff is Vollzugriff pass, and everyone else passes only if the code is in their own
    ''' list. Any exception, for example DSZugriff not yet loaded, falls through to the end and
    ''' yields the Boolean default False.
    ''' </summary>
    Public Function CheckZugriff(ByVal strFunction As String) As Boolean

        Try
            Dim PC As String = ""

            ' gl_programmVariante picks which flag must be set: 0 needs InStandard, 1 needs InPro,
            ' 2 and 3 accept InPro or InKontierung, and any other value adds no flag condition.
            ' Example: variant 2 and code R1 give the filter "MC = 'R1'  and (InPro = true  or
            ' InKontierung = true) ".
            Select Case gl_programmVariante
                Case 0
                    PC += " and InStandard = true "
                Case 1
                    PC += " and InPro = true "
                Case 2, 3
                    PC += " and (InPro = true "
                    PC += " or InKontierung = true) "
            End Select

            ' Single quotes in the code are doubled so the DataTable filter reads them as part of
            ' the string literal.
            Dim dr As DataRow() = DSZugriff.Tables(0).Select("MC = '" & Replace(strFunction, "'", "''") & "' " & PC)

            If dr.Length > 0 Then
                ' Admin and full-access users still pass only for codes that the filter found, so
                ' a code unknown to DSZugriff is refused even for them.
                If UserLog.IstAdmin Then
                    Return True
                Else
                    If UserLog.Zugriff = "Vollzugriff" Then
                        Return True
                    Else
                        ' The code counts as granted when it is one of the comma-separated codes
                        ' in UserLog.Zugriff.
                        If Array.IndexOf(Split(Replace(UserLog.Zugriff, " ", ""), ","), strFunction) >= 0 Then
                            ' Spaces are removed from the user's list but not from strFunction,
                            ' and Array.IndexOf compares exactly, including case: with Zugriff
                            ' "R1, R2" the list becomes R1 and R2, so R2 passes and r2 does not.
                            Return True
                        Else
                            Return False
                        End If
                    End If
                End If
            Else
                ' A code missing from DSZugriff, or not enabled for this variant, is refused.
                Return False
            End If
        Catch

        End Try

    End Function

    ''' <summary>
    ''' Shows the error text, then blanks four recent-entry values under the current user's registry
    ''' hive through CReg, and finally ends the whole program with End, so no caller continues after
    ''' this call.
    ''' </summary>
    Public Sub databaseerror(ByVal err As String)
        XtraMessageBox.Show(err.ToString(), "Datenbankfehler:")

        Dim cregs As New CReg
        cregs.WriteValue(cregs.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent1", "")
        cregs.WriteValue(cregs.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent2", "")
        cregs.WriteValue(cregs.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent3", "")
        cregs.WriteValue(cregs.HKeyCurrentUser, "Software\Jalsavel\Reisekosten_NET20_10", "Recent4", "")
        End
    End Sub


    ''' <summary>
    ''' Shows the message and its source in a modal AlertForm and disposes the form whichever way it
    ''' was closed; the Boolean result is never assigned, so it is always False.
    ''' </summary>
    Public Function Alert(ByVal mess As String, Optional ByVal source As String = "") As Boolean
        Dim MyForm As New AlertForm

        MyForm.Mess.Text = mess
        MyForm.Source.Text = source

        If MyForm.ShowDialog() = DialogResult.OK Then
            MyForm.Dispose()
        Else
            MyForm.Dispose()
        End If

    End Function
End Module
