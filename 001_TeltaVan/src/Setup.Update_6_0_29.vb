Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Mail
Imports ADODB
Imports ADOX
Imports DevExpress.XtraEditors
Imports System.Security.Cryptography

Partial Public Class Setup

#Region "Update 6.0.29"
    ''' <summary>
    ''' Applies the 6.0.29 changes in two phases. The first phase rebuilds two saved queries and
    ''' extends the trip tables through the caller's conn. The second phase opens a separate
    ''' connection, conn1, to the allowance file and works there: it adds a 2014 meal-rate row,
    ''' renames three LandIDs, inserts new countries and cities with their 2014 rates, and copies
    ''' every 2013 Pauschalen row forward as a 2014 row. One flag, comExec, carries success from
    ''' step to step, so the order of the blocks matters. conn is used but not closed here; conn1 is
    ''' closed in Finally.
    ''' </summary>
    Private Function Update_6_0_29(ByRef conn As OleDbConnection) As Boolean
        ' Sets the progress text and lets the form repaint before the long run of statements.
        cSetVers = "Update 6.0.29..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        ' comExec is the single success flag for the whole method. It is assigned without a guard
        ' at three points (both DROP VIEW statements and the first Länder rename) and inside the
        ' roll-forward loop. Everywhere else, a step runs only if comExec is True, and that step
        ' then overwrites it.
        Dim comExec As Boolean
        Dim com As OleDbCommand
        Dim sql As String
        Dim drRes As DataRow
        Dim ds As DataSet
        Dim cT As String
        ' conn1 is declared outside the Try so that Finally can reach it. It is still Nothing if
        ' an exception is thrown before the allowance connection is created, and the IsNot Nothing
        ' check in Finally covers that case.
        Dim conn1 As OleDbConnection

        Try

            ' One command object serves the schema steps and the first allowance-file statements,
            ' with only CommandText and later Connection changing. Inside the lookup loops it is
            ' disposed and replaced, and later statements use whichever instance was created last.
            com = New OleDbCommand
            ' This DataSet is only a starting value. Each CreateDS call replaces it with a new
            ' set, and the Clear and Dispose calls further down act on whichever set was assigned
            ' last.
            ds = New DataSet

            ' Until com is switched to conn1, every statement in this method runs against the
            ' database behind the caller's conn.
            com.Connection = conn

            '*** Zusammenfassung
            '********************
            sql = "DROP VIEW Zusammenfassung"
            com.CommandText = sql
            comExec = DBDaten.comExecute(com)
            If comExec Then
                ' This runs only when the DROP succeeded. If there was nothing to drop, comExec is
                ' False and the query is not recreated. In Jet, CREATE PROCEDURE with a SELECT
                ' body stores a saved query under this name.
                sql = "CREATE PROCEDURE Zusammenfassung AS"
                ' A Null VoSt is mapped to 0 in both SELECT and GROUP BY, so rows with Null and
                ' rows with 0 fall into one group per Kostenart and Konto. The two IIf expressions
                ' must stay identical, or the SELECT column is no longer part of the grouping and
                ' the aggregate query is rejected.
                sql &= " SELECT [tmpAbrechnungDruck].[Kostenart] AS Kostenart, IIf([tmpAbrechnungDruck].[VoSt] Is Null,0,[tmpAbrechnungDruck].[VoSt]) AS VoSt, [tmpAbrechnungDruck].[Konto] AS Konto, Sum([tmpAbrechnungDruck].[Kosten]) AS Kosten"
                ' All four output columns come from tmpAbrechnungDruck, and Kosten is the only
                ' column that is aggregated.
                sql &= " FROM(tmpAbrechnungDruck)"
                sql &= " GROUP BY [tmpAbrechnungDruck].[Kostenart], IIf([tmpAbrechnungDruck].[VoSt] Is Null,0,[tmpAbrechnungDruck].[VoSt]), [tmpAbrechnungDruck].[Konto]"
                ' The sort key puts Verpflegung at 1, the Kürzung line at 2 and Übernachtung at 3.
                ' Every other Kostenart gets 0 and is therefore listed before all three. Rows with
                ' the same key have no defined order among themselves.
                sql &= " ORDER BY iif(Kostenart ='Verpflegung',1,iif( Kostenart ='Kürzung Verpfl. Pausch.',2,iif( Kostenart ='Übernachtung',3,0)));"
                com.CommandText = sql
                ' If the DROP succeeded but this CREATE does not, Zusammenfassung is missing
                ' afterwards. Its False is then overwritten by the next DROP, so it has no effect
                ' on the method's result.
                comExec = DBDaten.comExecute(com)
            End If


            '*** KontierungVP
            '********************
            sql = "DROP VIEW KontierungVP"
            com.CommandText = sql
            ' comExec is overwritten here, so the outcome of the Zusammenfassung block never stops
            ' the steps that follow.
            comExec = DBDaten.comExecute(com)
            ' When this DROP fails, comExec is still False after the End If. All guarded
            ' ReisenBeköstigung and ReisenPauschalen steps, the ID 9 meal-rate step and the
            ' roll-forward step are then skipped. Only the Länder block, which has no guard, can
            ' still run and change comExec again.
            If comExec Then
                sql = "CREATE PROCEDURE KontierungVP AS"
                ' Betrag is the meal allowance minus its reduction, e.g. 24 minus 4.80 gives
                ' 19.20. Only rows with a positive allowance are listed, and the inner join drops
                ' rows whose LandID has no entry in Länder.
                sql &= " SELECT ReisenPauschalen.ReiseID, ReisenPauschalen.Datum, ReisenPauschalen.LandID, 'VMA-Pauschale' AS Art, ReisenPauschalen.Verpflegungspauschale-ReisenPauschalen.VerpflPauschKuerzung AS Betrag, 0 AS VoSt, "
                ' Every KontierungVP row carries VoSt 0 and a Null Belegnummer. The VP-prefixed
                ' columns of ReisenPauschalen supply the payout account, the contra account, the
                ' tax key and KontAuszahlung.
                sql &= " ReisenPauschalen.VPAuszahlungskonto AS Auszahlungskonto, ReisenPauschalen.VPGegenkonto AS Gegenkonto, ReisenPauschalen.VPSteuerschlüssel AS Steuerschlüssel, Null AS Belegnummer, 'Verpflegung' AS Tabelle, ReisenPauschalen.ID AS TabelleID,"
                sql &= " ReisenPauschalen.VPKontAuszahlung AS KontAuszahlung"
                sql &= " FROM Länder INNER JOIN ReisenPauschalen ON Länder.LandID=ReisenPauschalen.LandID"
                sql &= " WHERE (((ReisenPauschalen.Verpflegungspauschale)>0));"
                com.CommandText = sql
                ' This CREATE result, not the DROP result, is what the first ALTER TABLE guard
                ' sees.
                comExec = DBDaten.comExecute(com)
            End If

            '***
            '   ReisenBeköstigung
            '***   
            If comExec Then
                ' From here on, each step runs only if the previous one succeeded. The first
                ' failure skips every guarded step that follows.
                sql = "ALTER TABLE ReisenBeköstigung ADD Zuzahlung Currency DEFAULT 0"
                ' Jet cannot add a column that already exists. On a database where Zuzahlung is
                ' already present, this step fails, either as False or through the Catch, and no
                ' later guarded step runs.
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                ' Each flag column has to be added before the UPDATE statements below that write
                ' to it. An UPDATE on a missing column would fail and end the chain.
                sql = "ALTER TABLE ReisenBeköstigung ADD FrühstückIsTrue int DEFAULT 0"
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                sql = "ALTER TABLE ReisenBeköstigung ADD MittagessenIsTrue int DEFAULT 0"
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                sql = "ALTER TABLE ReisenBeköstigung ADD AbendessenIsTrue int DEFAULT 0"
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                ' These UPDATEs derive each flag from its amount: greater than 0 sets 1, and
                ' exactly 0 sets 0. Rows with a Null or negative amount match neither statement
                ' and keep what the column held after it was added.
                sql = "UPDATE ReisenBeköstigung SET FrühstückIsTrue = 1 WHERE Frühstück > 0"
                ' Example: a row with Frühstück 4.80 gets FrühstückIsTrue 1 from this statement,
                ' and a row with Frühstück 0 gets 0 from the next one. The same two-statement
                ' pattern follows for Mittagessen and Abendessen.
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                sql = "UPDATE ReisenBeköstigung SET FrühstückIsTrue = 0 WHERE Frühstück = 0"
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                sql = "UPDATE ReisenBeköstigung SET MittagessenIsTrue = 1 WHERE Mittagessen > 0"
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                sql = "UPDATE ReisenBeköstigung SET MittagessenIsTrue = 0 WHERE Mittagessen = 0"
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                sql = "UPDATE ReisenBeköstigung SET AbendessenIsTrue = 1 WHERE Abendessen > 0"
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                sql = "UPDATE ReisenBeköstigung SET AbendessenIsTrue = 0 WHERE Abendessen = 0"
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If


            If comExec Then
                ' This is the reduction column that KontierungVP subtracts. It is added both per
                ' allowance row and per trip.
                sql = "ALTER TABLE ReisenPauschalen ADD VerpflPauschKuerzung Currency DEFAULT 0"
                ' KontierungVP, saved further up, already refers to
                ' ReisenPauschalen.VerpflPauschKuerzung. The query therefore depends on this ALTER
                ' having run.
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            If comExec Then
                sql = "ALTER TABLE Reisen ADD VerpflPauschKuerzung Currency DEFAULT 0"
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)
            End If

            ' cT has no file name; every use appends Daten.PhysPauschalen.
            cT = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=DB_PASSWORD;Data Source="
            ' conn1 is created and opened whether or not the schema steps succeeded, because the
            ' Länder block below does not depend on comExec.
            conn1 = New OleDbConnection
            conn1.ConnectionString = cT & Daten.PhysPauschalen
            conn1.Open()
            ' From here on, com runs against the file named by Daten.PhysPauschalen through conn1,
            ' not through conn.
            com.Connection = conn1

            ' The 2014 meal-rate row is considered only when every schema step above succeeded.
            If comExec Then
                sql = "SELECT * "
                sql &= " FROM [Pauschalen Beköstigung]"
                sql &= " WHERE ID=9"
                ' The code reads Tables(0) directly, so CreateDS has to return a DataSet with at
                ' least one table even when no row matches.
                ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
                ' Inserting ID 9 only when it is absent lets this step run again without a
                ' duplicate key. An existing row with ID 9 is left unchanged, even if its amounts
                ' differ.
                If ds.Tables(0).Rows.Count > 0 Then
                    comExec = True
                Else
                    ' The amounts 1.63, 3.00 and 3.00 are written into the SQL text directly, with
                    ' a decimal point. The Pauschalen inserts below format their amounts through
                    ' toDecDBString instead.
                    sql = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (9, '01/01/2014', 1.63, 3.00, 3.00)"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If
            End If


            sql = "SELECT * FROM Länder WHERE Name = 'Polen - Warschau'"
            ' When the marker name already exists, nothing inside the following If runs. comExec
            ' then keeps the value it had before, and that value decides whether the 2013 rows are
            ' copied.
            ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
            ' The LandID 148 name is the marker that this block has already run. Once that name
            ' exists, the renames and new entries are skipped on a later run. This check is not
            ' gated on comExec, and the first UPDATE below replaces its value.
            If ds.Tables(0).Rows.Count = 0 Then
                ds.Clear()
                ' The marker result is no longer needed. ds is read again only after a lookup loop
                ' has assigned a new set.
                ds.Dispose()

                ' Renames go by fixed LandID, so Pauschalen rows joined on these IDs show the new
                ' name without being touched.
                sql = "UPDATE Länder SET Name = 'Polen - Warschau' WHERE LandID = 148"
                ' Only this rename is checked by the marker query. If a run stops after this
                ' UPDATE but before the later inserts, the next run finds the marker and skips the
                ' remaining renames and inserts.
                com.CommandText = sql
                comExec = DBDaten.comExecute(com)

                If comExec Then
                    ' LandID 173 becomes 'Spanien - Barcelona'. The roll-forward step later
                    ' matches its 2013 row under this name.
                    sql = "UPDATE Länder SET Name = 'Spanien - Barcelona' WHERE LandID = 173"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If


                If comExec Then
                    ' LandID 194 becomes 'Türkei - Izmir', the last rename before the new entries
                    ' are inserted.
                    sql = "UPDATE Länder SET Name = 'Türkei - Izmir' WHERE LandID = 194"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                If comExec Then
                    ' The new countries get US-Dollar. The Polish, Spanish and Turkish cities
                    ' below are inserted with empty currency and ISO fields.
                    sql = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Marshall Inseln', 'USD', 'US-Dollar', '')"
                    ' No LandID is given here, so the database assigns it. The new row has to be
                    ' read back by name before its Pauschalen row can refer to it. LandISO2 is
                    ' left empty for the countries as well as for the cities.
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                If comExec Then
                    ' The name in this SELECT must match the inserted name exactly. Otherwise the
                    ' row is never found and the loop below keeps reopening the connection.
                    sql = "SELECT * FROM Länder WHERE Name = 'Marshall Inseln'"
                    ' The insert went through conn1, but CreateDS reads through its own connection
                    ' built from the string, where the new row may not be visible at once. The
                    ' loop reopens conn1, replaces com, and reads again until the row is returned.
                    ' It has no other exit. Later commands use the new com on the new conn1.
                    Do
                        conn1.Close()
                        conn1 = New OleDbConnection
                        conn1.ConnectionString = cT & Daten.PhysPauschalen
                        conn1.Open()
                        ' The old command is disposed before a new one is created, so only one
                        ' OleDbCommand exists at a time. The new command is bound to the reopened
                        ' conn1.
                        com.Dispose()
                        com = New OleDbCommand
                        com.Connection = conn1
                        ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
                    Loop Until ds.Tables(0).Rows.Count > 0

                    ' The VALUES order must match this column list. For Marshall Inseln that gives
                    ' 42 and 42 for Verpflegungspauschale1 and 2, 63 for Verpflegungspauschale3,
                    ' 70 for Übernachtungspauschale, 0 and 0 for Verpflegungspauschale4 and 5, and
                    ' 0.2 for AbzugFrühstück.
                    sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    sql &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    ' #1/1/2014# is a Jet date literal read as month/day/year. For the first of
                    ' January both orders give the same date.
                    sql &= " VALUES (#1/1/2014#, "
                    ' If more than one row carries this name, the LandID of the first returned row
                    ' is used.
                    sql &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    ' Every amount goes through toDecDBString before it is concatenated, so that
                    ' function decides how values such as 0.2 appear in the statement text.
                    sql &= toDecDBString(42) & ", "
                    sql &= toDecDBString(42) & ", "
                    sql &= toDecDBString(63) & ", "
                    sql &= toDecDBString(70) & ", "
                    ' The literal 0, 0, fills Verpflegungspauschale4 and Verpflegungspauschale5.
                    ' Its trailing comma leaves AbzugFrühstück as the last value, matching the
                    ' column list.
                    sql &= "0, 0,"
                    sql &= toDecDBString(0.2) & ")"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                ' The lookup result is released before the next entry. Each later loop assigns a
                ' new DataSet before reading it.
                ds.Clear()
                ds.Dispose()

                ' Every new country or city repeats the same four steps: insert into Länder, read
                ' the row back until it appears, insert its 2014 Pauschalen row, and release ds. A
                ' failed step skips the remaining entries.
                If comExec Then
                    sql = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Mikronesien', 'USD', 'US-Dollar', '')"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                If comExec Then
                    sql = "SELECT * FROM Länder WHERE Name = 'Mikronesien'"
                    Do
                        conn1.Close()
                        conn1 = New OleDbConnection
                        conn1.ConnectionString = cT & Daten.PhysPauschalen
                        conn1.Open()
                        com.Dispose()
                        com = New OleDbCommand
                        com.Connection = conn1
                        ' The lookup loop is the same as for Marshall Inseln. It leaves conn1 and
                        ' com as new instances for the Mikronesien insert.
                        ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
                    Loop Until ds.Tables(0).Rows.Count > 0

                    ' Same column order as the Marshall Inseln row: 37, 37, 56, 74, then 0, 0 and
                    ' 0.2.
                    sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    sql &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    sql &= " VALUES (#1/1/2014#, "
                    sql &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    sql &= toDecDBString(37) & ", "
                    sql &= toDecDBString(37) & ", "
                    sql &= toDecDBString(56) & ", "
                    sql &= toDecDBString(74) & ", "
                    sql &= "0, 0,"
                    sql &= toDecDBString(0.2) & ")"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                ds.Clear()
                ds.Dispose()

                If comExec Then
                    sql = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Palau', 'USD', 'US-Dollar', '')"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                If comExec Then
                    sql = "SELECT * FROM Länder WHERE Name = 'Palau'"
                    Do
                        conn1.Close()
                        conn1 = New OleDbConnection
                        conn1.ConnectionString = cT & Daten.PhysPauschalen
                        conn1.Open()
                        com.Dispose()
                        com = New OleDbCommand
                        com.Connection = conn1
                        ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
                    Loop Until ds.Tables(0).Rows.Count > 0

                    ' For Palau the values are 34 and 34 for Verpflegungspauschale1 and 2, 51 for
                    ' Verpflegungspauschale3 and 166 for Übernachtungspauschale, followed by 0, 0
                    ' and 0.2.
                    sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    sql &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    sql &= " VALUES (#1/1/2014#, "
                    sql &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    sql &= toDecDBString(34) & ", "
                    sql &= toDecDBString(34) & ", "
                    sql &= toDecDBString(51) & ", "
                    sql &= toDecDBString(166) & ", "
                    sql &= "0, 0,"
                    sql &= toDecDBString(0.2) & ")"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                ds.Clear()
                ds.Dispose()

                If comExec Then
                    ' The city entries keep the country prefix in Name, in the form 'Polen -
                    ' Breslau'. The Select Case below uses the same form for cities.
                    sql = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Polen - Breslau', '', '', '')"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                If comExec Then
                    sql = "SELECT * FROM Länder WHERE Name = 'Polen - Breslau'"
                    Do
                        conn1.Close()
                        conn1 = New OleDbConnection
                        conn1.ConnectionString = cT & Daten.PhysPauschalen
                        conn1.Open()
                        com.Dispose()
                        com = New OleDbCommand
                        com.Connection = conn1
                        ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
                    Loop Until ds.Tables(0).Rows.Count > 0

                    ' For Polen - Breslau the values are 22, 22 and 33 for the three meal
                    ' allowances and 92 for the overnight allowance, followed by 0, 0 and 0.2.
                    sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    sql &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    sql &= " VALUES (#1/1/2014#, "
                    sql &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    sql &= toDecDBString(22) & ", "
                    sql &= toDecDBString(22) & ", "
                    sql &= toDecDBString(33) & ", "
                    sql &= toDecDBString(92) & ", "
                    sql &= "0, 0,"
                    sql &= toDecDBString(0.2) & ")"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                ds.Clear()
                ds.Dispose()

                If comExec Then
                    sql = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Polen - Danzig', '', '', '')"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If
                If comExec Then
                    ' As with the other entries, this name has to match the Danzig INSERT above
                    ' character for character, or the loop keeps running.
                    sql = "SELECT * FROM Länder WHERE Name = 'Polen - Danzig'"
                    Do
                        conn1.Close()
                        conn1 = New OleDbConnection
                        conn1.ConnectionString = cT & Daten.PhysPauschalen
                        conn1.Open()
                        com.Dispose()
                        com = New OleDbCommand
                        com.Connection = conn1
                        ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
                    Loop Until ds.Tables(0).Rows.Count > 0

                    ' For Polen - Danzig the values are 20, 20, 29 and 77, followed by 0, 0 and
                    ' 0.2.
                    sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    sql &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    sql &= " VALUES (#1/1/2014#, "
                    sql &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    sql &= toDecDBString(20) & ", "
                    sql &= toDecDBString(20) & ", "
                    sql &= toDecDBString(29) & ", "
                    sql &= toDecDBString(77) & ", "
                    sql &= "0, 0,"
                    sql &= toDecDBString(0.2) & ")"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                ds.Clear()
                ds.Dispose()

                If comExec Then
                    sql = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Polen - Krakau', '', '', '')"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                If comExec Then
                    sql = "SELECT * FROM Länder WHERE Name = 'Polen - Krakau'"
                    Do
                        conn1.Close()
                        conn1 = New OleDbConnection
                        conn1.ConnectionString = cT & Daten.PhysPauschalen
                        conn1.Open()
                        com.Dispose()
                        com = New OleDbCommand
                        com.Connection = conn1
                        ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
                    Loop Until ds.Tables(0).Rows.Count > 0

                    ' For Polen - Krakau the values are 19, 19, 28 and 88, followed by 0, 0 and
                    ' 0.2.
                    sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    sql &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    sql &= " VALUES (#1/1/2014#, "
                    sql &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    sql &= toDecDBString(19) & ", "
                    sql &= toDecDBString(19) & ", "
                    sql &= toDecDBString(28) & ", "
                    sql &= toDecDBString(88) & ", "
                    sql &= "0, 0,"
                    sql &= toDecDBString(0.2) & ")"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                ds.Clear()
                ds.Dispose()


                If comExec Then
                    sql = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Spanien - Madrid', '', '', '')"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                If comExec Then
                    sql = "SELECT * FROM Länder WHERE Name = 'Spanien - Madrid'"
                    Do
                        conn1.Close()
                        conn1 = New OleDbConnection
                        conn1.ConnectionString = cT & Daten.PhysPauschalen
                        conn1.Open()
                        com.Dispose()
                        com = New OleDbCommand
                        com.Connection = conn1
                        ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
                    Loop Until ds.Tables(0).Rows.Count > 0

                    ' For Spanien - Madrid the values are 28, 28, 41 and 113, followed by 0, 0 and
                    ' 0.2.
                    sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    sql &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    sql &= " VALUES (#1/1/2014#, "
                    sql &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    sql &= toDecDBString(28) & ", "
                    sql &= toDecDBString(28) & ", "
                    sql &= toDecDBString(41) & ", "
                    sql &= toDecDBString(113) & ", "
                    sql &= "0, 0,"
                    sql &= toDecDBString(0.2) & ")"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                ds.Clear()
                ds.Dispose()

                If comExec Then
                    sql = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Türkei - Istanbul', '', '', '')"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                If comExec Then
                    sql = "SELECT * FROM Länder WHERE Name = 'Türkei - Istanbul'"
                    Do
                        conn1.Close()
                        conn1 = New OleDbConnection
                        conn1.ConnectionString = cT & Daten.PhysPauschalen
                        conn1.Open()
                        com.Dispose()
                        com = New OleDbCommand
                        com.Connection = conn1
                        ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)
                    Loop Until ds.Tables(0).Rows.Count > 0

                    ' For Türkei - Istanbul the values are 24, 24, 35 and 92, followed by 0, 0 and
                    ' 0.2. This is the last new entry. Its comExec is what the roll-forward guard
                    ' sees whenever the Länder block ran to its end.
                    sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    sql &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    sql &= " VALUES (#1/1/2014#, "
                    sql &= ds.Tables(0).Rows(0).Item("LandID") & ", "
                    sql &= toDecDBString(24) & ", "
                    sql &= toDecDBString(24) & ", "
                    sql &= toDecDBString(35) & ", "
                    sql &= toDecDBString(92) & ", "
                    sql &= "0, 0,"
                    sql &= toDecDBString(0.2) & ")"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)
                End If

                ds.Clear()
                ds.Dispose()

            End If


            ' When the Länder block was skipped because the marker exists, this guard sees the
            ' result of the ID 9 meal-rate step or the last schema step instead.
            If comExec Then
                ' This query runs after the renames above, so the old-year rows of LandIDs 148,
                ' 173 and 194 already come back under their new names. They are therefore matched
                ' by the 'Polen - Warschau', 'Spanien - Barcelona' and 'Türkei - Izmir' cases
                ' below. The countries and cities inserted above have no row with this validity
                ' date, so they are not copied a second time.
                sql = "SELECT Länder.Name as LName,Pauschalen.*"
                sql &= " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
                ' Only rows valid from 1/1/2013 are copied. A LandID with more than one row on
                ' that date gets one 2014 row per 2013 row.
                sql &= " WHERE gültigab = #1/1/2013#"
                ' The sort only sets the order in which the 2014 rows are inserted. The Select
                ' Case does not depend on it.
                sql &= " ORDER BY Länder.Name"
                ds = DBDaten.CreateDS(cT & Daten.PhysPauschalen, sql)

                ' Each iteration builds one complete INSERT from a single 2013 row and runs it
                ' before reading the next row.
                For Each drRes In ds.Tables(0).Rows

                    sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    sql &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    sql &= " VALUES (#1/1/2014#, "
                    ' The LandID is concatenated as text, so the 2014 row refers to the same
                    ' Länder entry as its 2013 row.
                    sql &= drRes.Item("LandID") & ","

                    ' Matching is on the exact stored name. A name that differs in spelling or
                    ' spacing falls to Case Else and keeps last year's values. Each case supplies
                    ' Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3 and
                    ' Übernachtungspauschale in that order, each followed by a comma, so the three
                    ' values appended after the Select line up with the column list.
                    Select Case drRes.Item("LName")
                        ' Example: for Ägypten the statement reads VALUES (#1/1/2014#, followed by
                        ' the LandID, then 27, 27, 40 and 113 as formatted by toDecDBString. The
                        ' old row's Verpflegungspauschale4, Verpflegungspauschale5 and
                        ' AbzugFrühstück come last.
                        Case "Ägypten"
                            sql &= toDecDBString(27) & ", "
                            sql &= toDecDBString(27) & ", "
                            sql &= toDecDBString(40) & ", "
                            sql &= toDecDBString(113) & ", "
                        Case "Antigua und Barbuda"
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(53) & ", "
                            sql &= toDecDBString(117) & ", "
                        Case "Barbados"
                            sql &= toDecDBString(39) & ", "
                            sql &= toDecDBString(39) & ", "
                            sql &= toDecDBString(58) & ", "
                            sql &= toDecDBString(179) & ", "
                        Case "Costa Rica"
                            sql &= toDecDBString(24) & ", "
                            sql &= toDecDBString(24) & ", "
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(69) & ", "
                        ' For Deutschland the values are 12 for the first two meal allowances, 24
                        ' for Verpflegungspauschale3 and 20 for Übernachtungspauschale.
                        Case "Deutschland"
                            sql &= toDecDBString(12) & ", "
                            sql &= toDecDBString(12) & ", "
                            sql &= toDecDBString(24) & ", "
                            sql &= toDecDBString(20) & ", "
                        Case "Dominica"
                            sql &= toDecDBString(27) & ", "
                            sql &= toDecDBString(27) & ", "
                            sql &= toDecDBString(40) & ", "
                            sql &= toDecDBString(94) & ", "
                        Case "Ghana"
                            sql &= toDecDBString(31) & ", "
                            sql &= toDecDBString(31) & ", "
                            sql &= toDecDBString(46) & ", "
                            sql &= toDecDBString(174) & ", "
                        Case "Grenada"
                            sql &= toDecDBString(34) & ", "
                            sql &= toDecDBString(34) & ", "
                            sql &= toDecDBString(51) & ", "
                            sql &= toDecDBString(121) & ", "
                        Case "Guatemala"
                            sql &= toDecDBString(19) & ", "
                            sql &= toDecDBString(19) & ", "
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(96) & ", "
                        Case "Guyana"
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(41) & ", "
                            sql &= toDecDBString(81) & ", "
                        Case "Iran"
                            sql &= toDecDBString(19) & ", "
                            sql &= toDecDBString(19) & ", "
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(84) & ", "
                        Case "Jamaika"
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(54) & ", "
                            sql &= toDecDBString(135) & ", "
                        Case "Kasachstan"
                            sql &= toDecDBString(26) & ", "
                            sql &= toDecDBString(26) & ", "
                            sql &= toDecDBString(39) & ", "
                            sql &= toDecDBString(109) & ", "
                        Case "Kolumbien"
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(41) & ", "
                            sql &= toDecDBString(126) & ", "
                        Case "Korea, Demokratische Volksrepublik"
                            sql &= toDecDBString(20) & ", "
                            sql &= toDecDBString(20) & ", "
                            sql &= toDecDBString(30) & ", "
                            sql &= toDecDBString(186) & ", "
                        Case "Kuba"
                            sql &= toDecDBString(33) & ", "
                            sql &= toDecDBString(33) & ", "
                            sql &= toDecDBString(50) & ", "
                            sql &= toDecDBString(85) & ", "
                        Case "Mosambik"
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(42) & ", "
                            sql &= toDecDBString(147) & ", "
                        Case "Panama"
                            sql &= toDecDBString(23) & ", "
                            sql &= toDecDBString(23) & ", "
                            sql &= toDecDBString(34) & ", "
                            sql &= toDecDBString(101) & ", "
                        ' Plain 'Polen' matches only the country entry. The city rows Breslau,
                        ' Danzig and Krakau have no 2013 row, so they never reach this Select.
                        Case "Polen"
                            sql &= toDecDBString(18) & ", "
                            sql &= toDecDBString(18) & ", "
                            sql &= toDecDBString(27) & ", "
                            sql &= toDecDBString(50) & ", "
                        ' This case matches the row renamed under LandID 148 and gives it 20, 20,
                        ' 30 and 105.
                        Case "Polen - Warschau"
                            sql &= toDecDBString(20) & ", "
                            sql &= toDecDBString(20) & ", "
                            sql &= toDecDBString(30) & ", "
                            sql &= toDecDBString(105) & ", "
                        Case "Philippinen"
                            sql &= toDecDBString(20) & ", "
                            sql &= toDecDBString(20) & ", "
                            sql &= toDecDBString(30) & ", "
                            sql &= toDecDBString(107) & ", "
                        Case "Simbabwe"
                            sql &= toDecDBString(30) & ", "
                            sql &= toDecDBString(30) & ", "
                            sql &= toDecDBString(45) & ", "
                            sql &= toDecDBString(103) & ", "
                        ' This matches the LandID 173 row renamed above and gives it 21, 21, 32
                        ' and 118.
                        Case "Spanien - Barcelona"
                            sql &= toDecDBString(21) & ", "
                            sql &= toDecDBString(21) & ", "
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(118) & ", "
                        Case "Spanien"
                            sql &= toDecDBString(20) & ", "
                            sql &= toDecDBString(20) & ", "
                            sql &= toDecDBString(29) & ", "
                            sql &= toDecDBString(88) & ", "
                        ' The Spanish island and city cases share 21, 21 and 32 for the meal
                        ' allowances and differ only in Übernachtungspauschale: 98 here and 110
                        ' for Palma de Mallorca.
                        Case "Spanien - Kanarische Inseln"
                            sql &= toDecDBString(21) & ", "
                            sql &= toDecDBString(21) & ", "
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(98) & ", "
                        Case "Spanien - Palma de Mallorca"
                            sql &= toDecDBString(21) & ", "
                            sql &= toDecDBString(21) & ", "
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(110) & ", "
                        Case "St. Kitts und Nevis"
                            sql &= toDecDBString(30) & ", "
                            sql &= toDecDBString(30) & ", "
                            sql &= toDecDBString(45) & ", "
                            sql &= toDecDBString(99) & ", "
                        Case "St. Lucia"
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(54) & ", "
                            sql &= toDecDBString(129) & ", "
                        Case "St. Vincent u. Grenadinen"
                            sql &= toDecDBString(35) & ", "
                            sql &= toDecDBString(35) & ", "
                            sql &= toDecDBString(52) & ", "
                            sql &= toDecDBString(121) & ", "
                        Case "Südafrika"
                            sql &= toDecDBString(24) & ", "
                            sql &= toDecDBString(24) & ", "
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(72) & ", "
                        Case "Südafrika - Kapstadt"
                            sql &= toDecDBString(25) & ", "
                            sql &= toDecDBString(25) & ", "
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(94) & ", "
                        Case "Tadschikistan"
                            sql &= toDecDBString(17) & ", "
                            sql &= toDecDBString(17) & ", "
                            sql &= toDecDBString(26) & ", "
                            sql &= toDecDBString(67) & ", "
                        Case "Tansania"
                            sql &= toDecDBString(27) & ", "
                            sql &= toDecDBString(27) & ", "
                            sql &= toDecDBString(40) & ", "
                            sql &= toDecDBString(141) & ", "
                        Case "Trinidad und Tobago"
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(36) & ", "
                            sql &= toDecDBString(54) & ", "
                            sql &= toDecDBString(164) & ", "
                        Case "Türkei"
                            sql &= toDecDBString(27) & ", "
                            sql &= toDecDBString(27) & ", "
                            sql &= toDecDBString(40) & ", "
                            sql &= toDecDBString(78) & ", "
                        ' This matches the LandID 194 row renamed above and gives it 28, 28, 42
                        ' and 80.
                        Case "Türkei - Izmir"
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(28) & ", "
                            sql &= toDecDBString(42) & ", "
                            sql &= toDecDBString(80) & ", "
                        Case "Turkmenistan"
                            sql &= toDecDBString(22) & ", "
                            sql &= toDecDBString(22) & ", "
                            sql &= toDecDBString(33) & ", "
                            sql &= toDecDBString(108) & ", "
                        ' Each US city is its own case. A US city name not listed here falls to
                        ' Case Else and keeps its 2013 values, even though the country row itself
                        ' changes.
                        Case "Vereinigte Staaten"
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(48) & ", "
                            sql &= toDecDBString(102) & ", "
                        Case "Vereinigte Staaten - Atlanta"
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(57) & ", "
                            sql &= toDecDBString(122) & ", "
                        Case "Vereinigte Staaten - Boston"
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(48) & ", "
                            sql &= toDecDBString(206) & ", "
                        Case "Vereinigte Staaten - Chicago"
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(48) & ", "
                            sql &= toDecDBString(130) & ", "
                        Case "Vereinigte Staaten - Houston"
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(57) & ", "
                            sql &= toDecDBString(136) & ", "
                        Case "Vereinigte Staaten - Los Angeles"
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(48) & ", "
                            sql &= toDecDBString(153) & ", "
                        Case "Vereinigte Staaten - Miami"
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(57) & ", "
                            sql &= toDecDBString(102) & ", "
                        Case "Vereinigte Staaten - San Francisco"
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(32) & ", "
                            sql &= toDecDBString(48) & ", "
                            sql &= toDecDBString(110) & ", "
                        ' The case string includes the comma and the spaces exactly as the name
                        ' must be stored.
                        Case "Vereinigte Staaten - Washington, D. C."
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(57) & ", "
                            sql &= toDecDBString(205) & ", "
                        Case "Vietnam"
                            sql &= toDecDBString(25) & ", "
                            sql &= toDecDBString(25) & ", "
                            sql &= toDecDBString(38) & ", "
                            sql &= toDecDBString(86) & ", "
                        Case "Zypern"
                            sql &= toDecDBString(26) & ", "
                            sql &= toDecDBString(26) & ", "
                            sql &= toDecDBString(39) & ", "
                            sql &= toDecDBString(90) & ", "

                        ' Names not listed above carry their previous four values over unchanged.
                        Case Else
                            ' Example: a 2013 row for an unlisted name with 30, 30, 45 and 100 is
                            ' inserted again for 2014 with those same four amounts. These values
                            ' pass through toDecDBString like all the others.
                            sql &= toDecDBString(drRes.Item("Verpflegungspauschale1")) & ", "
                            sql &= toDecDBString(drRes.Item("Verpflegungspauschale2")) & ", "
                            sql &= toDecDBString(drRes.Item("Verpflegungspauschale3")) & ", "
                            sql &= toDecDBString(drRes.Item("Übernachtungspauschale")) & ", "
                    End Select

                    ' Verpflegungspauschale4, Verpflegungspauschale5 and AbzugFrühstück are always
                    ' copied from the old row, for listed and unlisted names alike.
                    sql &= toDecDBString(drRes.Item("Verpflegungspauschale4")) & ", "
                    sql &= toDecDBString(drRes.Item("Verpflegungspauschale5")) & ", "
                    sql &= toDecDBString(drRes.Item("AbzugFrühstück"))
                    sql &= ")"
                    com.CommandText = sql
                    comExec = DBDaten.comExecute(com)

                    ' This stops at the first failed insert, and that False becomes the result of
                    ' the method.
                    If Not comExec Then Exit For

                Next
            End If

            ' Errors from Dispose are caught so they cannot turn a finished update into False or
            ' show a message box.
            Try
                com.Dispose()
            Catch ex As Exception  'Access 2003 c.p.
            End Try

            ' The result is the outcome of the last step that actually ran.
            Update_6_0_29 = comExec

        Catch ex As Exception
            ' Any exception, e.g. when conn1 cannot be opened, ends the update with a message and
            ' False. Steps already executed are not undone here.
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.29", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Update_6_0_29 = False

        Finally
            ' conn1 always refers to the most recent connection, because each loop closes the
            ' previous one before replacing it. Closing it here therefore leaves no allowance-file
            ' connection open in any outcome. The caller's conn is not closed.
            If conn1 IsNot Nothing Then conn1.Close()

        End Try


    End Function
#End Region


End Class
