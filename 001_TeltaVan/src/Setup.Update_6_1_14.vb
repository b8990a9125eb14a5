' Adds the 2021 allowance rates to the Pauschalen database as part of the setup update chain, and
' can write those rates out to XML. Update_6_1_14 first checks whether any 2021 rows exist, and if
' none do it copies every 2020 row forward with a 2021 date, overriding four amounts for the
' countries it lists. It also adds one fixed row to [Pauschalen Beköstigung]. All inserts share
' one transaction on a private connection, which is committed only if every insert succeeds.
' exportPauschalen reads the same 2021 rows back and dumps them to a file so the inserted values
' can be inspected.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class Setup

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Returns True when the 2021 data was inserted or was already present, and False when an
    ''' insert failed or an exception was raised. The caller can use the result to decide whether to
    ''' go on to later update steps.
    ''' </summary>
    Private Function Update_6_1_14(ByRef conn As OleDbConnection) As Boolean

        ' Sets the progress text for this step, and DoEvents lets the form repaint so the text
        ' shows before the blocking database work starts.
        cSetVers = "Update 6.1.14..."
        Application.DoEvents()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The connection string is built without its file path so the same prefix can be reused
        ' below. CreateDS receives the prefix plus PhysPauschalen, the same database that connPA
        ' opens.
        Dim cConnPA As String
        cConnPA = "Provider=" + DBProvider + ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="
        Dim connPA As New System.Data.OleDb.OleDbConnection
        connPA.ConnectionString = cConnPA & PhysPauschalen
        ' connPA is opened before the Try block, so an Open failure is not caught by the message
        ' box handler below. Once it is open, the Finally block closes it on every path, including
        ' both Return statements.
        connPA.Open()

        Try

            Dim cmd As New OleDbCommand
            Dim bRetVal As Boolean = True

            Dim sSQL As String
            Dim row As DataRow
            Dim dssave As New DataSet
            ' Every insert in this method runs through this one command, so each one takes part in
            ' the transaction started on connPA further down.
            cmd.Connection = connPA

            ' The test only asks whether the date matches. One existing 2021 row for any country
            ' is enough to skip the whole update.
            sSQL = "SELECT * FROM Pauschalen WHERE gültigab = #1/1/2021#"
            ' CreateDS opens its own connection from the string, so this read and the 2020 read
            ' below happen outside connPA's transaction.
            dssave = DBDaten.CreateDS(cConnPA & PhysPauschalen, sSQL)
            ' Any row dated 1/1/2021 counts as done, so a rerun inserts nothing and also skips the
            ' meal-deduction entry. A failed earlier run has rolled its rows back, so it is run
            ' again in full.
            If dssave.Tables(0).Rows.Count = 0 Then

                ' The result of the existence check is dropped, and the variable is reused for the
                ' 2020 source rows.
                dssave.Clear()
                dssave.Dispose()
                dssave = New DataSet

                If bRetVal = True Then

                    ' The INNER JOIN brings in the country name that the Select Case below matches
                    ' on. A Pauschalen row whose LandID has no Länder entry is not returned, so it
                    ' gets no 2021 copy.
                    sSQL = "SELECT Länder.Name as LName,Pauschalen.*"
                    sSQL = sSQL & " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
                    sSQL = sSQL & " WHERE gültigab = #1/1/2020#"
                    sSQL = sSQL & " ORDER BY Länder.Name"
                    dssave = DBDaten.CreateDS(cConnPA & PhysPauschalen, sSQL)
                    ' The transaction is started only after both reads, so it covers just the
                    ' writes. If no 2020 rows exist the loop does nothing, and only the
                    ' Beköstigung row is inserted and committed.
                    cmd.Transaction = connPA.BeginTransaction()

                    For Each row In dssave.Tables(0).Rows

                        ' Columns and values must stay in the same order. The four overridable
                        ' amounts come first in the values list, then the three that are always
                        ' copied from the 2020 row.
                        sSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        sSQL = sSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        sSQL = sSQL & " VALUES (#1/1/2021#, "
                        ' The LandID is taken over unchanged, so each 2021 row belongs to the same
                        ' country as the 2020 row it was copied from.
                        sSQL = sSQL & row.Item("LandID") & ","

                        ' The match is on the exact name text from Länder. A name that differs in
                        ' spelling, spacing or punctuation from these cases falls to Case Else and
                        ' silently keeps its 2020 amounts.
                        Select Case row.Item("LName")

                            ' Each listed case appends four new amounts, in column order, for
                            ' Verpflegungspauschale1, Verpflegungspauschale2,
                            ' Verpflegungspauschale3 and Übernachtungspauschale. For Albanien with
                            ' LandID 7, the values so far become #1/1/2021#, 7, then the
                            ' toDecDBString forms of 18, 18, 27 and 112, each followed by ", ".
                            Case "Albanien"

                                sSQL = sSQL & toDecDBString(18) & ", "
                                sSQL = sSQL & toDecDBString(18) & ", "
                                sSQL = sSQL & toDecDBString(27) & ", "
                                sSQL = sSQL & toDecDBString(112) & ", "

                            Case "Andorra"

                                sSQL = sSQL & toDecDBString(28) & ", "
                                sSQL = sSQL & toDecDBString(28) & ", "
                                sSQL = sSQL & toDecDBString(41) & ", "
                                sSQL = sSQL & toDecDBString(91) & ", "

                            Case "Botsuana"

                                sSQL = sSQL & toDecDBString(31) & ", "
                                sSQL = sSQL & toDecDBString(31) & ", "
                                sSQL = sSQL & toDecDBString(46) & ", "
                                sSQL = sSQL & toDecDBString(176) & ", "

                            Case "Burundi"

                                sSQL = sSQL & toDecDBString(24) & ", "
                                sSQL = sSQL & toDecDBString(24) & ", "
                                sSQL = sSQL & toDecDBString(36) & ", "
                                sSQL = sSQL & toDecDBString(138) & ", "

                            Case "Chile"

                                sSQL = sSQL & toDecDBString(29) & ", "
                                sSQL = sSQL & toDecDBString(29) & ", "
                                sSQL = sSQL & toDecDBString(44) & ", "
                                sSQL = sSQL & toDecDBString(154) & ", "

                            Case "China"

                                sSQL = sSQL & toDecDBString(32) & ", "
                                sSQL = sSQL & toDecDBString(32) & ", "
                                sSQL = sSQL & toDecDBString(48) & ", "
                                sSQL = sSQL & toDecDBString(112) & ", "

                            Case "China - Chengdu"

                                sSQL = sSQL & toDecDBString(28) & ", "
                                sSQL = sSQL & toDecDBString(28) & ", "
                                sSQL = sSQL & toDecDBString(41) & ", "
                                sSQL = sSQL & toDecDBString(131) & ", "

                            Case "China - Kanton"

                                sSQL = sSQL & toDecDBString(24) & ", "
                                sSQL = sSQL & toDecDBString(24) & ", "
                                sSQL = sSQL & toDecDBString(36) & ", "
                                sSQL = sSQL & toDecDBString(150) & ", "

                            Case "China - Peking"

                                sSQL = sSQL & toDecDBString(20) & ", "
                                sSQL = sSQL & toDecDBString(20) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(185) & ", "

                            Case "China - Shanghai"

                                sSQL = sSQL & toDecDBString(39) & ", "
                                sSQL = sSQL & toDecDBString(39) & ", "
                                sSQL = sSQL & toDecDBString(58) & ", "
                                sSQL = sSQL & toDecDBString(217) & ", "

                            Case "Côte d' Ivoire (Elfenbeinküste)"

                                sSQL = sSQL & toDecDBString(40) & ", "
                                sSQL = sSQL & toDecDBString(40) & ", "
                                sSQL = sSQL & toDecDBString(59) & ", "
                                sSQL = sSQL & toDecDBString(166) & ", "

                            Case "Gambia"

                                sSQL = sSQL & toDecDBString(27) & ", "
                                sSQL = sSQL & toDecDBString(27) & ", "
                                sSQL = sSQL & toDecDBString(40) & ", "
                                sSQL = sSQL & toDecDBString(161) & ", "

                            Case "Großbritannien - Edinburgh"

                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(45) & ", "
                                sSQL = sSQL & toDecDBString(115) & ", "

                            Case "Irland"

                                sSQL = sSQL & toDecDBString(39) & ", "
                                sSQL = sSQL & toDecDBString(39) & ", "
                                sSQL = sSQL & toDecDBString(58) & ", "
                                sSQL = sSQL & toDecDBString(129) & ", "

                            Case "Israel - Tel Aviv"

                                sSQL = sSQL & toDecDBString(44) & ", "
                                sSQL = sSQL & toDecDBString(44) & ", "
                                sSQL = sSQL & toDecDBString(66) & ", "
                                sSQL = sSQL & toDecDBString(190) & ", "

                            Case "Kamerun - Jaunde"

                                sSQL = sSQL & toDecDBString(33) & ", "
                                sSQL = sSQL & toDecDBString(33) & ", "
                                sSQL = sSQL & toDecDBString(50) & ", "
                                sSQL = sSQL & toDecDBString(180) & ", "

                            Case "Kenia"

                                sSQL = sSQL & toDecDBString(34) & ", "
                                sSQL = sSQL & toDecDBString(34) & ", "
                                sSQL = sSQL & toDecDBString(51) & ", "
                                sSQL = sSQL & toDecDBString(219) & ", "

                            Case "Kongo"

                                sSQL = sSQL & toDecDBString(41) & ", "
                                sSQL = sSQL & toDecDBString(41) & ", "
                                sSQL = sSQL & toDecDBString(62) & ", "
                                sSQL = sSQL & toDecDBString(215) & ", "

                            Case "Korea, Republik"

                                sSQL = sSQL & toDecDBString(32) & ", "
                                sSQL = sSQL & toDecDBString(32) & ", "
                                sSQL = sSQL & toDecDBString(48) & ", "
                                sSQL = sSQL & toDecDBString(108) & ", "

                            Case "Kuwait"

                                sSQL = sSQL & toDecDBString(37) & ", "
                                sSQL = sSQL & toDecDBString(37) & ", "
                                sSQL = sSQL & toDecDBString(56) & ", "
                                sSQL = sSQL & toDecDBString(241) & ", "

                            Case "Liechtenstein"

                                sSQL = sSQL & toDecDBString(37) & ", "
                                sSQL = sSQL & toDecDBString(37) & ", "
                                sSQL = sSQL & toDecDBString(56) & ", "
                                sSQL = sSQL & toDecDBString(190) & ", "

                            Case "Malawi - Blantyre"

                                sSQL = sSQL & toDecDBString(32) & ", "
                                sSQL = sSQL & toDecDBString(32) & ", "
                                sSQL = sSQL & toDecDBString(47) & ", "
                                sSQL = sSQL & toDecDBString(123) & ", "

                            Case "Nepal"

                                sSQL = sSQL & toDecDBString(24) & ", "
                                sSQL = sSQL & toDecDBString(24) & ", "
                                sSQL = sSQL & toDecDBString(36) & ", "
                                sSQL = sSQL & toDecDBString(126) & ", "

                            Case "Niger"

                                sSQL = sSQL & toDecDBString(28) & ", "
                                sSQL = sSQL & toDecDBString(28) & ", "
                                sSQL = sSQL & toDecDBString(42) & ", "
                                sSQL = sSQL & toDecDBString(131) & ", "

                            Case "Nigeria - Lagos"

                                sSQL = sSQL & toDecDBString(31) & ", "
                                sSQL = sSQL & toDecDBString(31) & ", "
                                sSQL = sSQL & toDecDBString(46) & ", "
                                sSQL = sSQL & toDecDBString(182) & ", "

                            Case "Österreich - Wien"

                                sSQL = sSQL & toDecDBString(27) & ", "
                                sSQL = sSQL & toDecDBString(27) & ", "
                                sSQL = sSQL & toDecDBString(40) & ", "
                                sSQL = sSQL & toDecDBString(108) & ", "

                            Case "Portugal - Lissabon"

                                sSQL = sSQL & toDecDBString(24) & ", "
                                sSQL = sSQL & toDecDBString(24) & ", "
                                sSQL = sSQL & toDecDBString(36) & ", "
                                sSQL = sSQL & toDecDBString(102) & ", "

                            Case "Rumänien"

                                sSQL = sSQL & toDecDBString(18) & ", "
                                sSQL = sSQL & toDecDBString(18) & ", "
                                sSQL = sSQL & toDecDBString(27) & ", "
                                sSQL = sSQL & toDecDBString(89) & ", "

                            Case "Rumänien - Bukarest"

                                sSQL = sSQL & toDecDBString(21) & ", "
                                sSQL = sSQL & toDecDBString(21) & ", "
                                sSQL = sSQL & toDecDBString(32) & ", "
                                sSQL = sSQL & toDecDBString(92) & ", "

                            Case "Schweiz"

                                sSQL = sSQL & toDecDBString(43) & ", "
                                sSQL = sSQL & toDecDBString(43) & ", "
                                sSQL = sSQL & toDecDBString(64) & ", "
                                sSQL = sSQL & toDecDBString(180) & ", "

                            ' This case repeats the amounts of the plain Schweiz case. A new rate
                            ' for one of them has to be entered separately here.
                            Case "Schweiz - Bern"

                                sSQL = sSQL & toDecDBString(43) & ", "
                                sSQL = sSQL & toDecDBString(43) & ", "
                                sSQL = sSQL & toDecDBString(64) & ", "
                                sSQL = sSQL & toDecDBString(180) & ", "

                            Case "Schweiz - Genf"

                                sSQL = sSQL & toDecDBString(44) & ", "
                                sSQL = sSQL & toDecDBString(44) & ", "
                                sSQL = sSQL & toDecDBString(66) & ", "
                                sSQL = sSQL & toDecDBString(186) & ", "

                            Case "Senegal"

                                sSQL = sSQL & toDecDBString(28) & ", "
                                sSQL = sSQL & toDecDBString(28) & ", "
                                sSQL = sSQL & toDecDBString(42) & ", "
                                sSQL = sSQL & toDecDBString(190) & ", "

                            Case "Vereinigte Arabische Emirate - Dubai"

                                sSQL = sSQL & toDecDBString(44) & ", "
                                sSQL = sSQL & toDecDBString(44) & ", "
                                sSQL = sSQL & toDecDBString(65) & ", "
                                sSQL = sSQL & toDecDBString(156) & ", "

                            ' This case and the seven after it, down to Suriname, all use the same
                            ' four amounts. A change for one country has to be made in its own
                            ' case.
                            Case "Antigua und Barbuda"

                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(45) & ", "
                                sSQL = sSQL & toDecDBString(177) & ", "

                            Case "Dominica"

                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(45) & ", "
                                sSQL = sSQL & toDecDBString(177) & ", "

                            Case "Grenada"

                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(45) & ", "
                                sSQL = sSQL & toDecDBString(177) & ", "

                            Case "Guyana"

                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(45) & ", "
                                sSQL = sSQL & toDecDBString(177) & ", "

                            Case "St. Kitts und Nevis"

                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(45) & ", "
                                sSQL = sSQL & toDecDBString(177) & ", "

                            Case "St. Lucia"

                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(45) & ", "
                                sSQL = sSQL & toDecDBString(177) & ", "

                            Case "St. Vincent u. Grenadinen"

                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(45) & ", "
                                sSQL = sSQL & toDecDBString(177) & ", "

                            Case "Suriname"

                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(30) & ", "
                                sSQL = sSQL & toDecDBString(45) & ", "
                                sSQL = sSQL & toDecDBString(177) & ", "

                            Case "Mikronesien"

                                sSQL = sSQL & toDecDBString(22) & ", "
                                sSQL = sSQL & toDecDBString(22) & ", "
                                sSQL = sSQL & toDecDBString(33) & ", "
                                sSQL = sSQL & toDecDBString(116) & ", "

                            ' One case covers six country names that all get the same four
                            ' amounts, because VB checks each listed string against the name.
                            Case "Bahamas", "Irak", "Komoren", "Liberia", "Somalia", "Swasiland"

                                sSQL = sSQL & toDecDBString(32) & ", "
                                sSQL = sSQL & toDecDBString(32) & ", "
                                sSQL = sSQL & toDecDBString(47) & ", "
                                sSQL = sSQL & toDecDBString(130) & ", "

                            ' Countries with no rate change keep their four 2020 amounts, passed
                            ' through toDecDBString just like the literal values.
                            Case Else

                                sSQL = sSQL & toDecDBString(row.Item("Verpflegungspauschale1")) & ", "
                                sSQL = sSQL & toDecDBString(row.Item("Verpflegungspauschale2")) & ", "
                                sSQL = sSQL & toDecDBString(row.Item("Verpflegungspauschale3")) & ", "
                                sSQL = sSQL & toDecDBString(row.Item("Übernachtungspauschale")) & ", "

                        End Select

                        ' These three columns are copied from the 2020 row for every country,
                        ' including the listed ones. This is why the 2020 query selects all of
                        ' Pauschalen's columns.
                        sSQL = sSQL & toDecDBString(row.Item("Verpflegungspauschale4")) & ", "
                        sSQL = sSQL & toDecDBString(row.Item("Verpflegungspauschale5")) & ", "
                        ' No trailing comma is added here because this is the last value, and the
                        ' closing parenthesis follows.
                        sSQL = sSQL & toDecDBString(row.Item("AbzugFrühstück"))
                        sSQL = sSQL & ")"

                        cmd.CommandText = sSQL
                        ' The loop stops at the first failed insert. The inserts run in one
                        ' transaction, so rows inserted before the failure are rolled back below
                        ' and a later run starts again from the 2021 check.
                        bRetVal = comExecute(cmd)
                        If bRetVal = False Then
                            Exit For
                        End If

                    Next

                End If

                ' This runs only if every country insert succeeded. If comExecute reports False
                ' for this fixed row, bRetVal turns False and the rollback below also discards all
                ' the 2021 Pauschalen rows inserted in the loop.
                If bRetVal = True Then
                    ' Eintrag hinzufuegen
                    sSQL = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (15, '01/01/2021', 1.83, 3.47, 3.47)"
                    cmd.CommandText = sSQL
                    bRetVal = comExecute(cmd)
                End If

                ' Committing or rolling back here, in one place, keeps the two tables in step:
                ' either both get their 2021 data or neither does.
                If bRetVal = True Then
                    cmd.Transaction.Commit()
                Else
                    cmd.Transaction.Rollback()
                End If

            Else
                ' Data that is already present counts as success, so a repeated run of the setup
                ' passes this step without writing anything.
                bRetVal = True
            End If


            ' Any error from disposing the command is swallowed, so that it cannot turn a
            ' completed update into a failure.
            Try
                cmd.Dispose()
            Catch
            End Try
            Return bRetVal

        Catch ex As System.Exception
            ' Any exception in the reads, inserts or commit is shown to the user under the
            ' update's title. The method then reports failure, and the Finally block still closes
            ' connPA.
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.1.14", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            connPA.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reads the 2021 rows with their country names, using the same join and order as the copy
    ''' step, and writes them to a file for checking. The function has no declared return type and
    ''' no Return statement, so it yields Nothing.
    ''' </summary>
    Public Function exportPauschalen()

        Dim cConnPA As String
        Dim sSQL As String
        cConnPA = "Provider=" + DBProvider + ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="

        ' The query is the 2020 source query with the date changed. The file therefore lists
        ' exactly the rows the update created, plus any other 2021 rows, sorted by country name.
        sSQL = "SELECT Länder.Name as LName,Pauschalen.*"
        sSQL = sSQL & " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
        sSQL = sSQL & " WHERE gültigab = #1/1/2021#"
        sSQL = sSQL & " ORDER BY Länder.Name"

        Dim dsActTab As New DataSet
        ' CreateDS opens its own connection from this string, so this method does not depend on
        ' the update having run in the same session.
        dsActTab = DBDaten.CreateDS(cConnPA & PhysPauschalen, sSQL)

        ' Only the first table is written, as XML, to a fixed path. An existing file at that path
        ' is replaced.
        dsActTab.Tables(0).WriteXml("C:\test.xml")

    End Function

End Class
