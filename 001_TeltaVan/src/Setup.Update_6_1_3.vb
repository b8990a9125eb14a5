' Copies each country's allowance rows forward to a new validity date and adds one matching row to
' the catering-allowance table, as one step of the database setup. The method checks whether rows
' for the new date already exist and does nothing if they do, so the step can run repeatedly.
' Otherwise it reads every existing row for the old date and writes a copy with the new date. For
' the countries listed, the copy gets new meal and lodging figures; for all others it keeps the
' old figures. All writes share one command and one transaction on a connection the method opens
' itself. The transaction is committed only if every insert succeeded.
Option Strict Off
Option Explicit On

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.Data.OleDb

Partial Public Class Setup

    ''' <summary>
    ''' Returns True when the update is applied or was already present, and False when an insert
    ''' reports failure or an exception is caught. Work stops at the first failure, so the remaining
    ''' steps are skipped and the transaction is rolled back.
    ''' </summary>
    Private Function Update_6_1_3(ByRef conn As System.Data.OleDb.OleDbConnection) As Boolean
        ' The step label is stored and DoEvents processes pending window messages, so the form can
        ' repaint before the database work blocks the UI thread.
        cSetVers = "Update 6.1.3..."
        Application.DoEvents()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Only the prefix ends in "Data Source=". The file path is appended separately, both here
        ' and in each CreateDS call, so the reads and the writes target the same allowance
        ' database file.
        Dim myConnectionString As String = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="
        Dim myConnection As New System.Data.OleDb.OleDbConnection
        ' Daten.PhysPauschalen supplies the database file path, and the connection must be open
        ' before BeginTransaction can be called on it.
        myConnection.ConnectionString = myConnectionString & Daten.PhysPauschalen
        myConnection.Open()

        Try
            Dim myCommand As New System.Data.OleDb.OleDbCommand
            ' myExecute carries the success state through the whole method. Each guarded step runs
            ' only while it is still True, and its final value decides between commit and
            ' rollback.
            Dim myExecute As Boolean = True
            Dim cSQL As String
            Dim myDS As New System.Data.DataSet
            myCommand.Connection = myConnection
            ' In ADO.NET, once a local transaction is pending, any command executed on that
            ' connection must have its Transaction property set to it, or execution throws. That
            ' is why the command is linked right after BeginTransaction, before any insert runs.
            Dim myTransaction As System.Data.OleDb.OleDbTransaction = myConnection.BeginTransaction()
            myCommand.Transaction = myTransaction

            ' This existence check makes the step repeatable: any row already carrying the new
            ' validity date means the copy was done before, so control goes to the Else branch.
            cSQL = "SELECT * FROM Pauschalen WHERE gültigab = #1/1/2018#"
            myDS = CreateDS(myConnectionString & Daten.PhysPauschalen, cSQL)

            ' No rows for the new date means the copy has not run yet, so the old-date rows are
            ' read and inserted with the new date.
            If myDS.Tables(0).Rows.Count = 0 Then
                myDS.Clear()
                myDS.Dispose()

                ' The check's DataSet is cleared and disposed, then replaced by a fresh one that
                ' the join query below fills.
                myDS = New DataSet
                ' myExecute is still True at this point, so this block always runs. The guard
                ' follows the same step pattern as the later inserts.
                If myExecute Then
                    ' Pauschalen die bei den einzelnen Ländern nicht geändert wurden.
                    cSQL = "SELECT Länder.Name as LName,Pauschalen.*"
                    ' The inner join supplies the country name that the Select Case below matches
                    ' on. A Pauschalen row whose LandID has no Länder row is left out of the
                    ' result, so it gets no copy.
                    cSQL += " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
                    cSQL += " WHERE gültigab = #1/1/2017#"
                    ' Sorting by name only sets the order in which the inserts run. Each old row
                    ' produces exactly one new row either way.
                    cSQL += " ORDER BY Länder.Name"
                    myDS = CreateDS(myConnectionString & Daten.PhysPauschalen, cSQL)

                    ' Each row from the old validity date becomes one INSERT statement, built as
                    ' text and executed before the next row is read.
                    For Each dRow As DataRow In myDS.Tables(0).Rows
                        ' The column order here must match the value order built below: date,
                        ' LandID, the three meal allowances, lodging, then the remaining two meal
                        ' columns and the breakfast deduction.
                        cSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        cSQL += " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        cSQL += " VALUES (#1/1/2018#, "
                        ' LandID is concatenated as it is. With Option Strict Off, the Object
                        ' value from the row is converted to text by late binding.
                        cSQL += dRow("LandID") & ","

                        ' The country name selects new figures for the first four value columns:
                        ' meal allowances 1 to 3, then lodging. A name must equal a Case string to
                        ' match, so any name not listed falls through to Case Else and keeps its
                        ' old figures.
                        Select Case dRow("LName")
                            ' For example, an Ägypten row appends 28, 28, 41 and 125, each
                            ' formatted by toDecDBString and followed by ", ". That leaves the
                            ' statement ready for the three copied columns added after End Select.
                            Case "Ägypten"
                                cSQL += toDecDBString(28) & ", "
                                cSQL += toDecDBString(28) & ", "
                                cSQL += toDecDBString(41) & ", "
                                cSQL += toDecDBString(125) & ", "
                            Case "Australien"
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(51) & ", "
                                cSQL += toDecDBString(158) & ", "
                            Case "Australien - Canberra"
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(51) & ", "
                                cSQL += toDecDBString(158) & ", "
                            Case "Australien - Sydney"
                                cSQL += toDecDBString(45) & ", "
                                cSQL += toDecDBString(45) & ", "
                                cSQL += toDecDBString(68) & ", "
                                cSQL += toDecDBString(184) & ", "
                            Case "Belgien"
                                cSQL += toDecDBString(28) & ", "
                                cSQL += toDecDBString(28) & ", "
                                cSQL += toDecDBString(42) & ", "
                                cSQL += toDecDBString(135) & ", "
                            Case "Brasilien"
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(51) & ", "
                                cSQL += toDecDBString(84) & ", "
                            Case "Brasilien - Brasilia"
                                cSQL += toDecDBString(38) & ", "
                                cSQL += toDecDBString(38) & ", "
                                cSQL += toDecDBString(57) & ", "
                                cSQL += toDecDBString(127) & ", "
                            Case "Brasilien - Rio de Janeiro"
                                cSQL += toDecDBString(38) & ", "
                                cSQL += toDecDBString(38) & ", "
                                cSQL += toDecDBString(57) & ", "
                                cSQL += toDecDBString(145) & ", "
                            Case "Brasilien - Sao Paulo"
                                cSQL += toDecDBString(36) & ", "
                                cSQL += toDecDBString(36) & ", "
                                cSQL += toDecDBString(53) & ", "
                                cSQL += toDecDBString(132) & ", "
                            Case "Chile"
                                cSQL += toDecDBString(29) & ", "
                                cSQL += toDecDBString(29) & ", "
                                cSQL += toDecDBString(44) & ", "
                                cSQL += toDecDBString(187) & ", "
                            Case "Dänemark"
                                cSQL += toDecDBString(39) & ", "
                                cSQL += toDecDBString(39) & ", "
                                cSQL += toDecDBString(58) & ", "
                                cSQL += toDecDBString(143) & ", "
                            Case "Dominikanische Republik"
                                cSQL += toDecDBString(30) & ", "
                                cSQL += toDecDBString(30) & ", "
                                cSQL += toDecDBString(45) & ", "
                                cSQL += toDecDBString(147) & ", "
                            Case "Dschibuti"
                                cSQL += toDecDBString(44) & ", "
                                cSQL += toDecDBString(44) & ", "
                                cSQL += toDecDBString(65) & ", "
                                cSQL += toDecDBString(305) & ", "
                            Case "Finnland"
                                cSQL += toDecDBString(33) & ", "
                                cSQL += toDecDBString(33) & ", "
                                cSQL += toDecDBString(50) & ", "
                                cSQL += toDecDBString(136) & ", "
                            Case "Frankreich"
                                cSQL += toDecDBString(29) & ", "
                                cSQL += toDecDBString(29) & ", "
                                cSQL += toDecDBString(44) & ", "
                                cSQL += toDecDBString(115) & ", "
                            Case "Frankreich - Lyon"
                                cSQL += toDecDBString(36) & ", "
                                cSQL += toDecDBString(36) & ", "
                                cSQL += toDecDBString(53) & ", "
                                cSQL += toDecDBString(115) & ", "
                            Case "Frankreich - Marseille"
                                cSQL += toDecDBString(31) & ", "
                                cSQL += toDecDBString(31) & ", "
                                cSQL += toDecDBString(46) & ", "
                                cSQL += toDecDBString(101) & ", "
                            Case "Frankreich - Paris"
                                cSQL += toDecDBString(39) & ", "
                                cSQL += toDecDBString(39) & ", "
                                cSQL += toDecDBString(58) & ", "
                                cSQL += toDecDBString(152) & ", "
                            Case "Frankreich - Straßburg"
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(51) & ", "
                                cSQL += toDecDBString(96) & ", "
                            Case "Georgien"
                                cSQL += toDecDBString(24) & ", "
                                cSQL += toDecDBString(24) & ", "
                                cSQL += toDecDBString(35) & ", "
                                cSQL += toDecDBString(88) & ", "
                            Case "Guinea"
                                cSQL += toDecDBString(31) & ", "
                                cSQL += toDecDBString(31) & ", "
                                cSQL += toDecDBString(46) & ", "
                                cSQL += toDecDBString(118) & ", "
                            Case "Haiti"
                                cSQL += toDecDBString(39) & ", "
                                cSQL += toDecDBString(39) & ", "
                                cSQL += toDecDBString(58) & ", "
                                cSQL += toDecDBString(130) & ", "
                            Case "Iran"
                                cSQL += toDecDBString(22) & ", "
                                cSQL += toDecDBString(22) & ", "
                                cSQL += toDecDBString(33) & ", "
                                cSQL += toDecDBString(196) & ", "
                            Case "Israel - Tel Aviv"
                                cSQL += toDecDBString(37) & ", "
                                cSQL += toDecDBString(37) & ", "
                                cSQL += toDecDBString(56) & ", "
                                cSQL += toDecDBString(191) & ", "
                            Case "Japan - Tokio"
                                cSQL += toDecDBString(44) & ", "
                                cSQL += toDecDBString(44) & ", "
                                cSQL += toDecDBString(66) & ", "
                                cSQL += toDecDBString(233) & ", "
                            Case "Kamerun - Jaunde"
                                cSQL += toDecDBString(33) & ", "
                                cSQL += toDecDBString(33) & ", "
                                cSQL += toDecDBString(50) & ", "
                                cSQL += toDecDBString(180) & ", "
                            Case "Kanada"
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(47) & ", "
                                cSQL += toDecDBString(134) & ", "
                            Case "Kanada - Ottawa"
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(47) & ", "
                                cSQL += toDecDBString(142) & ", "
                            Case "Kanada - Toronto"
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(51) & ", "
                                cSQL += toDecDBString(161) & ", "
                            Case "Kanada - Vancouver"
                                cSQL += toDecDBString(33) & ", "
                                cSQL += toDecDBString(33) & ", "
                                cSQL += toDecDBString(50) & ", "
                                cSQL += toDecDBString(140) & ", "
                            Case "Kuba"
                                cSQL += toDecDBString(31) & ", "
                                cSQL += toDecDBString(31) & ", "
                                cSQL += toDecDBString(46) & ", "
                                cSQL += toDecDBString(228) & ", "
                            Case "Laos"
                                cSQL += toDecDBString(22) & ", "
                                cSQL += toDecDBString(22) & ", "
                                cSQL += toDecDBString(33) & ", "
                                cSQL += toDecDBString(96) & ", "
                            ' One Case lists several country names that all receive the same four
                            ' figures, so changing these values affects every name in the list.
                            Case "Luxemburg", "Bahamas", "Irak", "Komoren", "Somalia", "Swasiland"
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(47) & ", "
                                cSQL += toDecDBString(130) & ", "
                            Case "Madagaskar"
                                cSQL += toDecDBString(23) & ", "
                                cSQL += toDecDBString(23) & ", "
                                cSQL += toDecDBString(34) & ", "
                                cSQL += toDecDBString(87) & ", "
                            Case "Malawi - Blantyre"
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(47) & ", "
                                cSQL += toDecDBString(123) & ", "
                            Case "Malediven"
                                cSQL += toDecDBString(35) & ", "
                                cSQL += toDecDBString(35) & ", "
                                cSQL += toDecDBString(52) & ", "
                                cSQL += toDecDBString(170) & ", "
                            Case "Mauritius"
                                cSQL += toDecDBString(36) & ", "
                                cSQL += toDecDBString(36) & ", "
                                cSQL += toDecDBString(54) & ", "
                                cSQL += toDecDBString(220) & ", "
                            Case "Mazedonien"
                                cSQL += toDecDBString(20) & ", "
                                cSQL += toDecDBString(20) & ", "
                                cSQL += toDecDBString(29) & ", "
                                cSQL += toDecDBString(95) & ", "
                            Case "Mongolei"
                                cSQL += toDecDBString(18) & ", "
                                cSQL += toDecDBString(18) & ", "
                                cSQL += toDecDBString(27) & ", "
                                cSQL += toDecDBString(92) & ", "
                            Case "Neuseeland"
                                cSQL += toDecDBString(37) & ", "
                                cSQL += toDecDBString(37) & ", "
                                cSQL += toDecDBString(56) & ", "
                                cSQL += toDecDBString(153) & ", "
                            Case "Niger"
                                cSQL += toDecDBString(28) & ", "
                                cSQL += toDecDBString(28) & ", "
                                cSQL += toDecDBString(41) & ", "
                                cSQL += toDecDBString(89) & ", "
                            Case "Norwegen"
                                cSQL += toDecDBString(53) & ", "
                                cSQL += toDecDBString(53) & ", "
                                cSQL += toDecDBString(80) & ", "
                                cSQL += toDecDBString(182) & ", "
                            Case "Paraguay"
                                cSQL += toDecDBString(25) & ", "
                                cSQL += toDecDBString(25) & ", "
                                cSQL += toDecDBString(38) & ", "
                                cSQL += toDecDBString(108) & ", "
                            Case "Portugal"
                                cSQL += toDecDBString(24) & ", "
                                cSQL += toDecDBString(24) & ", "
                                cSQL += toDecDBString(36) & ", "
                                cSQL += toDecDBString(102) & ", "
                            Case "Russland - Moskau (Gäste-Whg. der deut. Botschaft)"
                                cSQL += toDecDBString(20) & ", "
                                cSQL += toDecDBString(20) & ", "
                                cSQL += toDecDBString(30) & ", "
                                cSQL += toDecDBString(110) & ", "
                            Case "Sri Lanka"
                                cSQL += toDecDBString(28) & ", "
                                cSQL += toDecDBString(28) & ", "
                                cSQL += toDecDBString(42) & ", "
                                cSQL += toDecDBString(100) & ", "
                            Case "Tonga"
                                cSQL += toDecDBString(26) & ", "
                                cSQL += toDecDBString(26) & ", "
                                cSQL += toDecDBString(39) & ", "
                                cSQL += toDecDBString(94) & ", "
                            Case "Tschad"
                                cSQL += toDecDBString(43) & ", "
                                cSQL += toDecDBString(43) & ", "
                                cSQL += toDecDBString(64) & ", "
                                cSQL += toDecDBString(163) & ", "
                            Case "Tunesien"
                                cSQL += toDecDBString(27) & ", "
                                cSQL += toDecDBString(27) & ", "
                                cSQL += toDecDBString(40) & ", "
                                cSQL += toDecDBString(115) & ", "
                            Case "Venezuela"
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(32) & ", "
                                cSQL += toDecDBString(47) & ", "
                                cSQL += toDecDBString(120) & ", "
                            Case "Weißrussland"
                                cSQL += toDecDBString(13) & ", "
                                cSQL += toDecDBString(13) & ", "
                                cSQL += toDecDBString(20) & ", "
                                cSQL += toDecDBString(98) & ", "
                            ' Countries without a new rate keep the first four values of their old
                            ' row. The copy differs from the old row only in its validity date.
                            Case Else
                                cSQL += toDecDBString(dRow("Verpflegungspauschale1")) & ", "
                                cSQL += toDecDBString(dRow("Verpflegungspauschale2")) & ", "
                                cSQL += toDecDBString(dRow("Verpflegungspauschale3")) & ", "
                                cSQL += toDecDBString(dRow("Übernachtungspauschale")) & ", "
                        End Select

                        ' The last three columns are always copied from the old row, whichever
                        ' Case matched. The breakfast deduction has no trailing separator because
                        ' it is the final value before the closing parenthesis.
                        cSQL += toDecDBString(dRow("Verpflegungspauschale4")) & ", "
                        cSQL += toDecDBString(dRow("Verpflegungspauschale5")) & ", "
                        cSQL += toDecDBString(dRow("AbzugFrühstück"))
                        cSQL += ")"
                        myCommand.CommandText = cSQL

                        ' comExecute reports success as a Boolean. The first False ends the loop,
                        ' leaving myExecute False, which skips the catering insert and leads to a
                        ' rollback.
                        myExecute = comExecute(myCommand)
                        If Not myExecute Then
                            Exit For
                        End If

                    Next
                End If

                ' The catering-allowance row is written only after all allowance copies succeeded.
                ' It is reached only when the existence check found no new-date rows, so it shares
                ' that check and is not inserted twice.
                If myExecute Then
                    ' This statement writes the date as a quoted string, while the allowance
                    ' inserts use #...# literals. Its Id and amounts are fixed values.
                    cSQL = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (12, '01/01/2018', 1.73, 3.23, 3.23)"

                    ' Reusing myCommand keeps this insert in the same transaction as the allowance
                    ' copies, so a rollback also removes it.
                    myCommand.CommandText = cSQL
                    myExecute = comExecute(myCommand)
                End If

            Else
                ' Rows for the new date already exist, so nothing is written and the step counts
                ' as successful. The commit below then finishes an empty transaction.
                myExecute = True
            End If

            ' The inserts run in one transaction, so a failure leaves no 2018 rows behind and a
            ' later run adds them all.
            If myExecute Then
                ' Committing only when every guarded step succeeded keeps the allowance copies and
                ' the catering row together: either all are stored or none is.
                myTransaction.Commit()
            Else
                myTransaction.Rollback()
            End If

            ' Any error while disposing the command is swallowed. The outcome is already settled
            ' by the commit or rollback and must not be turned into an exception.
            Try
                myCommand.Dispose()
            Catch 'ignore
            End Try
            ' Returning from inside the Try still runs the Finally block, so the connection is
            ' released on the success path as well.
            Return myExecute

        Catch myException As System.Exception
            ' Any exception, including one from the check query, the join query or the commit, is
            ' shown to the user in an error dialog titled with this step, and the method reports
            ' failure.
            XtraMessageBox.Show(myException.Message.ToString, "Update 6.1.3", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' The connection is disposed on every path, whether the method returns normally or
            ' through the exception handler.
            myConnection.Dispose()
        End Try
    End Function

End Class
