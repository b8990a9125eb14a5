' Brings the Pauschalen database up to the 6.0.40 data level. It renames one Länder row and adds
' one new Länder row. It then inserts per-country allowance rows valid from 1/1/2016, plus one row
' in [Pauschalen Beköstigung]. All writes go through comm on its own connection conn1, built from
' DBProvider and PhysPauschalen, while lookups go through CreateDS with the same connection
' string. Each step runs only while OK, the Boolean returned by the previous comExecute call, is
' True, so the first failed statement skips every later one. The name 'Indien - Neu Delhi' acts as
' a marker: if it already exists, nothing is written and the method reports success.
Imports System.Data.OleDb
Imports ADOX
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.Utils

Partial Public Class Setup

    Private Function Update_6_0_40(ByRef conn As OleDbConnection) As Boolean

        cSetVers = "Update 6.0.40..."
        ' Processes pending window messages so the window can repaint with the new status before
        ' the long series of blocking database calls starts.
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        ' The string ends at "Data Source=" so that PhysPauschalen can be appended each time, both
        ' for conn1 and for every CreateDS lookup. Every read and write in this method therefore
        ' targets the same database file.
        Dim connstr As String = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;" & _
                                "Data Source="
        ' conn1 is opened before the Try, so a failure to open it goes straight to the caller and
        ' does not reach the message box below. Once inside the Try, the Finally closes whichever
        ' conn1 instance is current at that point.
        Dim conn1 As New OleDb.OleDbConnection
        conn1.ConnectionString = connstr & PhysPauschalen
        conn1.Open()

        Try
            ' OK holds the result of the most recent comExecute call and gates each following
            ' step. It is assigned before any test reads it, either by the rename below or by the
            ' Else branch.
            Dim OK As Boolean
            Dim comm As New OleDbCommand
            Dim OleString As String
            Dim row As DataRow
            Dim ds As New DataSet

            ' comm starts bound to conn1. Every retry loop below disposes and recreates it after
            ' replacing conn1, so it is never left pointing at a connection that was just closed.
            comm.Connection = conn1

            ' Marker check. The UPDATE below gives a Länder row this exact name, so finding it
            ' means the update has already run. In that case the Else branch returns True without
            ' writing anything.
            OleString = "SELECT * FROM Länder WHERE Name = 'Indien - Neu Delhi'"
            ds = CreateDS(connstr & PhysPauschalen, OleString)
            ' The migration runs only when the lookup returns no rows; one or more matches skip to
            ' the Else branch.
            If ds.Tables(0).Rows.Count = 0 Then
                ' The lookup result is released and replaced with an empty DataSet before the
                ' first write.
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Renames the Länder row with LandID 221 to the marker name, which makes the check
                ' above succeed on any later run. If comExecute reports failure, OK becomes False
                ' and every following step is skipped, including the final Beköstigung insert.
                OleString = "UPDATE Länder SET Name = 'Indien - Neu Delhi' WHERE LandID = 221"
                comm.CommandText = OleString
                OK = comExecute(comm)
                If OK = True Then
                    ' Adds the new city entry with empty currency and ISO code fields. Its LandID
                    ' is assigned by the database and is not known here, so it has to be read back
                    ' before an allowance row can reference it.
                    OleString = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Südafrika - Johannisburg', '', '', '')"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                    If OK = True Then
                        ' comExecute reports only success or failure, so the new entry's LandID is
                        ' fetched by querying its name.
                        OleString = "SELECT * FROM Länder WHERE Name = 'Südafrika - Johannisburg'"
                        ' Each pass closes conn1, opens a fresh connection with a fresh command,
                        ' and reruns the lookup. The loop ends only when the lookup returns at
                        ' least one row, so Rows(0) below always exists. If the name never
                        ' appears, the loop keeps repeating.
                        Do
                            conn1.Close()
                            conn1 = New OleDb.OleDbConnection
                            conn1.ConnectionString = connstr & PhysPauschalen
                            conn1.Open()

                            comm.Dispose()
                            comm = New OleDbCommand
                            comm.Connection = conn1
                            ' CreateDS receives only the connection string and the query text, not
                            ' conn1 or comm; conn1 serves the writes made through comm.
                            ds = CreateDS(connstr & PhysPauschalen, OleString)
                        Loop While ds.Tables(0).Rows.Count = 0
                        ' The allowance row lists its columns in this order: gültigAb, LandID,
                        ' Verpflegungspauschale1 to 3, Übernachtungspauschale,
                        ' Verpflegungspauschale4 and 5, then AbzugFrühstück. For Johannisburg the
                        ' values are #1/1/2016#, the looked-up LandID, 20, 20, 29, 124, 0, 0 and
                        ' 0.2. This nine-value layout is repeated in every block below and in the
                        ' copy loop, so a column change has to be made in each copy.
                        OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        ' #1/1/2016# is an Access/Jet date literal enclosed in hash signs. Day and
                        ' month are equal here, so the month-first reading Jet uses cannot shift
                        ' the date.
                        OleString += " VALUES (#1/1/2016#, "
                        ' The LandID comes from the first row of the lookup, so if several Länder
                        ' rows share the name, the first one returned wins. The value is
                        ' concatenated as text by Visual Basic's implicit conversion.
                        OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                        ' The allowance amounts pass through toDecDBString before concatenation.
                        ' The two zero literals for Verpflegungspauschale4 and 5 are written into
                        ' the SQL directly.
                        OleString &= toDecDBString(20) & ", "
                        OleString &= toDecDBString(20) & ", "
                        OleString &= toDecDBString(29) & ", "
                        OleString &= toDecDBString(124) & ", "
                        OleString &= "0, 0,"
                        OleString &= toDecDBString(0.2) & ")"
                        comm.CommandText = OleString
                        ' This result decides, at the If that follows this block, whether
                        ' Edinburgh and all later blocks run.
                        OK = comExecute(comm)
                    End If
                    ' Reached whenever the rename succeeded, even if the Johannisburg insert
                    ' failed; in that case OK is False and the blocks below are skipped.
                    ds.Clear()
                    ds.Dispose()
                    ds = New DataSet
                End If
                ' Edinburgh block. This method adds no Länder row with this name, so the loop
                ' below repeats until a lookup finds one. Its amounts 30, 30, 45 and 115 are the
                ' same as those in the Großbritannien case of the copy loop.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Großbritannien - Edinburgh'"
                    ' Same close, reopen, recreate-command and lookup cycle as for Johannisburg.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    ' Uses the LandID from the lookup that ended the loop.
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(30) & ", "
                    OleString &= toDecDBString(30) & ", "
                    OleString &= toDecDBString(45) & ", "
                    OleString &= toDecDBString(115) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    ' A failed insert here leaves OK False, so Tel Aviv and all following steps
                    ' are skipped.
                    OK = comExecute(comm)
                End If
                ' Runs even when OK is False, releasing the previous lookup's DataSet before the
                ' next step.
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Tel Aviv is looked up by name and gets 37, 37, 56 and 191, the same amounts the
                ' copy loop assigns to Israel.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Israel - Tel Aviv'"
                    ' Waits, reconnecting on each pass, until the Tel Aviv row is returned.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(37) & ", "
                    OleString &= toDecDBString(37) & ", "
                    OleString &= toDecDBString(56) & ", "
                    OleString &= toDecDBString(191) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Jaunde gets 27, 27, 40 and 130 for Verpflegungspauschale1 to 3 and
                ' Übernachtungspauschale.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Kamerun - Jaunde'"
                    ' Same wait-until-found lookup, run over a fresh conn1 and comm on each pass.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(27) & ", "
                    OleString &= toDecDBString(27) & ", "
                    OleString &= toDecDBString(40) & ", "
                    OleString &= toDecDBString(130) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Blantyre gets 32, 32, 47 and 123, the same amounts as the Malawi case in the
                ' copy loop.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Malawi - Blantyre'"
                    ' Repeats until the Blantyre row is returned.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(32) & ", "
                    OleString &= toDecDBString(32) & ", "
                    OleString &= toDecDBString(47) & ", "
                    OleString &= toDecDBString(123) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Lagos gets 42, 42, 63 and 255, the largest Übernachtungspauschale among these
                ' single-entry inserts.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Nigeria - Lagos'"
                    ' Repeats until the Lagos row is returned.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(42) & ", "
                    OleString &= toDecDBString(42) & ", "
                    OleString &= toDecDBString(63) & ", "
                    OleString &= toDecDBString(255) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Wien gets 24, 24, 36 and 104.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Österreich - Wien'"
                    ' Repeats until the Wien row is returned.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(24) & ", "
                    OleString &= toDecDBString(24) & ", "
                    OleString &= toDecDBString(36) & ", "
                    OleString &= toDecDBString(104) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Lissabon gets 24, 24, 36 and 92; only the Übernachtungspauschale differs from
                ' Wien.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Portugal - Lissabon'"
                    ' Repeats until the Lissabon row is returned.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(24) & ", "
                    OleString &= toDecDBString(24) & ", "
                    OleString &= toDecDBString(36) & ", "
                    OleString &= toDecDBString(92) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' The WHERE clause tests for equality, so the stored name must match this text
                ' exactly, including the parenthesised part. The row gets 20, 20, 30 and 118.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Russland - Moskau (Gäste-Whg. der deut. Botschaft)'"
                    ' Repeats until the row with this full name is returned.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(20) & ", "
                    OleString &= toDecDBString(20) & ", "
                    OleString &= toDecDBString(30) & ", "
                    OleString &= toDecDBString(118) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Bern gets 41, 41, 62 and 169, the same amounts as the Schweiz case in the copy
                ' loop.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Schweiz - Bern'"
                    ' Repeats until the Bern row is returned.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(41) & ", "
                    OleString &= toDecDBString(41) & ", "
                    OleString &= toDecDBString(62) & ", "
                    OleString &= toDecDBString(169) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Dubai gets 30, 30, 45 and 155. It is the last single-entry insert before the
                ' bulk copy.
                If OK = True Then
                    OleString = "SELECT * FROM Länder WHERE Name = 'Vereinigte Arabische Emirate - Dubai'"
                    ' Repeats until the Dubai row is returned.
                    Do
                        conn1.Close()
                        conn1 = New OleDb.OleDbConnection
                        conn1.ConnectionString = connstr & PhysPauschalen
                        conn1.Open()
                        comm.Dispose()
                        comm = New OleDbCommand
                        comm.Connection = conn1
                        ds = CreateDS(connstr & PhysPauschalen, OleString)
                    Loop While ds.Tables(0).Rows.Count = 0
                    OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    OleString += " VALUES (#1/1/2016#, "
                    OleString &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    OleString &= toDecDBString(30) & ", "
                    OleString &= toDecDBString(30) & ", "
                    OleString &= toDecDBString(45) & ", "
                    OleString &= toDecDBString(155) & ", "
                    OleString &= "0, 0,"
                    OleString &= toDecDBString(0.2) & ")"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
                ds.Clear()
                ds.Dispose()
                ds = New DataSet
                ' Bulk copy step, reached only if every single-entry insert above succeeded.
                If OK = True Then
                    ' Joins each allowance row to its country so the name, aliased as LName, can
                    ' drive the Select Case below. Pauschalen.* supplies LandID and the amount
                    ' columns that are copied.
                    OleString = "SELECT Länder.Name as LName,Pauschalen.*"
                    OleString += " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
                    ' Only rows valid from 1/1/2015 are read, so the 2016 rows inserted above are
                    ' not copied a second time.
                    OleString += " WHERE gültigab = #1/1/2015#"
                    OleString += " ORDER BY Länder.Name"
                    ' There is no retry loop here. An empty result inserts nothing and leaves OK
                    ' True, so the Beköstigung insert still runs.
                    ds = CreateDS(connstr & PhysPauschalen, OleString)
                    ' Each 2015 row produces exactly one new row dated #1/1/2016# for the same
                    ' LandID, and the inserts run in the alphabetical order set by ORDER BY.
                    For Each row In ds.Tables(0).Rows
                        OleString = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        OleString += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        OleString += " VALUES (#1/1/2016#, "
                        OleString &= row.Item("LandID") & ","
                        ' A name listed below replaces Verpflegungspauschale1 to 3 and
                        ' Übernachtungspauschale; in every listed case the first two amounts are
                        ' equal. For example, a 2015 row named 'Albanien' produces "VALUES
                        ' (#1/1/2016#, <its LandID>," followed by 20, 20, 29 and 90 from
                        ' toDecDBString, each followed by ", ", and then the three columns copied
                        ' below.
                        Select Case row.Item("LName")
                            Case "Äquatorialguinea"
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(36) & ", "
                                OleString &= toDecDBString(166) & ", "
                            Case "Albanien"
                                OleString &= toDecDBString(20) & ", "
                                OleString &= toDecDBString(20) & ", "
                                OleString &= toDecDBString(29) & ", "
                                OleString &= toDecDBString(90) & ", "
                            Case "Andorra"
                                OleString &= toDecDBString(23) & ", "
                                OleString &= toDecDBString(23) & ", "
                                OleString &= toDecDBString(34) & ", "
                                OleString &= toDecDBString(45) & ", "
                            Case "Bahrain"
                                OleString &= toDecDBString(30) & ", "
                                OleString &= toDecDBString(30) & ", "
                                OleString &= toDecDBString(45) & ", "
                                OleString &= toDecDBString(180) & ", "
                            Case "Botsuana"
                                OleString &= toDecDBString(27) & ", "
                                OleString &= toDecDBString(27) & ", "
                                OleString &= toDecDBString(40) & ", "
                                OleString &= toDecDBString(102) & ", "
                            Case "China"
                                OleString &= toDecDBString(27) & ", "
                                OleString &= toDecDBString(27) & ", "
                                OleString &= toDecDBString(40) & ", "
                                OleString &= toDecDBString(113) & ", "
                            Case "China - Chengdu"
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(35) & ", "
                                OleString &= toDecDBString(105) & ", "
                            ' Hongkong gets the highest meal amounts in this list, 49, 49 and 74,
                            ' with 145 for Übernachtungspauschale.
                            Case "China - Hongkong"
                                OleString &= toDecDBString(49) & ", "
                                OleString &= toDecDBString(49) & ", "
                                OleString &= toDecDBString(74) & ", "
                                OleString &= toDecDBString(145) & ", "
                            Case "China - Peking"
                                OleString &= toDecDBString(31) & ", "
                                OleString &= toDecDBString(31) & ", "
                                OleString &= toDecDBString(46) & ", "
                                OleString &= toDecDBString(142) & ", "
                            Case "China - Shanghai"
                                OleString &= toDecDBString(33) & ", "
                                OleString &= toDecDBString(33) & ", "
                                OleString &= toDecDBString(50) & ", "
                                OleString &= toDecDBString(128) & ", "
                            Case "El Salvador"
                                OleString &= toDecDBString(29) & ", "
                                OleString &= toDecDBString(29) & ", "
                                OleString &= toDecDBString(44) & ", "
                                OleString &= toDecDBString(119) & ", "
                            Case "Eritrea"
                                OleString &= toDecDBString(31) & ", "
                                OleString &= toDecDBString(31) & ", "
                                OleString &= toDecDBString(46) & ", "
                                OleString &= toDecDBString(81) & ", "
                            Case "Gambia"
                                OleString &= toDecDBString(20) & ", "
                                OleString &= toDecDBString(20) & ", "
                                OleString &= toDecDBString(30) & ", "
                                OleString &= toDecDBString(125) & ", "
                            Case "Guinea-Bissau"
                                OleString &= toDecDBString(16) & ", "
                                OleString &= toDecDBString(16) & ", "
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(86) & ", "
                            Case "Indien"
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(36) & ", "
                                OleString &= toDecDBString(145) & ", "
                            Case "Indien - Chennai"
                                OleString &= toDecDBString(23) & ", "
                                OleString &= toDecDBString(23) & ", "
                                OleString &= toDecDBString(34) & ", "
                                OleString &= toDecDBString(87) & ", "
                            Case "Indien - Kalkutta"
                                OleString &= toDecDBString(28) & ", "
                                OleString &= toDecDBString(28) & ", "
                                OleString &= toDecDBString(41) & ", "
                                OleString &= toDecDBString(117) & ", "
                            Case "Indien - Mumbai"
                                OleString &= toDecDBString(21) & ", "
                                OleString &= toDecDBString(21) & ", "
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(125) & ", "
                            ' This name exists only once the rename at the top has run, so the row
                            ' with LandID 221 receives these amounts if it has a 2015 entry.
                            Case "Indien - Neu Delhi"
                                OleString &= toDecDBString(33) & ", "
                                OleString &= toDecDBString(33) & ", "
                                OleString &= toDecDBString(50) & ", "
                                OleString &= toDecDBString(144) & ", "
                            Case "Irland"
                                OleString &= toDecDBString(29) & ", "
                                OleString &= toDecDBString(29) & ", "
                                OleString &= toDecDBString(44) & ", "
                                OleString &= toDecDBString(92) & ", "
                            ' Same four amounts as the separate Tel Aviv insert above.
                            Case "Israel"
                                OleString &= toDecDBString(37) & ", "
                                OleString &= toDecDBString(37) & ", "
                                OleString &= toDecDBString(56) & ", "
                                OleString &= toDecDBString(191) & ", "
                            Case "Kanada"
                                OleString &= toDecDBString(29) & ", "
                                OleString &= toDecDBString(29) & ", "
                                OleString &= toDecDBString(44) & ", "
                                OleString &= toDecDBString(111) & ", "
                            Case "Kanada - Ottawa"
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(35) & ", "
                                OleString &= toDecDBString(110) & ", "
                            Case "Kanada - Toronto"
                                OleString &= toDecDBString(35) & ", "
                                OleString &= toDecDBString(35) & ", "
                                OleString &= toDecDBString(52) & ", "
                                OleString &= toDecDBString(142) & ", "
                            Case "Kanada - Vancouver"
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(48) & ", "
                                OleString &= toDecDBString(106) & ", "
                            Case "Kap Verde"
                                OleString &= toDecDBString(20) & ", "
                                OleString &= toDecDBString(20) & ", "
                                OleString &= toDecDBString(30) & ", "
                                OleString &= toDecDBString(105) & ", "
                            Case "Kenia"
                                OleString &= toDecDBString(28) & ", "
                                OleString &= toDecDBString(28) & ", "
                                OleString &= toDecDBString(42) & ", "
                                OleString &= toDecDBString(223) & ", "
                            Case "Kongo"
                                OleString &= toDecDBString(33) & ", "
                                OleString &= toDecDBString(33) & ", "
                                OleString &= toDecDBString(50) & ", "
                                OleString &= toDecDBString(200) & ", "
                            Case "Kongo Demokratische Republik"
                                OleString &= toDecDBString(45) & ", "
                                OleString &= toDecDBString(45) & ", "
                                OleString &= toDecDBString(68) & ", "
                                OleString &= toDecDBString(171) & ", "
                            ' The comma is part of the country name and sits inside the string, so
                            ' it does not split the Case list.
                            Case "Korea, Republik"
                                OleString &= toDecDBString(39) & ", "
                                OleString &= toDecDBString(39) & ", "
                                OleString &= toDecDBString(58) & ", "
                                OleString &= toDecDBString(112) & ", "
                            Case "Kuwait"
                                OleString &= toDecDBString(28) & ", "
                                OleString &= toDecDBString(28) & ", "
                                OleString &= toDecDBString(42) & ", "
                                OleString &= toDecDBString(185) & ", "
                            Case "Lesotho"
                                OleString &= toDecDBString(16) & ", "
                                OleString &= toDecDBString(16) & ", "
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(103) & ", "
                            Case "Liechtenstein"
                                OleString &= toDecDBString(36) & ", "
                                OleString &= toDecDBString(36) & ", "
                                OleString &= toDecDBString(53) & ", "
                                OleString &= toDecDBString(180) & ", "
                            Case "Malawi"
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(47) & ", "
                                OleString &= toDecDBString(123) & ", "
                            Case "Mauretanien"
                                OleString &= toDecDBString(26) & ", "
                                OleString &= toDecDBString(26) & ", "
                                OleString &= toDecDBString(39) & ", "
                                OleString &= toDecDBString(105) & ", "
                            Case "Nicaragua"
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(36) & ", "
                                OleString &= toDecDBString(81) & ", "
                            Case "Ruanda"
                                OleString &= toDecDBString(31) & ", "
                                OleString &= toDecDBString(31) & ", "
                                OleString &= toDecDBString(46) & ", "
                                OleString &= toDecDBString(141) & ", "
                            Case "Saudi-Arabien"
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(48) & ", "
                                OleString &= toDecDBString(80) & ", "
                            Case "Saudi-Arabien - Djidda"
                                OleString &= toDecDBString(25) & ", "
                                OleString &= toDecDBString(25) & ", "
                                OleString &= toDecDBString(38) & ", "
                                OleString &= toDecDBString(234) & ", "
                            Case "Saudi-Arabien - Riad"
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(48) & ", "
                                OleString &= toDecDBString(179) & ", "
                            Case "Schweden"
                                OleString &= toDecDBString(33) & ", "
                                OleString &= toDecDBString(33) & ", "
                                OleString &= toDecDBString(50) & ", "
                                OleString &= toDecDBString(168) & ", "
                            Case "Schweiz"
                                OleString &= toDecDBString(41) & ", "
                                OleString &= toDecDBString(41) & ", "
                                OleString &= toDecDBString(62) & ", "
                                OleString &= toDecDBString(169) & ", "
                            Case "Schweiz - Genf"
                                OleString &= toDecDBString(43) & ", "
                                OleString &= toDecDBString(43) & ", "
                                OleString &= toDecDBString(64) & ", "
                                OleString &= toDecDBString(195) & ", "
                            Case "Senegal"
                                OleString &= toDecDBString(30) & ", "
                                OleString &= toDecDBString(30) & ", "
                                OleString &= toDecDBString(45) & ", "
                                OleString &= toDecDBString(128) & ", "
                            Case "Südafrika"
                                OleString &= toDecDBString(15) & ", "
                                OleString &= toDecDBString(15) & ", "
                                OleString &= toDecDBString(22) & ", "
                                OleString &= toDecDBString(94) & ", "
                            Case "Südafrika - Kapstadt"
                                OleString &= toDecDBString(18) & ", "
                                OleString &= toDecDBString(18) & ", "
                                OleString &= toDecDBString(27) & ", "
                                OleString &= toDecDBString(112) & ", "
                            Case "Suriname"
                                OleString &= toDecDBString(28) & ", "
                                OleString &= toDecDBString(28) & ", "
                                OleString &= toDecDBString(41) & ", "
                                OleString &= toDecDBString(108) & ", "
                            Case "Tansania"
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(32) & ", "
                                OleString &= toDecDBString(47) & ", "
                                OleString &= toDecDBString(201) & ", "
                            Case "Türkei - Istanbul"
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(24) & ", "
                                OleString &= toDecDBString(35) & ", "
                                OleString &= toDecDBString(104) & ", "
                            ' Same amounts as the Edinburgh insert above.
                            Case "Großbritannien"
                                OleString &= toDecDBString(30) & ", "
                                OleString &= toDecDBString(30) & ", "
                                OleString &= toDecDBString(45) & ", "
                                OleString &= toDecDBString(115) & ", "
                            ' London gets 41, 41, 62 and 224, the highest Übernachtungspauschale
                            ' in this list.
                            Case "Großbritannien - London"
                                OleString &= toDecDBString(41) & ", "
                                OleString &= toDecDBString(41) & ", "
                                OleString &= toDecDBString(62) & ", "
                                OleString &= toDecDBString(224) & ", "
                            ' Any country not listed keeps its four 2015 amounts unchanged in the
                            ' new row.
                            Case Else
                                OleString &= toDecDBString(row.Item("Verpflegungspauschale1")) & ", "
                                OleString &= toDecDBString(row.Item("Verpflegungspauschale2")) & ", "
                                OleString &= toDecDBString(row.Item("Verpflegungspauschale3")) & ", "
                                OleString &= toDecDBString(row.Item("Übernachtungspauschale")) & ", "
                        End Select

                        ' These three columns are copied from the 2015 row for every country,
                        ' whether or not a Case above matched.
                        OleString &= toDecDBString(row.Item("Verpflegungspauschale4")) & ", "
                        OleString &= toDecDBString(row.Item("Verpflegungspauschale5")) & ", "
                        ' The last value has no trailing comma; the closing parenthesis follows on
                        ' the next line.
                        OleString &= toDecDBString(row.Item("AbzugFrühstück"))
                        OleString &= ")"
                        comm.CommandText = OleString
                        ' Rows are written one at a time. On the first failure the loop stops,
                        ' rows already written stay in the table, and OK stays False, which skips
                        ' the Beköstigung insert and makes the method return False.
                        OK = comExecute(comm)
                        If OK = False Then
                            Exit For
                        End If
                    Next
                End If
                If OK = True Then
                    ' Adds the meal-value row with the fixed Id 10, valid from 01/01/2016, with
                    ' 1.67 for Frühstück and 3.10 for Mittagessen and Abendessen. Unlike the other
                    ' statements, the date is given as a quoted string rather than a #-delimited
                    ' literal, and the decimals are written directly with a dot instead of passing
                    ' through toDecDBString.
                    OleString = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen)" & _
                                " VALUES (10, '01/01/2016', 1.67, 3.10, 3.10)"
                    comm.CommandText = OleString
                    OK = comExecute(comm)
                End If
            Else
                ' Marker found: nothing is changed and the run counts as successful.
                OK = True
            End If

            ' comm is disposed inside its own Try with an empty Catch, so an error there cannot
            ' stop the result from being assigned next.
            Try
                comm.Dispose()
            Catch
            End Try

            ' OK is False only if an executed step failed, because once a step fails every later
            ' assignment of OK is skipped.
            Update_6_0_40 = OK
        Catch ex As Exception
            ' Any exception, such as a failed Open of a fresh conn1 inside a retry loop or a value
            ' that cannot be converted while building the SQL, is shown in a message box and
            ' results in False.
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.40", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Update_6_0_40 = False
        Finally
            ' Closes the conn1 instance current at this point; each earlier instance was closed by
            ' a retry loop before being replaced.
            conn1.Close()
        End Try
    End Function

End Class
