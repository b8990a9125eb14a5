' Applies the 6.0.46 update to the allowance database at PhysPauschalen. It renames two Länder
' rows, adds 'China - Kanton' and 'Russland - Jekatarinenburg' with their 2017 rates, copies every
' 2016 Pauschalen row to a 2017 row with new amounts for a fixed list of country names, and adds a
' 2017 row to [Pauschalen Beköstigung]. Reads go through DBDaten.CreateDS with the connection
' string, and writes go through DBDaten.comExecute with recSet bound to conn2. The success flag
' gates each step on the one before, so the first failed write stops all later writes. Option
' Strict Off lets the Object values read from DataRow fields be concatenated and compared below
' without casts.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports ADODB
Partial Public Class Setup

    ''' <summary>
    ''' Returns True when the update ran through or had already been applied, and False when a write
    ''' failed or an exception was caught. The conn argument is not read; all work happens on conn2,
    ''' which this function opens itself.
    ''' </summary>
    Private Function Update_6_0_46(ByRef conn As OleDbConnection) As Boolean
        ' Sets the status text for the setup screen, and DoEvents lets the form repaint before the
        ' database work blocks the UI thread.
        cSetVers = "Update 6.0.46..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        Dim conn2 As OleDbConnection
        Dim ConnStr As String
        ' The connection string ends with "Data Source=", so the database path in PhysPauschalen
        ' must be appended to it wherever it is used, both for conn2 and for every CreateDS call.
        ConnStr = "Provider=" & DBProvider & ";" & "Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="
        conn2 = New OleDbConnection
        conn2.ConnectionString = ConnStr & PhysPauschalen
        ' conn2 must be open before any comExecute call, because recSet is bound to it. The
        ' Finally block disposes whichever conn2 instance is current when the function leaves.
        conn2.Open()

        Dim success As Boolean
        Try
            Dim recSet As OleDbCommand
            Dim sqlSt As String
            recSet = New OleDbCommand
            ' The flag starts as True so the first write runs. After that, each step updates it
            ' and the next step runs only while it is still True.
            success = True
            Dim ds As DataSet
            ds = New DataSet
            recSet.Connection = conn2
            sqlSt = "SELECT * FROM Länder WHERE Name = 'China - Kanton'"
            ' CreateDS receives the connection string rather than conn2 and returns a DataSet
            ' whose first table holds the query result. Tables(0) is read directly, so the result
            ' is expected to contain at least one table.
            ds = DBDaten.CreateDS(ConnStr & PhysPauschalen, sqlSt)
            ' The 'China - Kanton' row acts as the marker that this update has already been
            ' applied. If the row is present, every write is skipped and the Else branch reports
            ' success, so running the setup twice leaves the data unchanged.
            If ds.Tables(0).Rows.Count = 0 Then
                ds.Clear()
                ds.Dispose()

                ds = New DataSet
                ' These renames must run before the 2016-to-2017 copy below, because that copy
                ' matches rows by Länder.Name. Only the new names 'Aserbaidschan' and 'Myanmar'
                ' have their own Case branches there.
                sqlSt = "UPDATE Länder SET Name = 'Aserbaidschan' WHERE LandID = 13"
                recSet.CommandText = sqlSt
                success = DBDaten.comExecute(recSet)
                If success Then
                    sqlSt = "UPDATE Länder SET Name = 'Myanmar' WHERE LandID = 127"
                    recSet.CommandText = sqlSt
                    success = DBDaten.comExecute(recSet)
                End If
                If success Then
                    ' The new country gets empty strings for its currency and ISO fields. Its
                    ' LandID is assigned by the database, which is why it is read back by name
                    ' next.
                    sqlSt = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('China - Kanton', '', '', '')"
                    recSet.CommandText = sqlSt
                    success = DBDaten.comExecute(recSet)
                    If success Then
                        sqlSt = "SELECT * FROM Länder WHERE Name = 'China - Kanton'"
                        ' Each pass closes conn2, opens a new connection, and rebuilds recSet on
                        ' it, then queries for the row just inserted. The loop ends only once the
                        ' SELECT returns the row, so ds.Tables(0).Rows(0) below always exists.
                        Do
                            conn2.Close()
                            conn2 = New OleDbConnection
                            conn2.ConnectionString = ConnStr & PhysPauschalen
                            conn2.Open()

                            ' recSet is disposed and recreated because it was bound to the closed
                            ' conn2. All later commands in this function run on the connection
                            ' opened in the final pass.
                            recSet.Dispose()
                            recSet = New OleDbCommand
                            recSet.Connection = conn2

                            ds = DBDaten.CreateDS(ConnStr & PhysPauschalen, sqlSt)
                        Loop While ds.Tables(0).Rows.Count = 0

                        ' Builds the 2017 allowance row for 'China - Kanton'. The values are, in
                        ' order: the LandID that was read back, 27 and 27 for the first two meal
                        ' rates, 40 for the third, 113 for lodging, literal zeros for
                        ' Verpflegungspauschale4 and 5, and 0.2 for AbzugFrühstück.
                        sqlSt = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        sqlSt &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        ' #1/1/2017# is an Access/Jet date literal for January 1st, 2017. Every
                        ' 2017 row in this function uses this same literal, so all of them share
                        ' the same gültigAb key.
                        sqlSt &= " VALUES (#1/1/2017#, "
                        ' With Option Strict Off, the LandID field, an Object, is converted to
                        ' text implicitly by &. It is written into the SQL without quotes, as a
                        ' number.
                        sqlSt &= ds.Tables(0).Rows(0)("LandID") & ", "
                        ' toDecDBString produces the text for each numeric value in the VALUES
                        ' list. Every amount written to Pauschalen in this function goes through
                        ' it, except the literal zeros.
                        sqlSt &= toDecDBString(27) & ", "
                        sqlSt &= toDecDBString(27) & ", "
                        sqlSt &= toDecDBString(40) & ", "
                        sqlSt &= toDecDBString(113) & ", "
                        sqlSt &= "0, 0,"
                        sqlSt &= toDecDBString(0.2) & ")"
                        recSet.CommandText = sqlSt
                        success = DBDaten.comExecute(recSet)
                    End If

                    ' The DataSet is cleared and replaced whether or not the China insert
                    ' succeeded, so the next block always starts with an empty ds.
                    ds.Clear()
                    ds.Dispose()
                    ds = New DataSet
                End If

                If success Then
                    ' This block repeats the China steps for 'Russland - Jekatarinenburg': insert
                    ' the country, poll on a fresh connection until its row appears, then write
                    ' its 2017 rates.
                    sqlSt = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Russland - Jekatarinenburg', '', '', '')"
                    recSet.CommandText = sqlSt
                    success = DBDaten.comExecute(recSet)
                    If success Then
                        sqlSt = "SELECT * FROM Länder WHERE Name = 'Russland - Jekatarinenburg'"
                        ' This poll works like the first one. conn2 and recSet are replaced once
                        ' more, so the copy loop and the final insert run on this newest
                        ' connection.
                        Do
                            conn2.Close()
                            conn2 = New OleDbConnection
                            conn2.ConnectionString = ConnStr & PhysPauschalen
                            conn2.Open()

                            recSet.Dispose()
                            recSet = New OleDbCommand
                            recSet.Connection = conn2

                            ds = DBDaten.CreateDS(ConnStr & PhysPauschalen, sqlSt)
                        Loop While ds.Tables(0).Rows.Count = 0

                        sqlSt = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        sqlSt &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        sqlSt &= " VALUES (#1/1/2017#, "
                        ' Rates written for Jekatarinenburg: 19, 19, 28, lodging 84, zeros for the
                        ' fourth and fifth meal rates, and breakfast deduction 0.2.
                        sqlSt &= ds.Tables(0).Rows(0)("LandID") & ", "
                        sqlSt &= toDecDBString(19) & ", "
                        sqlSt &= toDecDBString(19) & ", "
                        sqlSt &= toDecDBString(28) & ", "
                        sqlSt &= toDecDBString(84) & ", "
                        sqlSt &= "0, 0,"
                        sqlSt &= toDecDBString(0.2) & ")"
                        recSet.CommandText = sqlSt
                        success = DBDaten.comExecute(recSet)
                    End If

                    ds.Clear()
                    ds.Dispose()
                    ds = New DataSet
                End If

                If success Then
                    ' Länder.Name is aliased as LName so that it cannot clash with the
                    ' Pauschalen.* columns. Only rows dated 2016 are selected, so the two rows
                    ' just inserted with a 2017 date are not copied a second time.
                    sqlSt = "SELECT Länder.Name as LName,Pauschalen.*"
                    sqlSt &= " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
                    sqlSt &= " WHERE gültigab = #1/1/2016#"
                    sqlSt &= " ORDER BY Länder.Name"
                    ds = DBDaten.CreateDS(ConnStr & PhysPauschalen, sqlSt)

                    Dim dRow As DataRow
                    ' Each 2016 row produces exactly one 2017 row for the same LandID. For
                    ' example, a 2016 'Albanien' row becomes a 2017 row with 20, 20, 29 and 113
                    ' from the Case branch, followed by that row's own Verpflegungspauschale4,
                    ' Verpflegungspauschale5 and AbzugFrühstück.
                    For Each dRow In ds.Tables(0).Rows
                        sqlSt = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        sqlSt &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        sqlSt &= " VALUES (#1/1/2017#, "
                        sqlSt &= dRow("LandID") & ","
                        ' Select Case compares LName for exact equality, so 'Griechenland - Athen'
                        ' and 'Griechenland' each match only their own branch, whatever the order
                        ' of the branches. A name that differs in spelling or spaces falls through
                        ' to Case Else.
                        Select Case dRow("LName")
                            ' Each Case branch appends the four amounts that change, in column
                            ' order: Verpflegungspauschale1, 2, 3 and Übernachtungspauschale.
                            ' Every branch ends with ", " so that the shared tail after End Select
                            ' continues the list.
                            Case "Albanien"
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(29) & ", "
                                sqlSt &= toDecDBString(113) & ", "
                            Case "Algerien"
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(51) & ", "
                                sqlSt &= toDecDBString(173) & ", "
                            Case "Aserbaidschan"
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(30) & ", "
                                sqlSt &= toDecDBString(72) & ", "
                            Case "Bolivien"
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(30) & ", "
                                sqlSt &= toDecDBString(93) & ", "
                            Case "China"
                                sqlSt &= toDecDBString(33) & ", "
                                sqlSt &= toDecDBString(33) & ", "
                                sqlSt &= toDecDBString(50) & ", "
                                sqlSt &= toDecDBString(78) & ", "
                            Case "Costa Rica"
                                sqlSt &= toDecDBString(31) & ", "
                                sqlSt &= toDecDBString(31) & ", "
                                sqlSt &= toDecDBString(46) & ", "
                                sqlSt &= toDecDBString(93) & ", "
                            Case "Ecuador"
                                sqlSt &= toDecDBString(29) & ", "
                                sqlSt &= toDecDBString(29) & ", "
                                sqlSt &= toDecDBString(44) & ", "
                                sqlSt &= toDecDBString(97) & ", "
                            Case "Fidschi"
                                sqlSt &= toDecDBString(23) & ", "
                                sqlSt &= toDecDBString(23) & ", "
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(69) & ", "
                            Case "Griechenland - Athen"
                                sqlSt &= toDecDBString(31) & ", "
                                sqlSt &= toDecDBString(31) & ", "
                                sqlSt &= toDecDBString(46) & ", "
                                sqlSt &= toDecDBString(132) & ", "
                            Case "Griechenland"
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(36) & ", "
                                sqlSt &= toDecDBString(89) & ", "
                            Case "Honduras"
                                sqlSt &= toDecDBString(32) & ", "
                                sqlSt &= toDecDBString(32) & ", "
                                sqlSt &= toDecDBString(48) & ", "
                                sqlSt &= toDecDBString(101) & ", "
                            Case "Jordanien"
                                sqlSt &= toDecDBString(31) & ", "
                                sqlSt &= toDecDBString(31) & ", "
                                sqlSt &= toDecDBString(46) & ", "
                                sqlSt &= toDecDBString(126) & ", "
                            Case "Kambodscha"
                                sqlSt &= toDecDBString(26) & ", "
                                sqlSt &= toDecDBString(26) & ", "
                                sqlSt &= toDecDBString(39) & ", "
                                sqlSt &= toDecDBString(94) & ", "
                            Case "Kamerun"
                                sqlSt &= toDecDBString(33) & ", "
                                sqlSt &= toDecDBString(33) & ", "
                                sqlSt &= toDecDBString(50) & ", "
                                sqlSt &= toDecDBString(180) & ", "
                            Case "Kosovo"
                                sqlSt &= toDecDBString(16) & ", "
                                sqlSt &= toDecDBString(16) & ", "
                                sqlSt &= toDecDBString(23) & ", "
                                sqlSt &= toDecDBString(57) & ", "
                            Case "Malaysia"
                                sqlSt &= toDecDBString(23) & ", "
                                sqlSt &= toDecDBString(23) & ", "
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(88) & ", "
                            Case "Marokko"
                                sqlSt &= toDecDBString(28) & ", "
                                sqlSt &= toDecDBString(28) & ", "
                                sqlSt &= toDecDBString(42) & ", "
                                sqlSt &= toDecDBString(129) & ", "
                            Case "Moldau, Republik"
                                sqlSt &= toDecDBString(16) & ", "
                                sqlSt &= toDecDBString(16) & ", "
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(88) & ", "
                            Case "Monaco"
                                sqlSt &= toDecDBString(28) & ", "
                                sqlSt &= toDecDBString(28) & ", "
                                sqlSt &= toDecDBString(42) & ", "
                                sqlSt &= toDecDBString(180) & ", "
                            Case "Montenegro"
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(29) & ", "
                                sqlSt &= toDecDBString(94) & ", "
                            Case "Myanmar"
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(35) & ", "
                                sqlSt &= toDecDBString(155) & ", "
                            Case "Nigeria - Lagos"
                                sqlSt &= toDecDBString(42) & ", "
                                sqlSt &= toDecDBString(42) & ", "
                                sqlSt &= toDecDBString(63) & ", "
                                sqlSt &= toDecDBString(255) & ", "
                            Case "Österreich - Wien"
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(36) & ", "
                                sqlSt &= toDecDBString(104) & ", "
                            Case "Oman"
                                sqlSt &= toDecDBString(40) & ", "
                                sqlSt &= toDecDBString(40) & ", "
                                sqlSt &= toDecDBString(60) & ", "
                                sqlSt &= toDecDBString(200) & ", "
                            Case "Panama"
                                sqlSt &= toDecDBString(26) & ", "
                                sqlSt &= toDecDBString(26) & ", "
                                sqlSt &= toDecDBString(39) & ", "
                                sqlSt &= toDecDBString(111) & ", "
                            Case "Papua-Neuguinea"
                                sqlSt &= toDecDBString(40) & ", "
                                sqlSt &= toDecDBString(40) & ", "
                                sqlSt &= toDecDBString(60) & ", "
                                sqlSt &= toDecDBString(234) & ", "
                            Case "Rumänien - Bukarest"
                                sqlSt &= toDecDBString(21) & ", "
                                sqlSt &= toDecDBString(21) & ", "
                                sqlSt &= toDecDBString(32) & ", "
                                sqlSt &= toDecDBString(100) & ", "
                            Case "Rumänien"
                                sqlSt &= toDecDBString(17) & ", "
                                sqlSt &= toDecDBString(17) & ", "
                                sqlSt &= toDecDBString(26) & ", "
                                sqlSt &= toDecDBString(62) & ", "
                            Case "Russland - Moskau"
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(30) & ", "
                                sqlSt &= toDecDBString(110) & ", "
                            Case "Russland - St. Petersburg"
                                sqlSt &= toDecDBString(17) & ", "
                                sqlSt &= toDecDBString(17) & ", "
                                sqlSt &= toDecDBString(26) & ", "
                                sqlSt &= toDecDBString(114) & ", "
                            Case "Russland"
                                sqlSt &= toDecDBString(16) & ", "
                                sqlSt &= toDecDBString(16) & ", "
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(58) & ", "
                            Case "Sambia"
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(36) & ", "
                                sqlSt &= toDecDBString(130) & ", "
                            Case "Samoa"
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(29) & ", "
                                sqlSt &= toDecDBString(85) & ", "
                            Case "San Marino"
                                sqlSt &= toDecDBString(23) & ", "
                                sqlSt &= toDecDBString(23) & ", "
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(75) & ", "
                            Case "Sao Tome und Principe"
                                sqlSt &= toDecDBString(32) & ", "
                                sqlSt &= toDecDBString(32) & ", "
                                sqlSt &= toDecDBString(47) & ", "
                                sqlSt &= toDecDBString(80) & ", "
                            Case "Serbien"
                                sqlSt &= toDecDBString(13) & ", "
                                sqlSt &= toDecDBString(13) & ", "
                                sqlSt &= toDecDBString(20) & ", "
                                sqlSt &= toDecDBString(74) & ", "
                            Case "Slowakische Republik"
                                sqlSt &= toDecDBString(16) & ", "
                                sqlSt &= toDecDBString(16) & ", "
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(85) & ", "
                            Case "Slowenien"
                                sqlSt &= toDecDBString(22) & ", "
                                sqlSt &= toDecDBString(22) & ", "
                                sqlSt &= toDecDBString(33) & ", "
                                sqlSt &= toDecDBString(95) & ", "
                            Case "Südsudan"
                                sqlSt &= toDecDBString(23) & ", "
                                sqlSt &= toDecDBString(23) & ", "
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(150) & ", "
                            Case "Taiwan"
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(51) & ", "
                                sqlSt &= toDecDBString(126) & ", "
                            Case "Thailand"
                                sqlSt &= toDecDBString(21) & ", "
                                sqlSt &= toDecDBString(21) & ", "
                                sqlSt &= toDecDBString(32) & ", "
                                sqlSt &= toDecDBString(118) & ", "
                            Case "Tschechische Republik"
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(24) & ", "
                                sqlSt &= toDecDBString(35) & ", "
                                sqlSt &= toDecDBString(94) & ", "
                            Case "Ukraine"
                                sqlSt &= toDecDBString(21) & ", "
                                sqlSt &= toDecDBString(21) & ", "
                                sqlSt &= toDecDBString(32) & ", "
                                sqlSt &= toDecDBString(98) & ", "
                            Case "Ungarn"
                                sqlSt &= toDecDBString(15) & ", "
                                sqlSt &= toDecDBString(15) & ", "
                                sqlSt &= toDecDBString(22) & ", "
                                sqlSt &= toDecDBString(63) & ", "
                            Case "Vereinigte Arabische Emirate - Dubai"
                                sqlSt &= toDecDBString(30) & ", "
                                sqlSt &= toDecDBString(30) & ", "
                                sqlSt &= toDecDBString(45) & ", "
                                sqlSt &= toDecDBString(155) & ", "
                            Case "Vereinigte Staaten - Atlanta"
                                sqlSt &= toDecDBString(41) & ", "
                                sqlSt &= toDecDBString(41) & ", "
                                sqlSt &= toDecDBString(62) & ", "
                                sqlSt &= toDecDBString(175) & ", "
                            Case "Vereinigte Staaten - Boston"
                                sqlSt &= toDecDBString(39) & ", "
                                sqlSt &= toDecDBString(39) & ", "
                                sqlSt &= toDecDBString(58) & ", "
                                sqlSt &= toDecDBString(265) & ", "
                            Case "Vereinigte Staaten - Chicago"
                                sqlSt &= toDecDBString(36) & ", "
                                sqlSt &= toDecDBString(36) & ", "
                                sqlSt &= toDecDBString(54) & ", "
                                sqlSt &= toDecDBString(209) & ", "
                            Case "Vereinigte Staaten - Houston"
                                sqlSt &= toDecDBString(42) & ", "
                                sqlSt &= toDecDBString(42) & ", "
                                sqlSt &= toDecDBString(63) & ", "
                                sqlSt &= toDecDBString(138) & ", "
                            Case "Vereinigte Staaten - Los Angeles"
                                sqlSt &= toDecDBString(37) & ", "
                                sqlSt &= toDecDBString(37) & ", "
                                sqlSt &= toDecDBString(56) & ", "
                                sqlSt &= toDecDBString(274) & ", "
                            Case "Vereinigte Staaten - Miami"
                                sqlSt &= toDecDBString(43) & ", "
                                sqlSt &= toDecDBString(43) & ", "
                                sqlSt &= toDecDBString(64) & ", "
                                sqlSt &= toDecDBString(151) & ", "
                            Case "Vereinigte Staaten - New York City"
                                sqlSt &= toDecDBString(39) & ", "
                                sqlSt &= toDecDBString(39) & ", "
                                sqlSt &= toDecDBString(58) & ", "
                                sqlSt &= toDecDBString(282) & ", "
                            Case "Vereinigte Staaten - San Francisco"
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(51) & ", "
                                sqlSt &= toDecDBString(314) & ", "
                            Case "Vereinigte Staaten - Washington D.C."
                                sqlSt &= toDecDBString(41) & ", "
                                sqlSt &= toDecDBString(41) & ", "
                                sqlSt &= toDecDBString(62) & ", "
                                sqlSt &= toDecDBString(276) & ", "
                            Case "Vereinigte Staaten"
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(34) & ", "
                                sqlSt &= toDecDBString(51) & ", "
                                sqlSt &= toDecDBString(138) & ", "
                            Case "Zentralafrikanische Republik"
                                sqlSt &= toDecDBString(31) & ", "
                                sqlSt &= toDecDBString(31) & ", "
                                sqlSt &= toDecDBString(46) & ", "
                                sqlSt &= toDecDBString(74) & ", "
                            Case "Zypern"
                                sqlSt &= toDecDBString(30) & ", "
                                sqlSt &= toDecDBString(30) & ", "
                                sqlSt &= toDecDBString(45) & ", "
                                sqlSt &= toDecDBString(116) & ", "
                            ' Countries not listed keep their 2016 amounts unchanged under the new
                            ' 2017 date.
                            Case Else
                                sqlSt &= toDecDBString(dRow("Verpflegungspauschale1")) & ", "
                                sqlSt &= toDecDBString(dRow("Verpflegungspauschale2")) & ", "
                                sqlSt &= toDecDBString(dRow("Verpflegungspauschale3")) & ", "
                                sqlSt &= toDecDBString(dRow("Übernachtungspauschale")) & ", "
                        End Select
                        ' These three columns are always copied from the 2016 row, for listed and
                        ' unlisted countries alike. This differs from the two new countries above,
                        ' which get literal zeros for the fourth and fifth meal rates.
                        sqlSt &= toDecDBString(dRow("Verpflegungspauschale4")) & ", "
                        sqlSt &= toDecDBString(dRow("Verpflegungspauschale5")) & ", "
                        sqlSt &= toDecDBString(dRow("AbzugFrühstück"))
                        sqlSt &= ")"
                        recSet.CommandText = sqlSt
                        success = DBDaten.comExecute(recSet)
                        ' On the first failed insert the loop stops and success stays False. Rows
                        ' inserted before the failure remain, and the Beköstigung insert is
                        ' skipped.
                        If Not success Then Exit For
                    Next
                End If
                If success Then
                    ' Adds the 2017 meal-value row with a fixed Id of 11. Unlike the Pauschalen
                    ' inserts, the date is given as a quoted string and the amounts are written
                    ' directly as text with a decimal point, not through toDecDBString.
                    sqlSt = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (11, '01/01/2017', 1.70, 3.17, 3.17)"
                    recSet.CommandText = sqlSt
                    success = DBDaten.comExecute(recSet)
                End If
            Else
                ' Reached when 'China - Kanton' already exists: the update counts as already done
                ' and reports success without writing anything.
                success = True
            End If
            ' Any error from disposing the command is swallowed, so it cannot turn a completed
            ' update into a False result.
            Try
                recSet.Dispose()
            Catch

            End Try
            Return success
        Catch exc As Exception
            ' Any exception, such as a failed connection open or a query error, is shown to the
            ' user and reported as False. Writes that completed before the exception are not
            ' undone here.
            XtraMessageBox.Show(exc.Message.ToString, "Update 6.0.46", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Runs on every exit path and disposes the conn2 instance that is current at that
            ' point. Earlier instances were already closed inside the polling loops.
            conn2.Dispose()
        End Try

    End Function

End Class
