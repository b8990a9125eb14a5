' Four database update steps for the Setup class. Each step returns True on success and sets a
' status text in cSetVers before it starts. The steps for 6.0.30, 6.0.33 and 6.0.35 open their own
' connection to the database at PhysPauschalen. They read rows through DBDaten.CreateDS and write
' through DBDaten.comExecute on that connection. Update_6_0_34 runs a single statement on the
' connection passed in. In every step a failed statement skips the statements after it, and any
' exception is shown in a message box and turns the result into False.
Imports Microsoft.Win32
Imports ADODB
Imports ADOX
Imports System.Data.OleDb



Partial Public Class Setup

    ''' <summary>
    ''' Adds travel-cost flat rates with IDs 5 to 8, dated 01/01/2014, to Fahrtkostenpauschalen. It
    ''' returns True if they already exist or all four inserts succeed. DoEvents lets pending window
    ''' messages be handled before the wait cursor is set and the work starts.
    ''' </summary>
    Private Function Update_6_0_30(ByRef conn As OleDbConnection) As Boolean
        'Neue Fahrtkostenpauschalen aufnehmen
        cSetVers = "Update 6.0.30..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim lret As Boolean
            Dim myCmd As OleDbCommand
            Dim myConn As OleDbConnection
            Dim strSQL As String
            Dim strCon As String
            Dim DS As DataSet

            ' The string ends with "Data Source=", so appending PhysPauschalen gives the full
            ' connection string. The same prefix is passed to CreateDS, so the lookup and the
            ' inserts target the same file.
            strCon = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="

            myConn = New OleDbConnection
            myConn.ConnectionString = strCon & PhysPauschalen
            myConn.Open()

            myCmd = New OleDbCommand
            DS = New DataSet

            myCmd.Connection = myConn

            strSQL = "SELECT * "
            strSQL = strSQL & " FROM [Fahrtkostenpauschalen]"
            strSQL = strSQL & " WHERE ID=5"
            ' The lookup goes through CreateDS with its own connection string, apart from myConn
            ' and myCmd.
            DS = DBDaten.CreateDS(strCon & PhysPauschalen, strSQL)
            ' Only ID 5 is checked, and that one result gates all four inserts. If row 5 exists,
            ' none of IDs 5 to 8 is inserted and lret is True. If it is missing, all four are
            ' attempted.
            If DS.Tables(0).Rows.Count <= 0 Then
                strSQL = "INSERT INTO [Fahrtkostenpauschalen] (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (5, '01/01/2014', 'Fahrrad', 0.00, 0.00)"
                myCmd.CommandText = strSQL
                lret = DBDaten.comExecute(myCmd)
            Else
                lret = True
            End If

            ' Each later insert runs only if the one before it succeeded. A failure, for example
            ' at ID 7, skips ID 8 and returns False, while IDs 5 and 6 stay inserted.
            If lret Then
                If DS.Tables(0).Rows.Count <= 0 Then
                    strSQL = "INSERT INTO [Fahrtkostenpauschalen] (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (6, '01/01/2014', 'KFZ', 0.30, 0.00)"
                    myCmd.CommandText = strSQL
                    lret = DBDaten.comExecute(myCmd)
                End If
            End If

            If lret Then
                If DS.Tables(0).Rows.Count <= 0 Then
                    strSQL = "INSERT INTO [Fahrtkostenpauschalen] (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (7, '01/01/2014', 'Moped', 0.20, 0.00)"
                    myCmd.CommandText = strSQL
                    lret = DBDaten.comExecute(myCmd)
                End If
            End If

            If lret Then
                If DS.Tables(0).Rows.Count <= 0 Then
                    strSQL = "INSERT INTO [Fahrtkostenpauschalen] (Id, GültigAb, Fahrzeugart, kmPauschale, AufschlagProMitgenommenerPerson) VALUES (8, '01/01/2014', 'Motorrad', 0.20, 0.00)"
                    myCmd.CommandText = strSQL
                    lret = DBDaten.comExecute(myCmd)
                End If
            End If
            ' Errors while disposing or closing are swallowed, so they cannot turn a successful
            ' result into False.
            Try
                myCmd.Dispose()
                myConn.Close()
            Catch ex As Exception

            End Try

            Return lret
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.30", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Reworks the 2014 per-diem rows in Pauschalen in three steps, each running only if the one
    ''' before it succeeded. First it adjusts the Austrian reduced rate. Then it sets fixed amounts
    ''' for a group of countries. Finally it inserts a 2014 row for every country that still has
    ''' none.
    ''' </summary>
    Private Function Update_6_0_33(ByRef conn As OleDbConnection) As Boolean
        cSetVers = "Update 6.0.33..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        Try
            Dim lret As Boolean
            Dim myCmd As OleDbCommand
            Dim myConn As OleDbConnection
            Dim strSQL As String
            Dim myRow As DataRow
            Dim DS As DataSet
            Dim strCon As String
            Dim s As String
            Dim row As DataRow
            Dim dummy As Decimal
            Dim verpfleg As Decimal
            Dim uebern As Decimal

            myCmd = New OleDbCommand
            DS = New DataSet
            myCmd.Connection = conn

            strCon = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="

            myConn = New OleDbConnection
            myConn.ConnectionString = strCon & PhysPauschalen
            myConn.Open()

            myCmd.Connection = myConn
            ' Für 01.2014 Österreich: keine verminderten Sätze - die Pauschalen sind wie volle Pauschalen
            strSQL = "SELECT Länder.Name as LName,Pauschalen.*"
            strSQL = strSQL & " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
            strSQL = strSQL & " WHERE gültigab = #1/1/2014#"
            strSQL = strSQL & " AND Länder.Name='Österreich'"
            ' The lookup only decides whether the UPDATE below runs. If no Austrian row for
            ' 1/1/2014 exists, lret is set to True and the next step still runs.
            DS = DBDaten.CreateDS(strCon & PhysPauschalen, strSQL)
            If DS.Tables(0).Rows.Count > 0 Then
                strSQL = "UPDATE Pauschalen"
                strSQL = strSQL & " SET Verpflegungspauschale1=Verpflegungspauschale2"
                strSQL = strSQL & " WHERE gültigab = #1/1/2014#"
                myCmd.CommandText = strSQL
                lret = DBDaten.comExecute(myCmd)
            Else
                lret = True
            End If

            If lret Then
                ' Länder Bahamas, Irak, Komoren, Liberia, Somalia, Swasiland
                strSQL = "SELECT * FROM Länder WHERE Name = 'Bahamas' OR Name = 'Irak' OR Name = 'Komoren' OR Name = 'Liberia' OR Name = 'Somalia' OR Name = 'Swasiland'"
                ' This runs once. It closes and reopens myConn and builds a new command on it,
                ' so the UPDATE below runs on the reopened connection.
                Do
                    myConn.Close()
                    myConn = New OleDbConnection
                    myConn.ConnectionString = strCon & PhysPauschalen
                    myConn.Open()
                    myCmd.Dispose()
                    myCmd = New OleDbCommand
                    myCmd.Connection = myConn
                    DS = DBDaten.CreateDS(strCon & PhysPauschalen, strSQL)
                Loop While False

                ' alte ID's
                s = ""
                ' Builds a comma list of the country IDs. For example, rows with LandID 12, 40 and
                ' 77 give "12,40,77," and the trailing comma is then removed.
                For Each myRow In DS.Tables(0).Rows
                    s = s & myRow("LandID") & ","
                Next
                If s.EndsWith(",") Then s = s.Remove(s.Length - 1, 1)
                ' An empty list would produce "IN ()", so the UPDATE is skipped when no country
                ' matched, and lret keeps the True from the step before.
                If s <> "" Then
                    ' in den Pauschalen anpassen
                    verpfleg = 32
                    dummy = 47
                    uebern = 102
                    ' Both reduced and full meal rates become 32, rate 3 becomes 47 and the
                    ' overnight rate 102. Each value passes through toDecDBString before it is
                    ' concatenated into the SQL.
                    strSQL = "UPDATE Pauschalen SET Verpflegungspauschale1 = " & toDecDBString(verpfleg) & ","
                    strSQL = strSQL & " Verpflegungspauschale2 = " & toDecDBString(verpfleg) & ","
                    strSQL = strSQL & " Verpflegungspauschale3 = " & toDecDBString(dummy) & ","
                    strSQL = strSQL & " Übernachtungspauschale = " & toDecDBString(uebern)
                    strSQL = strSQL & " WHERE gültigAB = #1/1/2014# AND LandID IN ("
                    strSQL = strSQL & s
                    strSQL = strSQL & ")"
                    myCmd.CommandText = strSQL
                    lret = DBDaten.comExecute(myCmd)
                End If
            End If

            If lret Then
                ' The subquery selects every country that has no Pauschalen row dated 1/1/2014
                ' yet. That includes countries whose rows were not created by the steps above. If
                ' it returns no rows, lret stays True.
                strSQL = "select * from Länder WHERE LandID not in (select LandID from pauschalen where gültigAb = #1/1/2014#)"
                DS = DBDaten.CreateDS(strCon & PhysPauschalen, strSQL)
                For Each row In DS.Tables(0).Rows
                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2014#, "
                    strSQL = strSQL & row("LandID") & ","

                    ' Name is compared as text, and only four city entries get fixed amounts. For
                    ' example, "Kamerun - Jaunde" with LandID 50 yields values 50, 27, 27, 40,
                    ' 130, then 0, 0 and 0.2, each formatted by toDecDBString.
                    Select Case row("Name")
                        Case "Kamerun - Jaunde"
                            strSQL = strSQL & toDecDBString(27) & ", " 'Verpfleg.Pauschale1
                            strSQL = strSQL & toDecDBString(27) & ", " 'Verpfleg.Pauschale2
                            strSQL = strSQL & toDecDBString(40) & ", " 'Verpfleg.Pauschale3
                            strSQL = strSQL & toDecDBString(130) & ", " 'Übernachtungspauschale
                        Case "Österreich - Wien"
                            strSQL = strSQL & toDecDBString(20) & ", " 'Verpfleg.Pauschale1
                            strSQL = strSQL & toDecDBString(20) & ", " 'Verpfleg.Pauschale2
                            strSQL = strSQL & toDecDBString(29) & ", " 'Verpfleg.Pauschale3
                            strSQL = strSQL & toDecDBString(92) & ", " 'Übernachtungspauschale
                        Case "Schweiz - Bern"
                            strSQL = strSQL & toDecDBString(32) & ", " 'Verpfleg.Pauschale1
                            strSQL = strSQL & toDecDBString(32) & ", " 'Verpfleg.Pauschale2
                            strSQL = strSQL & toDecDBString(48) & ", " 'Verpfleg.Pauschale3
                            strSQL = strSQL & toDecDBString(139) & ", " 'Übernachtungspauschale
                        Case "Großbritannien - Edinburgh"
                            strSQL = strSQL & toDecDBString(28) & ", " 'Verpfleg.Pauschale1
                            strSQL = strSQL & toDecDBString(28) & ", " 'Verpfleg.Pauschale2
                            strSQL = strSQL & toDecDBString(42) & ", " 'Verpfleg.Pauschale3
                            strSQL = strSQL & toDecDBString(119) & ", " 'Übernachtungspauschale
                        Case Else
                            strSQL = strSQL & toDecDBString("Verpflegungspauschale1") & ", " 'Verpfleg.Pauschale1
                            strSQL = strSQL & toDecDBString("Verpflegungspauschale2") & ", " 'Verpfleg.Pauschale2
                            strSQL = strSQL & toDecDBString("Verpflegungspauschale3") & ", " 'Verpfleg.Pauschale3
                            strSQL = strSQL & toDecDBString("Übernachtungspauschale") & ", " 'Übernachtungspauschale
                    End Select

                    ' Every inserted row gets 0 for rate 4 and rate 5 and 0.2 for the breakfast
                    ' deduction, whatever the country.
                    strSQL = strSQL & toDecDBString(0) & ", " ' Verpflegungspauschale4
                    strSQL = strSQL & toDecDBString(0) & ", " ' Verpflegungspauschale5
                    strSQL = strSQL & toDecDBString(0.2) ' AbzugFrühstück
                    strSQL = strSQL & ")"

                    myCmd.CommandText = strSQL
                    lret = DBDaten.comExecute(myCmd)
                    ' The first failed insert ends the loop and makes the method return False.
                    ' Rows inserted before it stay in place.
                    If Not lret Then
                        Exit For
                    End If
                Next
            End If
            Try
                myCmd.Dispose()
                myConn.Close()
            Catch ex As Exception

            End Try

            Return lret
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.33", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Creates the view Monatsübersicht on the passed connection, giving one row per trip with its
    ''' meal totals and the employee short code. The passed connection is used but not closed here.
    ''' </summary>
    Private Function Update_6_0_34(ByRef conn As OleDbConnection) As Boolean
        cSetVers = "Update 6.0.34..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim lret As Boolean
            Dim myCmd As OleDbCommand
            Dim strSQL As String

            myCmd = New OleDbCommand
            myCmd.Connection = conn

            strSQL = "CREATE VIEW Monatsübersicht AS"
            ' Grouping is by ReiseID alone, so every other selected Reisen column has to be
            ' aggregated. MAX collapses the copies of each trip column that the join repeats once
            ' per ReisenPauschalen row.
            strSQL = strSQL & " SELECT max(Reisen.ID) as ID, max(Reisen.ReiseID) as ReiseID, max(Reisen.gebucht) as gebucht, max(Reisen.gesperrt) as gesperrt, max(Reisen.exportiert) as exportiert, max(Reisen.FibuExport) as FibuExport,"
            strSQL = strSQL & " max(Reisen.Reisender) as Reisender, max(Reisen.ReisenderArt) as ReisenderArt,  max(Reisen.Art) as Art, max(Reisen.BeginnDatum) as BeginnDatum,"
            strSQL = strSQL & " max(Reisen.BeginnUhrzeit) as BeginnUhrzeit, max(Reisen.EndeDatum) as EndeDatum, max(Reisen.EndeUhrzeit) as EndeUhrzeit, max(Reisen.Startort) as Startort, max(Reisen.Zielort) as Zielort, max(Reisen.Fahrzeugart) as Fahrzeugart,"
            strSQL = strSQL & " max(Reisen.KFZKennzeichen) as KFZKennzeichen, max(Reisen.Fahrzeugnutzung) as Fahrzeugnutzung, max(Reisen.Tachoanfang) as Tachoanfang, max(Reisen.Tachoende) as Tachoende, max(Reisen.kmDienstlich) as kmDienstlich,"
            strSQL = strSQL & " max(Reisen.kmPrivat) as kmPrivat, max(Reisen.kmGesamt) as kmGesamt, max(Reisen.Kilometergeld) as Kilometergeld, max(Reisen.KilometergeldOffiziell) as KilometergeldOffiziell, max(Reisen.VerpflegungPauschalbesteuert) as"
            strSQL = strSQL & " Verpflegungpauschalbesteuert, max(Reisen.VerpflegungDirektbesteuert) as VerpflegungDirektbesteuert, max(Reisen.Übernachtung) as Übernachtung, max(Reisen.ÜbernachtungOffiziell) as ÜbernachtungOffiziell, max(Reisen.Belege) as Belege,"
            strSQL = strSQL & " max(Reisen.Abzüge) as Abzüge, max(Reisen.Vorschuss) as Vorschuss, max(Reisen.BelegeDienstlich) as BelegeDienstlich, max(Reisen.Sachbezüge) as Sachbezüge, max(Reisen.geldwerterVorteil) as geldwerterVorteil, max(Reisen.Belegnummer) as"
            strSQL = strSQL & " Belegnummer, max(Reisen.Tätigkeitsbericht) as Tätigkeitsbericht, max(Reisen.Auszahlungskonto) as Auszahlungskonto, max(Reisen.Gegenkonto) as Gegenkonto, max(Reisen.Steuerschlüssel) as Steuerschlüssel,"
            strSQL = strSQL & " max(Reisen.x_antragnr) as x_antragnr, max(Reisen.x_antragdatum) as x_antragdatum, max(Reisen.x_ersteller) as x_ersteller, max(Reisen.x_status) as x_status, max(Reisen.x_Buchungsmonat) as x_Buchungsmonat,"
            strSQL = strSQL & " max(Reisen.x_abgeschlossen) as x_abgeschlossen, max(Reisen.TaetBeginn) as TaetBeginn, max(Reisen.Kost1) as Kost1, max(Reisen.Kost2) as Kost2, max(Reisen.KontAuszahlung) as KontAuszahlung, "
            ' Verpflegung is the net meal amount. For example, per-diem rows of 28 and 14 with
            ' cuts of 5.6 and 0 give VerpflPauschKuerzung 5.6 and Verpflegung 36.4, while
            ' VerpflegungGesamt keeps the trip's own Verpflegung value.
            strSQL = strSQL & " max(Reisen.Verpflegung) as VerpflegungGesamt, SUM(ReisenPauschalen.VerpflPauschKuerzung) as VerpflPauschKuerzung,"
            strSQL = strSQL & " SUM(ReisenPauschalen.Verpflegungspauschale) - SUM(ReisenPauschalen.VerpflPauschKuerzung) as Verpflegung, max(Mitarbeiter.Kürzel) as Kürzel"
            ' The LEFT JOIN matches employees by name, so trips whose traveller has no Mitarbeiter
            ' entry still appear, with a null Kürzel.
            strSQL = strSQL & " FROM (Reisen LEFT JOIN Mitarbeiter ON Reisen.Reisender = Mitarbeiter.Name)"
            ' The INNER JOIN drops trips that have no ReisenPauschalen rows, so such trips are
            ' absent from the view.
            strSQL = strSQL & " INNER JOIN ReisenPauschalen ON Reisen.ReiseID = ReisenPauschalen.ReiseID"
            strSQL = strSQL & " GROUP BY Reisen.ReiseID"
            myCmd.CommandText = strSQL
            lret = DBDaten.comExecute(myCmd)
            ' Only the command is disposed. The connection belongs to the caller and stays open.
            Try
                myCmd.Dispose()
            Catch ex As Exception

            End Try


            Return lret
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.34", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deletes the 1/1/2014 rows in Pauschalen for a list of countries and city entries. The list
    ''' includes the countries whose amounts Update_6_0_33 overwrites and the four city entries it
    ''' inserts with fixed amounts.
    ''' </summary>
    Private Function Update_6_0_35(ByRef conn As OleDbConnection) As Boolean
        'Entfernung von gleichnamigen, aber nicht identischen Pauschalen
        cSetVers = "Update 6.0.35..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        Try
            Dim lret As Boolean
            Dim myCmd As OleDbCommand
            Dim myConn As OleDbConnection
            Dim strReisen As String
            Dim strSQL As String
            Dim strCon As String
            Dim myRow As DataRow
            Dim DS As DataSet

            myCmd = New OleDbCommand
            DS = New DataSet
            myCmd.Connection = conn

            strCon = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="

            myConn = New OleDbConnection
            myConn.ConnectionString = strCon & PhysPauschalen
            myConn.Open()

            myCmd.Connection = myConn

            strSQL = "SELECT * FROM Länder WHERE Name = 'Bahamas' OR Name = 'Dänemark - Kopenhagen' OR Name = 'Großbritannien - Edinburgh' OR Name = 'Irak' OR Name = 'Israel - Tel Aviv' OR Name = 'Kamerun - Jaunde' OR Name = 'Komoren' OR Name = 'Liberia' OR Name = 'Malawi - Blantyre' OR Name = 'Nigeria - Lagos' OR Name ='Österreich - Wien' OR Name ='Schweiz - Bern' OR Name = 'Somalia' OR Name = 'Swasiland' OR Name ='Vereinigte Arabische Emirate - Dubai'"
            ' The body runs once. It closes and reopens myConn and builds a fresh command on it,
            ' so the DELETE below runs on the reopened connection.
            Do
                myConn.Close()
                myConn = New OleDbConnection
                myConn.ConnectionString = strCon & PhysPauschalen
                myConn.Open()
                myCmd.Dispose()
                myCmd = New OleDbCommand
                myCmd.Connection = myConn
                DS = DBDaten.CreateDS(strCon & PhysPauschalen, strSQL)
            Loop While False
            ' alte ID's
            strReisen = ""
            ' Joins the matched LandIDs into a comma list, for example "3,18,91" once the trailing
            ' comma is removed.
            For Each myRow In DS.Tables(0).Rows
                strReisen = strReisen & myRow("LandID") & ","
            Next
            If strReisen.EndsWith(",") Then strReisen = strReisen.Remove(strReisen.Length - 1, 1)

            ' The DELETE text is built before the check. It is executed only when at least one
            ' country matched, because an empty list would yield "IN ()". With no match, lret is
            ' True and nothing is deleted.
            strSQL = "Delete from Pauschalen"
            strSQL = strSQL & " WHERE gültigAB = #1/1/2014# AND LandID IN ("
            strSQL = strSQL & strReisen
            strSQL = strSQL & ")"
            If strReisen <> "" Then
                myCmd.CommandText = strSQL
                lret = DBDaten.comExecute(myCmd)
            Else
                lret = True
            End If
            ' Close errors are ignored here too, so the delete result alone decides the return
            ' value.
            Try
                myCmd.Dispose()
                myConn.Close()
            Catch ex As Exception

            End Try

            Return lret
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.35", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
End Class
