' Applies the 6.0.26 data update to the allowance database at Daten.PhysPauschalen. It renames
' four Länder rows by fixed LandID and adds three Länder rows, each with a Pauschalen row valid
' from 1/1/2013. It then writes a 1/1/2013 Pauschalen row for each country that has a 1/1/2012
' row, except four named ones. Writes go through connPauschalen and comPauschalen via comExecute,
' while reads go through CreateDS, which is handed the connection string rather than the open
' connection. Each step runs only while ret, the Boolean from the previous comExecute, is True,
' and the name 'Australien - Canberra' marks the update as already applied.
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Configuration.Install
Imports DevExpress.XtraEditors
Imports System.Data.OleDb

Partial Public Class Setup

    ''' <summary>
    ''' Returns True when every statement ran or the update had already been applied. Returns False
    ''' after the first comExecute that reports failure, or after any exception caught below.
    ''' </summary>
    Private Function Update_6_0_26(ByRef conn As OleDbConnection) As Boolean
        ' Sets the status text for this step and processes pending window messages so the text
        ' paints before the database work below holds the UI thread.
        cSetVers = "Update 6.0.26..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Dim connPauschalen As New OleDbConnection
        ' The string ends with 'Data Source=' so the database path can be appended. The same
        ' prefix plus Daten.PhysPauschalen is passed to CreateDS for every read in this method.
        Dim connstrPauschalen As String = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source="
        connPauschalen.ConnectionString = connstrPauschalen & Daten.PhysPauschalen
        ' The connection is opened before the Try, so a failure to open it is not handled by the
        ' message box below and propagates to the caller.
        connPauschalen.Open()
        Try
            Dim ret As Boolean
            ' Carries every write in this method. Inside each polling loop it is replaced together
            ' with the connection, so later writes always run on the most recently opened
            ' connection.
            Dim comPauschalen As New OleDbCommand
            Dim rst As DataSet = New DataSet
            comPauschalen.Connection = connPauschalen

            ' Probes for the name that the first rename below writes, so its presence shows the
            ' update has already run.
            Dim strTmp As String = "SELECT * FROM Länder WHERE Name = 'Australien - Canberra'"
            rst = CreateDS(connstrPauschalen & Daten.PhysPauschalen, strTmp)
            ' With no Canberra row the whole update runs. Otherwise the Else branch sets ret to
            ' True and returns without changing any data, so a second run is harmless.
            If rst.Tables(0).Rows.Count = 0 Then
                ' Releases the probe result. rst is reassigned by each later read.
                rst.Clear()
                rst.Dispose()
                ' Renames are keyed on fixed LandID values rather than on the current name, so
                ' they only have the intended effect if those IDs exist in the Länder table. Each
                ' following step is guarded by ret, so the first failure skips everything after
                ' it.
                strTmp = "UPDATE Länder SET Name = 'Australien - Canberra' WHERE LandID = 227"
                comPauschalen.CommandText = strTmp
                ret = comExecute(comPauschalen)
                If ret Then
                    strTmp = "UPDATE Länder SET Name = 'Vereinigte Staaten - Houston' WHERE LandID = 237"
                    comPauschalen.CommandText = strTmp
                    ret = comExecute(comPauschalen)
                End If
                If ret Then
                    strTmp = "UPDATE Länder SET Name = 'Laos' WHERE LandID = 103"
                    comPauschalen.CommandText = strTmp
                    ret = comExecute(comPauschalen)
                End If
                If ret Then
                    strTmp = "UPDATE Länder SET Name = 'Vatikanstaat' WHERE LandID = 202"
                    comPauschalen.CommandText = strTmp
                    ret = comExecute(comPauschalen)
                End If
                If ret Then
                    ' LandID is not in the column list, so the new row gets its LandID from the
                    ' database. That value must be read back before a Pauschalen row can point at
                    ' it. The currency and ISO columns are filled with empty strings.
                    strTmp = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Frankreich - Lyon', '', '', '')"
                    comPauschalen.CommandText = strTmp
                    ret = comExecute(comPauschalen)
                End If
                If ret Then
                    strTmp = "SELECT * FROM Länder WHERE Name = 'Frankreich - Lyon'"
                    ' Each pass closes the writing connection, opens a fresh one and rebuilds the
                    ' command on it. CreateDS then reads through its own connection from the
                    ' connection string, and the loop repeats until that read returns at least one
                    ' row for the new name.
                    Do
                        connPauschalen.Close()
                        connPauschalen = New OleDbConnection
                        connPauschalen.ConnectionString = connstrPauschalen & Daten.PhysPauschalen
                        connPauschalen.Open()
                        comPauschalen.Dispose()
                        comPauschalen = New OleDbCommand
                        comPauschalen.Connection = connPauschalen
                        ' The loop condition is the only exit, so the loop ends only once the
                        ' inserted Lyon row is visible to CreateDS.
                        rst = CreateDS(connstrPauschalen & Daten.PhysPauschalen, strTmp)
                    Loop Until rst.Tables(0).Rows.Count <> 0
                    ' Builds the Lyon allowance row. Traced: VALUES (#1/1/2013#, <LandID read
                    ' back>, 18, 36, 53, 83, 0, 0, 0.2), with each amount formatted by
                    ' toDecDBString. The #m/d/yyyy# literal is Jet date syntax.
                    strTmp = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strTmp &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strTmp &= " VALUES (#1/1/2013#, "
                    ' Row 0 supplies the LandID, so if several rows share the name, the first
                    ' returned is used. The DataRow value is an Object, and CStr turns the
                    ' concatenation back into a String.
                    strTmp = CStr(strTmp & rst.Tables(0).Rows(0)("LandID") & ", ")
                    strTmp &= toDecDBString(18) & ", "
                    strTmp &= toDecDBString(36) & ", "
                    strTmp &= toDecDBString(53) & ", "
                    strTmp &= toDecDBString(83) & ", "
                    ' Verpflegungspauschale4 and Verpflegungspauschale5 are written as literal
                    ' zeros. The trailing comma leads straight into the AbzugFrühstück value.
                    strTmp &= "0, 0,"
                    strTmp &= toDecDBString(0.2) & ")"
                    comPauschalen.CommandText = strTmp
                    ' Runs on the command created in the last loop pass, which is bound to the
                    ' connection opened there.
                    ret = comExecute(comPauschalen)
                End If
                ' Releases the Lyon lookup before the Marseille block reassigns rst.
                rst.Clear()
                rst.Dispose()
                If ret Then
                    ' Same pattern as Lyon: insert the Länder row, poll until it can be read back,
                    ' then insert its 1/1/2013 allowances.
                    strTmp = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Frankreich - Marseille', '', '', '')"
                    comPauschalen.CommandText = strTmp
                    ret = comExecute(comPauschalen)
                End If
                If ret Then
                    strTmp = "SELECT * FROM Länder WHERE Name = 'Frankreich - Marseille'"
                    Do
                        connPauschalen.Close()
                        connPauschalen = New OleDbConnection
                        connPauschalen.ConnectionString = connstrPauschalen & Daten.PhysPauschalen
                        connPauschalen.Open()
                        comPauschalen.Dispose()
                        comPauschalen = New OleDbCommand
                        comPauschalen.Connection = connPauschalen
                        rst = CreateDS(connstrPauschalen & Daten.PhysPauschalen, strTmp)
                    Loop Until rst.Tables(0).Rows.Count <> 0
                    ' Marseille traced: LandID read back, then 17, 34, 51, 86, the two zeros and
                    ' 0.2 for AbzugFrühstück.
                    strTmp = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strTmp &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strTmp &= " VALUES (#1/1/2013#, "
                    strTmp = CStr(strTmp & rst.Tables(0).Rows(0)("LandID") & ", ")
                    strTmp &= toDecDBString(17) & ", "
                    strTmp &= toDecDBString(34) & ", "
                    strTmp &= toDecDBString(51) & ", "
                    strTmp &= toDecDBString(86) & ", "
                    strTmp &= "0, 0,"
                    strTmp &= toDecDBString(0.2) & ")"
                    comPauschalen.CommandText = strTmp
                    ret = comExecute(comPauschalen)
                End If
                rst.Clear()
                rst.Dispose()
                If ret Then
                    ' Third new Länder row, handled exactly like the two before it.
                    strTmp = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Südsudan', '', '', '')"
                    comPauschalen.CommandText = strTmp
                    ret = comExecute(comPauschalen)
                End If
                If ret Then
                    strTmp = "SELECT * FROM Länder WHERE Name = 'Südsudan'"
                    Do
                        connPauschalen.Close()
                        connPauschalen = New OleDbConnection
                        connPauschalen.ConnectionString = connstrPauschalen & Daten.PhysPauschalen
                        connPauschalen.Open()
                        comPauschalen.Dispose()
                        comPauschalen = New OleDbCommand
                        comPauschalen.Connection = connPauschalen
                        rst = CreateDS(connstrPauschalen & Daten.PhysPauschalen, strTmp)
                    Loop Until rst.Tables(0).Rows.Count <> 0
                    ' Südsudan traced: LandID read back, then 16, 31, 46, 134, the two zeros and
                    ' 0.2.
                    strTmp = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strTmp &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strTmp &= " VALUES (#1/1/2013#, "
                    strTmp = CStr(strTmp & rst.Tables(0).Rows(0)("LandID") & ", ")
                    strTmp &= toDecDBString(16) & ", "
                    strTmp &= toDecDBString(31) & ", "
                    strTmp &= toDecDBString(46) & ", "
                    strTmp &= toDecDBString(134) & ", "
                    strTmp &= "0, 0,"
                    strTmp &= toDecDBString(0.2) & ")"
                    comPauschalen.CommandText = strTmp
                    ret = comExecute(comPauschalen)
                End If
                ' Releases the Südsudan lookup before rst is reused for the copy query.
                rst.Clear()
                rst.Dispose()
                If ret Then
                    ' Only 1/1/2012 rows are selected. The three countries added above have only
                    ' 1/1/2013 rows, so they are not copied a second time. The inner join drops
                    ' Pauschalen rows without a matching Länder entry, and LName carries the
                    ' country name that the checks below compare against.
                    strTmp = "SELECT Länder.Name as LName,Pauschalen.*"
                    strTmp &= " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
                    strTmp &= " WHERE gültigab = #1/1/2012#"
                    strTmp &= " ORDER BY Länder.Name"
                    rst = CreateDS(connstrPauschalen & Daten.PhysPauschalen, strTmp)
                    For Each row As DataRow In rst.Tables(0).Rows
                        ' These four names get no 1/1/2013 row from this loop. VB's Or evaluates
                        ' all four comparisons rather than stopping at the first match, which only
                        ' costs time here.
                        If row("LName") = "Kamerun - Jaunde" Or
                            row("LName") = "Österreich - Wien" Or
                            row("LName") = "Schweiz - Bern" Or
                            row("LName") = "Großbritannien - Edinburgh" Then
                            Continue For
                        End If
                        ' Each copy keeps the 2012 row's LandID and is dated 1/1/2013. The Select
                        ' Case supplies the first four amounts and the last three come from the
                        ' 2012 row, so the column order in the list must match that order.
                        strTmp = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        strTmp &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        strTmp &= " VALUES (#1/1/2013#, "
                        strTmp = CStr(strTmp & row("LandID") & ",")
                        ' Matches the exact joined name, so 'Frankreich', 'Frankreich - Paris' and
                        ' 'Frankreich - Straßburg' are separate cases. Each listed case replaces
                        ' Verpflegungspauschale1 to 3 and Übernachtungspauschale with fixed
                        ' values.
                        Select Case row("LName")
                            Case "Äquatorialguinea"
                                strTmp &= toDecDBString(17) & ", "
                                strTmp &= toDecDBString(33) & ", "
                                strTmp &= toDecDBString(50) & ", "
                                strTmp &= toDecDBString(226) & ", "
                            ' Example: an Angola 2012 row yields a 2013 row with 26, 52, 77 and
                            ' 265, followed by that row's own Verpflegungspauschale4,
                            ' Verpflegungspauschale5 and AbzugFrühstück.
                            Case "Angola"
                                strTmp &= toDecDBString(26) & ", "
                                strTmp &= toDecDBString(52) & ", "
                                strTmp &= toDecDBString(77) & ", "
                                strTmp &= toDecDBString(265) & ", "
                            Case "Australien"
                                strTmp &= toDecDBString(19) & ", "
                                strTmp &= toDecDBString(37) & ", "
                                strTmp &= toDecDBString(56) & ", "
                                strTmp &= toDecDBString(133) & ", "
                            ' This name exists only because of the LandID rename at the start.
                            ' Since the join reads names after the renames, the row is matched
                            ' here under its new name.
                            Case "Australien - Canberra"
                                strTmp &= toDecDBString(20) & ", "
                                strTmp &= toDecDBString(39) & ", "
                                strTmp &= toDecDBString(58) & ", "
                                strTmp &= toDecDBString(158) & ", "
                            Case "Australien - Sydney"
                                strTmp &= toDecDBString(20) & ", "
                                strTmp &= toDecDBString(40) & ", "
                                strTmp &= toDecDBString(59) & ", "
                                strTmp &= toDecDBString(186) & ", "
                            Case "Belgien"
                                strTmp &= toDecDBString(14) & ", "
                                strTmp &= toDecDBString(28) & ", "
                                strTmp &= toDecDBString(41) & ", "
                                strTmp &= toDecDBString(135) & ", "
                            Case "Burundi"
                                strTmp &= toDecDBString(16) & ", "
                                strTmp &= toDecDBString(32) & ", "
                                strTmp &= toDecDBString(47) & ", "
                                strTmp &= toDecDBString(98) & ", "
                            Case "Chile"
                                strTmp &= toDecDBString(14) & ", "
                                strTmp &= toDecDBString(27) & ", "
                                strTmp &= toDecDBString(40) & ", "
                                strTmp &= toDecDBString(130) & ", "
                            Case "El Salvador"
                                strTmp &= toDecDBString(16) & ", "
                                strTmp &= toDecDBString(31) & ", "
                                strTmp &= toDecDBString(46) & ", "
                                strTmp &= toDecDBString(75) & ", "
                            Case "Eritrea"
                                strTmp &= toDecDBString(10) & ", "
                                strTmp &= toDecDBString(20) & ", "
                                strTmp &= toDecDBString(30) & ", "
                                strTmp &= toDecDBString(58) & ", "
                            Case "Finnland"
                                strTmp &= toDecDBString(13) & ", "
                                strTmp &= toDecDBString(26) & ", "
                                strTmp &= toDecDBString(39) & ", "
                                strTmp &= toDecDBString(136) & ", "
                            Case "Frankreich - Paris"
                                strTmp &= toDecDBString(20) & ", "
                                strTmp &= toDecDBString(39) & ", "
                                strTmp &= toDecDBString(58) & ", "
                                strTmp &= toDecDBString(135) & ", "
                            Case "Frankreich - Straßburg"
                                strTmp &= toDecDBString(16) & ", "
                                strTmp &= toDecDBString(32) & ", "
                                strTmp &= toDecDBString(48) & ", "
                                strTmp &= toDecDBString(89) & ", "
                            Case "Frankreich"
                                ' The separator built as "," & " " is the same ", " text the other
                                ' cases append.
                                strTmp &= toDecDBString(15) & "," & " "
                                strTmp &= toDecDBString(29) & "," & " "
                                strTmp &= toDecDBString(44) & "," & " "
                                strTmp &= toDecDBString(81) & "," & " "
                            Case "Griechenland"
                                strTmp &= toDecDBString(14) & ", "
                                strTmp &= toDecDBString(28) & ", "
                                strTmp &= toDecDBString(42) & ", "
                                strTmp &= toDecDBString(132) & ", "
                            Case "Haiti"
                                strTmp &= toDecDBString(17) & "," & " "
                                strTmp &= toDecDBString(33) & "," & " "
                                strTmp &= toDecDBString(50) & "," & " "
                                strTmp &= toDecDBString(111) & "," & " "
                            Case "Italien - Mailand"
                                strTmp &= toDecDBString(13) & ", "
                                strTmp &= toDecDBString(26) & ", "
                                strTmp &= toDecDBString(39) & ", "
                                strTmp &= toDecDBString(156) & ", "
                            Case "Italien - Rom"
                                strTmp &= toDecDBString(18) & ", "
                                strTmp &= toDecDBString(35) & ", "
                                strTmp &= toDecDBString(52) & ", "
                                strTmp &= toDecDBString(160) & ", "
                            Case "Italien"
                                strTmp &= toDecDBString(12) & ", "
                                strTmp &= toDecDBString(23) & ", "
                                strTmp &= toDecDBString(34) & ", "
                                strTmp &= toDecDBString(126) & ", "
                            Case "Japan - Tokio"
                                strTmp &= toDecDBString(18) & ", "
                                strTmp &= toDecDBString(36) & ", "
                                strTmp &= toDecDBString(53) & ", "
                                strTmp &= toDecDBString(153) & ", "
                            Case "Japan"
                                strTmp &= toDecDBString(17) & ", "
                                strTmp &= toDecDBString(34) & ", "
                                strTmp &= toDecDBString(51) & ", "
                                strTmp &= toDecDBString(156) & ", "
                            Case "Kamerun"
                                strTmp &= toDecDBString(14) & ", "
                                strTmp &= toDecDBString(27) & ", "
                                strTmp &= toDecDBString(40) & ", "
                                strTmp &= toDecDBString(130) & ", "
                            Case "Katar"
                                strTmp &= toDecDBString(19) & ", "
                                strTmp &= toDecDBString(37) & ", "
                                strTmp &= toDecDBString(56) & ", "
                                strTmp &= toDecDBString(170) & ", "
                            Case "Kenia"
                                strTmp &= toDecDBString(12) & ", "
                                strTmp &= toDecDBString(24) & ", "
                                strTmp &= toDecDBString(35) & ", "
                                strTmp &= toDecDBString(135) & ", "
                            ' Also matched under the name written by the rename earlier in this
                            ' method.
                            Case "Laos"
                                strTmp &= toDecDBString(11) & ", "
                                strTmp &= toDecDBString(22) & ", "
                                strTmp &= toDecDBString(33) & ", "
                                strTmp &= toDecDBString(67) & ", "
                            Case "Libanon"
                                strTmp &= toDecDBString(15) & ", "
                                strTmp &= toDecDBString(29) & ", "
                                strTmp &= toDecDBString(44) & ", "
                                strTmp &= toDecDBString(120) & ", "
                            Case "Luxemburg"
                                strTmp &= toDecDBString(16) & ", "
                                strTmp &= toDecDBString(32) & ", "
                                strTmp &= toDecDBString(47) & ", "
                                strTmp &= toDecDBString(102) & ", "
                            Case "Madagaskar"
                                strTmp &= toDecDBString(13) & "," & " "
                                strTmp &= toDecDBString(25) & "," & " "
                                strTmp &= toDecDBString(38) & "," & " "
                                strTmp &= toDecDBString(83) & "," & " "
                            Case "Mauretanien"
                                strTmp &= toDecDBString(16) & ", "
                                strTmp &= toDecDBString(32) & ", "
                                strTmp &= toDecDBString(48) & ", "
                                strTmp &= toDecDBString(89) & ", "
                            Case "Mongolei"
                                strTmp &= toDecDBString(10) & ", "
                                strTmp &= toDecDBString(20) & ", "
                                strTmp &= toDecDBString(29) & ", "
                                strTmp &= toDecDBString(84) & ", "
                            Case "Neuseeland"
                                strTmp &= toDecDBString(16) & ", "
                                strTmp &= toDecDBString(32) & ", "
                                strTmp &= toDecDBString(47) & ", "
                                strTmp &= toDecDBString(98) & ", "
                            Case "Norwegen"
                                strTmp &= toDecDBString(22) & ", "
                                strTmp &= toDecDBString(43) & ", "
                                strTmp &= toDecDBString(64) & ", "
                                strTmp &= toDecDBString(182) & ", "
                            Case "Österreich"
                                strTmp &= toDecDBString(10) & ", "
                                strTmp &= toDecDBString(20) & ", "
                                strTmp &= toDecDBString(29) & ", "
                                strTmp &= toDecDBString(92) & ", "
                            Case "Paraguay"
                                strTmp &= toDecDBString(12) & ", "
                                strTmp &= toDecDBString(24) & ", "
                                strTmp &= toDecDBString(36) & ", "
                                strTmp &= toDecDBString(61) & ", "
                            Case "Schweiz - Genf"
                                strTmp &= toDecDBString(21) & ", "
                                strTmp &= toDecDBString(41) & ", "
                                strTmp &= toDecDBString(62) & ", "
                                strTmp &= toDecDBString(174) & ", "
                            Case "Schweiz"
                                strTmp &= toDecDBString(16) & ", "
                                strTmp &= toDecDBString(32) & ", "
                                strTmp &= toDecDBString(48) & ", "
                                strTmp &= toDecDBString(139) & ", "
                            Case "Sierra Leone"
                                strTmp &= toDecDBString(13) & "," & " "
                                strTmp &= toDecDBString(26) & "," & " "
                                strTmp &= toDecDBString(39) & "," & " "
                                strTmp &= toDecDBString(82) & "," & " "
                            Case "Singapur"
                                strTmp &= toDecDBString(18) & ", "
                                strTmp &= toDecDBString(36) & ", "
                                strTmp &= toDecDBString(53) & ", "
                                strTmp &= toDecDBString(188) & ", "
                            Case "Sri Lanka"
                                strTmp &= toDecDBString(14) & ", "
                                strTmp &= toDecDBString(27) & ", "
                                strTmp &= toDecDBString(40) & ", "
                                strTmp &= toDecDBString(118) & ", "
                            Case "Tschad"
                                strTmp &= toDecDBString(16) & "," & " "
                                strTmp &= toDecDBString(32) & "," & " "
                                strTmp &= toDecDBString(47) & "," & " "
                                strTmp &= toDecDBString(151) & "," & " "
                            Case "Turkmenistan"
                                strTmp &= toDecDBString(10) & ", "
                                strTmp &= toDecDBString(19) & ", "
                                strTmp &= toDecDBString(28) & ", "
                                strTmp &= toDecDBString(87) & ", "
                            ' Another row renamed by LandID earlier, so it is found here under its
                            ' new name.
                            Case "Vatikanstaat"
                                strTmp &= toDecDBString(18) & ", "
                                strTmp &= toDecDBString(35) & ", "
                                strTmp &= toDecDBString(52) & ", "
                                strTmp &= toDecDBString(160) & ", "
                            Case "Venezuela"
                                strTmp &= toDecDBString(16) & ", "
                                strTmp &= toDecDBString(32) & ", "
                                strTmp &= toDecDBString(48) & ", "
                                strTmp &= toDecDBString(207) & ", "
                            Case "Großbritannien - London"
                                strTmp &= toDecDBString(19) & ", "
                                strTmp &= toDecDBString(38) & ", "
                                strTmp &= toDecDBString(57) & ", "
                                strTmp &= toDecDBString(160) & ", "
                            Case "Großbritannien"
                                strTmp &= toDecDBString(14) & ", "
                                strTmp &= toDecDBString(28) & ", "
                                strTmp &= toDecDBString(42) & ", "
                                strTmp &= toDecDBString(119) & ", "
                            Case "Vietnam"
                                strTmp &= toDecDBString(12) & ", "
                                strTmp &= toDecDBString(24) & ", "
                                strTmp &= toDecDBString(36) & ", "
                                strTmp &= toDecDBString(97) & ", "
                            Case "Weißrussland"
                                strTmp &= toDecDBString(9) & ", "
                                strTmp &= toDecDBString(18) & ", "
                                strTmp &= toDecDBString(27) & ", "
                                strTmp &= toDecDBString(109) & ", "
                            ' Any other name keeps its 2012 amounts unchanged in the 2013 row.
                            ' This includes 'Vereinigte Staaten - Houston', renamed above, if it
                            ' has a 2012 row.
                            Case Else
                                strTmp &= toDecDBString(row("Verpflegungspauschale1")) & ", "
                                strTmp &= toDecDBString(row("Verpflegungspauschale2")) & ", "
                                strTmp &= toDecDBString(row("Verpflegungspauschale3")) & ", "
                                strTmp &= toDecDBString(row("Übernachtungspauschale")) & ", "
                        End Select
                        ' These three columns are copied from the 2012 row whichever branch ran,
                        ' which gives every copied row the same trailing values as its source.
                        strTmp &= toDecDBString(row("Verpflegungspauschale4")) & ", "
                        strTmp &= toDecDBString(row("Verpflegungspauschale5")) & ", "
                        ' No separator follows, because the closing parenthesis is appended next.
                        strTmp &= toDecDBString(row("AbzugFrühstück"))
                        strTmp &= ")"
                        comPauschalen.CommandText = strTmp
                        ret = comExecute(comPauschalen)
                        ' The first failed insert ends the copy loop, and that False value is what
                        ' the method returns.
                        If Not ret Then
                            Exit For
                        End If
                    Next row
                End If
            Else
                ' Already-applied case: nothing is written and the caller is told the step
                ' succeeded.
                ret = True
            End If

            ' Disposing the command is wrapped so an error there cannot send a completed update
            ' into the failure path below.
            Try : comPauschalen.Dispose() : Catch : End Try
            Return ret
        Catch ex As Exception
            ' Any exception from the steps above is shown to the user with the step name as
            ' caption, and the update is reported as failed.
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.26", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Disposes whichever connection connPauschalen refers to last. After the polling loops
            ' that is the most recently opened one, since the earlier ones were closed inside the
            ' loops.
            Try : connPauschalen.Dispose() : Catch : End Try
        End Try
    End Function

End Class
