' Copies trips and their six dependent tables from a separate OleDb database into the main trip
' database, giving each imported trip a new ReiseID. importiereReisen first reads the current
' highest ReiseID into the module-level MaxReiseID, then loads all seven source tables into
' ImportDS, then walks the source trips under a progress dialog. For each trip, importReisetabelle
' runs an INSERT ... SELECT on Daten.ConnReisen that reads the source rows straight from the file
' at DBPath, first for the trip itself and then for each child table under the new ID. ImportDS
' supplies only the column lists, so it must be filled before importReisetabelle runs, and
' MaxReiseID must be set before the first trip.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Module Import


#Region "Import"
    ''' <summary>
    ''' Holds the source tables; importReisetabelle reads only their column sets from it, never
    ''' their row data.
    ''' </summary>
    Private ImportDS As DataSet
    ''' <summary>
    ''' Highest ReiseID handed out so far; importReisetabelle adds one to it for each imported trip.
    ''' </summary>
    Private MaxReiseID As Integer
    ''' <summary>
    ''' Returns True only when the whole loop finishes; an early exit or any exception leaves the
    ''' False set below.
    ''' </summary>
    Function importiereReisen(ByVal ConnImport As String, ByVal DBPath As String) As Boolean
        Try
            If DBDaten.DSReisen.Tables(0).Rows.Count > 0 Then
                MaxReiseID = GetMaxReiseID()
            Else
                MaxReiseID = 0
            End If

            importiereReisen = False

            'Importdatenbankverbindung herstellen
            Dim DBConnection As New OleDbConnection(ConnImport)
            Dim ReisenDA As New OleDbDataAdapter("SELECT * FROM Reisen", DBConnection)
            'Daten holen
            ImportDS = New DataSet
            ImportDS.Clear()
            ImportDS.Tables.Add("Reisen")
            ImportDS.Tables.Add("Reisen - Beköstigung")
            ImportDS.Tables.Add("Reisen - Belege")
            ImportDS.Tables.Add("Reisen - Mitfahrer")
            ImportDS.Tables.Add("Reisen - Pauschalen")
            ImportDS.Tables.Add("Reisen - Tätigkeitsbericht")
            ImportDS.Tables.Add("Reisen - Vorschüsse")
            ' Constraints are off so the seven tables can be filled without any relations or keys
            ' being checked.
            ImportDS.EnforceConstraints = False

            ' One connection is opened for all seven fills and closed in the Finally even if a
            ' fill fails.
            DBConnection.Open()
            Try
            ReisenDA.Fill(ImportDS, "Reisen")
            Dim BekoestigungDA As New OleDbDataAdapter("SELECT * FROM [Reisen - Beköstigung]", DBConnection)
            BekoestigungDA.Fill(ImportDS, "Reisen - Beköstigung")
            Dim BelegeDA As New OleDbDataAdapter("SELECT * FROM [Reisen - Belege]", DBConnection)
            BelegeDA.Fill(ImportDS, "Reisen - Belege")
            Dim MitfahrerDA As New OleDbDataAdapter("SELECT * FROM [Reisen - Mitfahrer]", DBConnection)
            MitfahrerDA.Fill(ImportDS, "Reisen - Mitfahrer")
            Dim PauschalenDA As New OleDbDataAdapter("SELECT * FROM [Reisen - Pauschalen]", DBConnection)
            PauschalenDA.Fill(ImportDS, "Reisen - Pauschalen")
            Dim TaetigkeitsberichtDA As New OleDbDataAdapter("SELECT * FROM [Reisen - Tätigkeitsbericht]", DBConnection)
            TaetigkeitsberichtDA.Fill(ImportDS, "Reisen - Tätigkeitsbericht")
            Dim VorschuesseDA As New OleDbDataAdapter("SELECT * FROM [Reisen - Vorschüsse]", DBConnection)
            VorschuesseDA.Fill(ImportDS, "Reisen - Vorschüsse")
            Finally
                DBConnection.Close()
            End Try

            Dim myDialog As New Ladebalken
            Try
            ' The bar runs from 0 to the number of source trips and advances once per trip.
            myDialog.PB1.Properties.Maximum = ImportDS.Tables("Reisen").Rows.Count
            Dim counter As Integer = 0
            Dim neueReiseID As Integer
            myDialog.Label1.Text = "Die Daten werden importiert..."
            myDialog.Show()
            ' Lets the dialog paint before the long loop starts.
            Application.DoEvents()

            ' The import runs only when the dialog's action flag is True; otherwise nothing is
            ' copied and the function still returns True.
            If myDialog.action = True Then
                Dim row As DataRow
                For Each row In ImportDS.Tables("Reisen").Rows
                    'Workaround wegen OleDb-bug:
                    'Transaktions-SQL-String erstellen und die fehlenden Daten pro Datensatz mit übergeben
                    neueReiseID = importReisetabelle("Reisen", "Reisen", ConnImport, DBPath, row("reiseID"), 0, "ReiseID", "ReiseID")
                    ' A zero new ID means the trip insert failed or threw, so the import stops
                    ' before any child rows are written; the Finally still closes the dialog.
                    If neueReiseID = 0 Then
                        Exit Function
                    End If
                    ' Child tables pass "ID" as idName, so importReisetabelle takes its second
                    ' branch and stamps each row with neueReiseID.
                    importReisetabelle("Reisen - Beköstigung", "ReisenBeköstigung", ConnImport, DBPath, row("reiseID"), neueReiseID, "ID", "")
                    importReisetabelle("Reisen - Belege", "ReisenBelege", ConnImport, DBPath, row("reiseID"), neueReiseID, "ID", "")
                    importReisetabelle("Reisen - Mitfahrer", "ReisenMitfahrer", ConnImport, DBPath, row("reiseID"), neueReiseID, "ID", "")
                    importReisetabelle("Reisen - Pauschalen", "ReisenPauschalen", ConnImport, DBPath, row("reiseID"), neueReiseID, "ID", "")
                    importReisetabelle("Reisen - Tätigkeitsbericht", "ReisenTätigkeitsbericht", ConnImport, DBPath, row("reiseID"), neueReiseID, "ID", "")
                    importReisetabelle("Reisen - Vorschüsse", "ReisenVorschüsse", ConnImport, DBPath, row("reiseID"), neueReiseID, "ID", "")
                    counter += 1
                    myDialog.PB1.Position = counter
                    myDialog.Label1.Text = "Die Daten werden importiert... Reise " & counter & " von " & ImportDS.Tables("Reisen").Rows.Count
                    Application.DoEvents()
                Next
            End If

            Finally
                myDialog.Close()
            End Try
            ' Reached only after the loop finishes or is skipped.
            importiereReisen = True

        Catch ex As Exception
            ' Any error, including one rethrown by GetMaxReiseID, is shown here and the function
            ' returns False.
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function

    Private Function importReisetabelle( _
        ByRef tabelle As String, _
            ByRef Zieltabelle As String, _
        ByRef ConnImport As String, _
        ByRef DBPath As String, _
        ByRef reiseID As Integer, _
        ByRef neueReiseID As Integer, _
        ByRef idName As String, _
        Optional ByRef maxIDName As String = "" _
        ) As Integer

        Try
            Dim suchname As String
            Dim ersetzname As String
            suchname = "KFZ-Kennzeichen"
            ersetzname = "KFZKennzeichen"

            'Spaltennamen zusammenfügen
            Dim val As DataColumn
            Dim SpaltenName As String
            ' Builds a bracketed column list without ID and ReiseID, since ReiseID is supplied
            ' separately and ID is left to the target. Example: columns ID, ReiseID, Datum,
            ' KFZ-Kennzeichen give "[Datum], [KFZ-Kennzeichen]".
            For Each val In ImportDS.Tables(tabelle).Columns
                If val.ColumnName <> "ID" And val.ColumnName <> "ReiseID" Then
                    ' SpaltenName starts as Nothing, which VB treats as equal to "", so the first
                    ' column gets no leading comma.
                    If SpaltenName = "" Then
                        SpaltenName = Spaltenbezeichner(val.ColumnName)
                    Else
                        SpaltenName += ", " & Spaltenbezeichner(val.ColumnName)
                    End If
                End If
            Next val
            'FieldÄ in Zwischen_Feld in SQL Statement entfernen
            Dim Zwischen_Feld As String
            Zwischen_Feld = SpaltenName
            ' Only the target list is renamed; the source list keeps the original name. Continuing
            ' the example, the INSERT names "[Datum], [KFZKennzeichen]" while the SELECT reads
            ' "[Datum], [KFZ-Kennzeichen]".
            If InStr(Zwischen_Feld, suchname) >= 1 Then
                Zwischen_Feld = Replace(Zwischen_Feld, suchname, ersetzname)
            End If

            Dim neueID As Integer
            ' Only the main trip table takes a new ID; with MaxReiseID at 41 the trip gets 42 and
            ' the next one gets 43.
            If idName = "ReiseID" Then
                'ReiseID aus Hauptdatenbank vom OleDb-bug ausgenommen
                'Immer neue ReiseID herausfinden und zuweisen
                neueID = MaxReiseID + 1
                MaxReiseID = neueID
                ' The IN clause makes the main database read the source table straight from the
                ' file at DBPath; single quotes in the path are doubled to keep the SQL string
                ' literal intact.
                If Not sqlExecute("INSERT INTO [" & Zieltabelle & "] (ReiseID, " & Zwischen_Feld & ") " & _
                                "SELECT " & neueID & ", " & SpaltenName & " FROM [" & tabelle & "] IN '" & Replace(DBPath, "'", "''") & "' " & _
                                "WHERE ReiseID=" & reiseID, Daten.ConnReisen) Then
                    Return 0
                End If
            Else
                'alle weiteren Tabellen werden immer mit der vorher ermittelten, in der Hauptdatenbank neuveranlagten
                sqlExecute("INSERT INTO [" & Zieltabelle & "] (ReiseID, " & Zwischen_Feld & ") " & _
                                "SELECT " & neueReiseID & ", " & SpaltenName & " FROM [" & tabelle & "] IN '" & Replace(DBPath, "'", "''") & "' " & _
                                "WHERE ReiseID=" & reiseID, Daten.ConnReisen)
            End If

            ' Child-table calls never set neueID, so they return 0, which the caller ignores; an
            ' exception also leaves 0.
            importReisetabelle = neueID

        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function

    ''' <summary>
    ''' Bracket quoting lets names with spaces or hyphens be used in SQL; a name that itself holds a
    ''' bracket could not be quoted this way, so it is refused.
    ''' </summary>
    Private Function Spaltenbezeichner(ByVal name As String) As String
        If name.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
            Throw New ArgumentException("Ungültiger Spaltenname: " & name)
        End If
        Return "[" & name & "]"
    End Function

    Function GetMaxReiseID() As Integer
        Try
            Dim DBConnection As New OleDbConnection(Daten.ConnReisen)
            Dim MaxID As New OleDbDataAdapter("SELECT max(ReiseID) as MaxReiseID FROM Reisen", DBConnection)
            Dim MaxIDDS As New DataSet
            MaxIDDS.Clear()
            MaxIDDS.Tables.Add("ReiseID")
            MaxIDDS.EnforceConstraints = False
            DBConnection.Open()
            Try
                MaxID.Fill(MaxIDDS, "ReiseID")
            Finally
                DBConnection.Close()
            End Try
            ' The DSReisen check decides between the queried maximum and 0. An error other than
            ' a concurrency conflict is shown and passed on, so the import stops.
            If MaxIDDS.Tables(0).Rows.Count > 0 Then
                If DBDaten.DSReisen.Tables(0).Rows.Count > 0 Then
                    Return MaxIDDS.Tables(0).Rows(0).Item("MaxReiseID")
                Else
                    Return 0
                End If
            Else
                Return 0
            End If
        Catch ex As DBConcurrencyException
            XtraMessageBox.Show("Die Daten wurden zwischenzeitlich von " & _
                "einem anderen Benutzer im Netzwerk geändert! " & _
                "Ich frische die Daten jetzt auf. Überprüfen Sie die " & _
                "aktuellen Daten und entscheiden Sie dann, ob die Aktion " & _
                "erneut ausgeführt werden soll.", "Zeitgleicher Datenbankzugriff")
            ' After a concurrency conflict the function returns the default 0, so numbering would
            ' start at 1.
            Exit Function
        Catch ex As Exception
            XtraMessageBox.Show(ex.ToString, ex.Source)
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Returns True only after the statement runs; an empty string or any failure yields False, and
    ''' failures are also shown to the user.
    ''' </summary>
    Function sqlExecute(ByVal sqlString As String, ByVal db As String) As Boolean
        Dim Verbindung As OleDbConnection
        Try
            If sqlString <> "" Then
                Verbindung = New OleDbConnection(db)
                Dim Befehl As New OleDbCommand(sqlString, Verbindung)
                Befehl.CommandType = CommandType.Text
                Verbindung.Open()
                Befehl.ExecuteNonQuery()
                Verbindung.Close()
                Verbindung = Nothing
                Return True
            End If
        Catch ex As Exception
            sqlExecute = False
            ' The check covers an error thrown before the connection was created.
            If Verbindung IsNot Nothing Then Verbindung.Close()
            Verbindung = Nothing
            XtraMessageBox.Show(ex.ToString, ex.Source)
        End Try
    End Function

#End Region


End Module
