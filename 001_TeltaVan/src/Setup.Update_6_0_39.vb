#Region "Imports"
Imports Microsoft.VisualBasic
Imports System
Imports System.Configuration.Install
Imports System.Data
Imports System.Data.Odbc
Imports System.Windows.Forms.Application
Imports System.Data.CommandType
Imports System.Security.Cryptography
Imports System.Resources
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.Drawing
Imports System.Windows.Forms

Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.BandedGrid

Imports Shell32
Imports System.Web

Imports ADODB
#End Region

Partial Public Class Setup

#Region "accounting Updates"
    ''' <summary>
    ''' Runs the 6.0.39 allowance update on the Pauschalen database. It returns True when every step
    ''' succeeded, or when the update had already been applied. Any exception is shown in a message
    ''' box and yields False. All statements here run on connPauschal, which is opened on
    ''' PhysPauschalen.
    ''' </summary>
    Private Function Update_6_0_39(ByRef conn As OleDb.OleDbConnection) As Boolean
        ' cSetVers is given the label of this step before DoEvents runs and before the first
        ' connection to the Pauschalen database is opened.
        cSetVers = "Update 6.0.39..."
        ' DoEvents handles pending window messages before the long, blocking database work starts,
        ' so the form can repaint first.
        Application.DoEvents()
        ' The wait cursor is set before the connection is opened. It therefore covers the Open as
        ' well as every lookup, rename and insert that follows in this function.
        Cursor.Current = Cursors.WaitCursor

        ' connPauschal is replaced by a new object at the top of every lookup loop below, so at
        ' any moment it refers to the most recently opened connection. Older objects are only
        ' closed, and the Finally block disposes the one held at the end.
        Dim connPauschal As OleDb.OleDbConnection
        ' strConnPauschal keeps only the prefix, without a path, so that each reopen and each
        ' CreateDS call can rebuild the full string by appending PhysPauschalen.
        Dim strConnPauschal As String

        ' This string stops at "Data Source=" and is not usable by itself. Every use appends
        ' PhysPauschalen, both for connPauschal and for the string handed to CreateDS.
        strConnPauschal = "Provider=" & DBProvider & _
                                      ";Jet OLEDB:Database Password=" & "<DB_PASSWORD>" & _
                                    ";Data Source="
        ' This connection only carries the commands. Every read goes through CreateDS, which is
        ' given the full connection string separately.
        connPauschal = New OleDb.OleDbConnection
        ' The full string is the prefix followed by PhysPauschalen. The same concatenation is
        ' repeated for every reopen and every CreateDS call, so the commands and the reads always
        ' name the same database file.
        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
        ' This first Open comes before the Try. An exception here goes straight to the caller: no
        ' message box is shown, the Catch does not assign False, and the Finally that disposes
        ' connPauschal does not run.
        connPauschal.Open()

        ' result starts as False, the Boolean default. Every path that reaches the return assigns
        ' it first, either from comExecute or from the Else branch of the guard.
        Dim result As Boolean
        ' cmd is created once inside the Try and then recreated in each lookup loop. Its
        ' CommandText is set only just before each comExecute call, so the SELECT strings kept in
        ' strSQL are never run through it.
        Dim cmd As OleDb.OleDbCommand
        Dim strSQL As String
        ' row is the loop variable of the carry-forward loop at the end, which walks the joined
        ' 2014 rows one at a time.
        Dim row As DataRow
        ' myData always holds the result of the most recent CreateDS query. Between blocks it is
        ' cleared, disposed and replaced, so a block never reads the previous block's rows.
        Dim myData As DataSet

        Try

            ' This first command serves the two renames. Each later block builds its own command
            ' inside its lookup loop, on a connection opened in that loop.
            cmd = New OleDb.OleDbCommand
            myData = New DataSet
            cmd.Connection = connPauschal
            ' This is the guard for the whole update. The name searched for here is the one LandID
            ' 22 receives below, so once any row holds it, the Else branch returns True without
            ' touching the database. If a run renamed the rows and then failed later, it is not
            ' retried on the next start.
            strSQL = "SELECT * FROM Länder WHERE Name = 'Bosnien und Herzegowina'"
            ' CreateDS receives the full connection string rather than connPauschal, so this guard
            ' read does not go through the connection opened above.
            myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
            ' An empty Tables(0) means no Länder row carries the target name yet. Only in that
            ' case does any statement of the update run.
            If myData.Tables(0).Rows.Count = 0 Then


                ' The guard's DataSet is emptied, disposed and replaced before the renames run.
                ' Neither rename reads it.
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                ' The renames select rows by LandID, not by name, so they apply to whatever names
                ' rows 22 and 182 currently hold.
                strSQL = "UPDATE Länder SET Name = 'Bosnien und Herzegowina' WHERE LandID = 22"

                ' Both renames reuse the command created before the guard query, which is still
                ' bound to the connection opened before the Try.
                cmd.CommandText = strSQL
                ' comExecute's Boolean result decides whether the Suriname rename and everything
                ' after it runs.
                result = comExecute(cmd)
                ' Each later step runs only if the previous one reported success. The first False
                ' from comExecute skips every remaining step and becomes the return value.
                ' Statements already executed stay in the database, because none of this runs
                ' inside a transaction.
                If result = True Then
                    ' The second rename targets LandID 182 whatever name it holds now. Once it has
                    ' run, the join in the carry-forward loop returns this row under 'Suriname',
                    ' so a 1/1/2014 rate for it reaches the Suriname Case.
                    strSQL = "UPDATE Länder SET Name = 'Suriname' WHERE LandID = 182"

                    cmd.CommandText = strSQL
                    result = comExecute(cmd)

                End If

                ' The first Edinburgh block runs only when both renames returned True from
                ' comExecute.
                If result = True Then
                    ' The row is read through CreateDS on its own connection string, while the
                    ' statements run on connPauschal. Each pass closes and reopens connPauschal
                    ' and builds a fresh command on it before querying again. The loop ends only
                    ' when the query returns the row, so this name must exist in Länder; the loop
                    ' has no other exit.
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Großbritannien - Edinburgh'"
                    ' Because this is Do … Loop While, the query runs at least once. Each pass
                    ' first replaces the connection and the command, so when the row is finally
                    ' found, cmd is bound to a connection opened just before that successful
                    ' query.
                    Do
                        ' On the first pass this closes the connection used by the renames. In
                        ' later blocks it closes the one left by the previous block. These older
                        ' objects are closed but not disposed.
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        ' An exception from this Open, or from any later reopen, leaves through
                        ' the outer Catch. The function then shows the message and returns False.
                        connPauschal.Open()
                        ' The old command is disposed before its replacement is made, so only one
                        ' command object is live after each pass.
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        ' The lookup reads through its own connection string, so whether it finds
                        ' the row does not depend on the state of connPauschal.
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    ' Values follow the column order: gültigAb, LandID, Verpflegungspauschale1, 2
                    ' and 3, Übernachtungspauschale, Verpflegungspauschale4,
                    ' Verpflegungspauschale5, AbzugFrühstück. For this row that gives 1/1/2015,
                    ' the found LandID, 38, 38, 42, 119, 0, 0 and 0.2.
                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    ' The column list is the same in every insert of this function. The values
                    ' appended after it must keep this order in each block and in the final loop.
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    ' #1/1/2015# is a Jet date literal. Such literals are read month first, which
                    ' makes no difference for 1 January but would for most other dates written
                    ' this way.
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    ' LandID is taken from the first row the query returned. If several Länder
                    ' rows carry this name, only that first one gets a 2015 rate.
                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    ' Each rate is passed through toDecDBString and its result is concatenated
                    ' into the statement. Here 38 and 38 go to Verpflegungspauschale1 and 2, 42 to
                    ' Verpflegungspauschale3 and 119 to Übernachtungspauschale.
                    strSQL = strSQL & toDecDBString(38) & ", "
                    strSQL = strSQL & toDecDBString(38) & ", "
                    strSQL = strSQL & toDecDBString(42) & ", "
                    strSQL = strSQL & toDecDBString(119) & ", "
                    ' Verpflegungspauschale4 and 5 are written as literal zeros, so their text
                    ' does not pass through toDecDBString.
                    strSQL = strSQL & "0, 0,"
                    ' The statement closes here with nine values for nine columns. Adding or
                    ' dropping a value without changing the column list breaks the INSERT.
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    ' The command text changes only now, after the lookup loop. The SELECT held in
                    ' strSQL before the loop was read by CreateDS and was never given to cmd.
                    cmd.CommandText = strSQL
                    ' This insert's result becomes the gate for the Tel Aviv block. A False leaves
                    ' the Edinburgh row in Pauschalen and skips every later block.
                    result = comExecute(cmd)
                End If
                ' myData is released after every block, whether or not that block's insert ran.
                ' The next block gets a new one from CreateDS.
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet

                If result = True Then
                    ' From here on, each block follows the pattern above. It waits for the named
                    ' Länder row, then inserts one 2015 row with its own four rates and the same
                    ' 0, 0, 0.2 at the end.
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Israel - Tel Aviv'"
                    ' Like every lookup loop here, this one exits only once CreateDS returns at
                    ' least one row, in this case for 'Israel - Tel Aviv'. Each pass reopens the
                    ' connection and rebuilds the command first.
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    ' The insert text is built only after the loop, from Rows(0) of the lookup
                    ' that succeeded.
                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    ' For Tel Aviv the nine values become #1/1/2015#, the found LandID, 40, 40,
                    ' 59, 175, 0, 0 and the toDecDBString text for 0.2.
                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    ' As in the first block, the first two rates go to Verpflegungspauschale1 and
                    ' 2, the third to Verpflegungspauschale3 and the fourth to
                    ' Übernachtungspauschale.
                    strSQL = strSQL & toDecDBString(40) & ", "
                    strSQL = strSQL & toDecDBString(40) & ", "
                    strSQL = strSQL & toDecDBString(59) & ", "
                    strSQL = strSQL & toDecDBString(175) & ", "
                    ' The two zeros are written as fixed text, while every other rate in this
                    ' statement comes from toDecDBString.
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    ' A False here skips the second Edinburgh block and every block after it. The
                    ' Edinburgh and Tel Aviv rows already written stay in Pauschalen.
                    result = comExecute(cmd)
                End If
                ' The Tel Aviv lookup's DataSet is released before the next lookup fills a new
                ' one.
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet

                ' This block repeats the first Edinburgh lookup and builds the same statement with
                ' 38, 38, 42 and 119. Unlike the other blocks, it runs the insert only after
                ' checking Pauschalen for an existing row.
                If result = True Then
                    ' The name matches the first block exactly, so the loop finds the same Länder
                    ' row and, through Rows(0), the same LandID as the first Edinburgh block.
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Großbritannien - Edinburgh'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        ' The reopen here gives cmd a fresh connection even when the insert below
                        ' is skipped, and the next block replaces it again.
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    ' The statement is assembled before the existence check, so the full text
                    ' exists whether or not the check lets it run.
                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "
                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(38) & ", "
                    strSQL = strSQL & toDecDBString(38) & ", "
                    strSQL = strSQL & toDecDBString(42) & ", "
                    strSQL = strSQL & toDecDBString(119) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    ' The check reads Pauschalen for a 1/1/2015 row with this LandID. After the
                    ' first Edinburgh block has succeeded, such a row exists and the count is
                    ' non-zero, so the insert is skipped. result keeps the True it had on entry,
                    ' and the following blocks still run.
                    If CreateDS(strConnPauschal & PhysPauschalen, "SELECT * FROM Pauschalen WHERE gültigAb = #1/1/2015# AND LandID = " & myData.Tables(0).Rows(0)("LandID")).Tables(0).Rows.Count = 0 Then
                        ' This point is reached only when no 1/1/2015 row for this LandID was
                        ' found.
                        cmd.CommandText = strSQL
                        result = comExecute(cmd)
                    End If
                End If
                ' The DataSet released here is the Länder lookup. The DataSet returned by the
                ' existence check is used only for its row count and is never stored in a
                ' variable.
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                ' 'Kamerun - Jaunde' gets 27, 27, 40 and 130 in the four rate columns, followed by
                ' the fixed 0, 0 and 0.2.
                If result = True Then
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Kamerun - Jaunde'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    ' LandID is concatenated from the DataRow field as it stands. It is the only
                    ' value in the list that passes through neither toDecDBString nor a literal.
                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(27) & ", "
                    strSQL = strSQL & toDecDBString(27) & ", "
                    strSQL = strSQL & toDecDBString(40) & ", "
                    strSQL = strSQL & toDecDBString(130) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    ' As in each block, this result alone decides whether the next block's lookup
                    ' loop is entered.
                    result = comExecute(cmd)
                End If
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                ' 'Malawi - Blantyre' gets 26, 26, 39 and 110. Its lookup is entered only when the
                ' Kamerun insert returned True.
                If result = True Then
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Malawi - Blantyre'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(26) & ", "
                    strSQL = strSQL & toDecDBString(26) & ", "
                    strSQL = strSQL & toDecDBString(39) & ", "
                    strSQL = strSQL & toDecDBString(110) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    result = comExecute(cmd)
                End If
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet

                ' 'Kirgisistan' gets 20, 20, 29 and 91, with the same fixed last three values as
                ' the other single-country blocks.
                If result = True Then
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Kirgisistan'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(20) & ", "
                    strSQL = strSQL & toDecDBString(20) & ", "
                    strSQL = strSQL & toDecDBString(29) & ", "
                    strSQL = strSQL & toDecDBString(91) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    result = comExecute(cmd)
                End If
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                ' 'Schweiz - Bern' gets 32, 32, 48 and 139. Its figures for Verpflegungspauschale3
                ' and Übernachtungspauschale differ from the five blocks that follow.
                If result = True Then
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Schweiz - Bern'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(48) & ", "
                    strSQL = strSQL & toDecDBString(139) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    result = comExecute(cmd)
                End If
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                If result = True Then
                    ' Bahamas, Irak, Komoren, Somalia and Swasiland each get 32, 32, 47 and 102 in
                    ' separate blocks. Changing the figures in one block leaves the other four
                    ' unchanged.
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Bahamas'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(47) & ", "
                    strSQL = strSQL & toDecDBString(102) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    result = comExecute(cmd)
                End If
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                If result = True Then
                    ' Irak's block starts only when the Bahamas insert succeeded. The chain then
                    ' continues through Komoren, Somalia and Swasiland in that fixed order, each
                    ' gated on the one before.
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Irak'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(47) & ", "
                    strSQL = strSQL & toDecDBString(102) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    result = comExecute(cmd)
                End If
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                If result = True Then
                    ' Komoren is reached only after the Bahamas and Irak inserts have both
                    ' returned True.
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Komoren'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(47) & ", "
                    strSQL = strSQL & toDecDBString(102) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    result = comExecute(cmd)
                End If
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                If result = True Then
                    ' Somalia's lookup loop, like the others, never exits while no Länder row
                    ' carries this exact name.
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Somalia'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(47) & ", "
                    strSQL = strSQL & toDecDBString(102) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    result = comExecute(cmd)
                End If
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                If result = True Then
                    ' Swasiland is the last single-country block. Its insert result becomes the
                    ' gate for the carry-forward loop below.
                    strSQL = "SELECT * FROM Länder WHERE Name = 'Swasiland'"
                    Do
                        connPauschal.Close()
                        connPauschal = New OleDb.OleDbConnection
                        connPauschal.ConnectionString = strConnPauschal & PhysPauschalen
                        connPauschal.Open()
                        cmd.Dispose()
                        cmd = New OleDb.OleDbCommand
                        cmd.Connection = connPauschal
                        myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)
                    Loop While myData.Tables(0).Rows.Count = 0

                    strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                    strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                    strSQL = strSQL & " VALUES (#1/1/2015#, "

                    strSQL = strSQL & myData.Tables(0).Rows(0)("LandID") & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(32) & ", "
                    strSQL = strSQL & toDecDBString(47) & ", "
                    strSQL = strSQL & toDecDBString(102) & ", "
                    strSQL = strSQL & "0, 0,"
                    strSQL = strSQL & toDecDBString(0.2) & ")"

                    cmd.CommandText = strSQL
                    result = comExecute(cmd)
                End If

                ' The last lookup's DataSet is released. The DataSet created right after it is
                ' replaced by the join result before anything reads it.
                myData.Clear()
                myData.Dispose()
                myData = Nothing
                myData = New DataSet
                ' The carry-forward runs only when both renames and every executed single-country
                ' insert returned True. The skipped Edinburgh repeat counts as success, because it
                ' leaves result unchanged.
                If result = True Then
                    ' Every country is carried forward from rows whose gültigAb is exactly 1
                    ' January 2014. A country whose latest rate starts on any other date gets no
                    ' 2015 row from this loop. The Länder name is aliased as LName so the Select
                    ' Case below can read it next to the Pauschalen columns, and LandID comes from
                    ' Pauschalen.*.
                    strSQL = "SELECT Länder.Name as LName,Pauschalen.*"
                    ' The INNER JOIN drops any Pauschalen row whose LandID has no matching Länder
                    ' row, so such a rate is not carried forward.
                    strSQL = strSQL & " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
                    ' The date filter is again a Jet literal, read month first. #1/1/2014# is
                    ' unambiguous for the same reason as the 2015 date in the inserts.
                    strSQL = strSQL & " WHERE gültigab = #1/1/2014#"
                    ' Rows are inserted in name order. That order only decides which countries are
                    ' already written when a failure stops the loop.
                    strSQL = strSQL & " ORDER BY Länder.Name"
                    ' This read is not wrapped in a Do loop. An empty result simply means the For
                    ' Each below does nothing, and result stays True from the Swasiland block.
                    myData = CreateDS(strConnPauschal & PhysPauschalen, strSQL)

                    ' Each joined 2014 row yields exactly one insert. A LandID with two rows dated
                    ' 1/1/2014 would therefore receive two 2015 rows.
                    For Each row In myData.Tables(0).Rows


                        ' The insert text is rebuilt from scratch on every pass, so nothing from
                        ' the previous country's statement carries over.
                        strSQL = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        strSQL = strSQL & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        strSQL = strSQL & " VALUES (#1/1/2015#, "
                        ' The value list opens with the date and this row's LandID. The four rates
                        ' from the Select Case follow, then the three columns copied further down.
                        strSQL = strSQL & row("LandID") & ","
                        ' Names listed here get new figures for the first four rate columns. A
                        ' name only matches when it equals the stored Länder entry. Any other
                        ' spelling falls through to Case Else and keeps the 2014 figures without
                        ' any error. A Case that lists a country together with one of its city
                        ' entries gives both the same rates.
                        Select Case row("LName")

                            ' Every Case must append exactly four values, each followed by ", ".
                            ' The statement depends on that separator when the copied columns are
                            ' appended after End Select.
                            Case "Äthiopien"
                                ' Example: for Äthiopien the statement so far reads VALUES
                                ' (#1/1/2015#, followed by its LandID and a comma, then 18, 18,
                                ' 27, 86. The three columns copied from the 2014 row follow.
                                strSQL = strSQL & toDecDBString(18) & ", "
                                strSQL = strSQL & toDecDBString(18) & ", "
                                strSQL = strSQL & toDecDBString(27) & ", "
                                strSQL = strSQL & toDecDBString(86) & ", "
                            Case "Argentinien"
                                strSQL = strSQL & toDecDBString(23) & ", "
                                strSQL = strSQL & toDecDBString(23) & ", "
                                strSQL = strSQL & toDecDBString(34) & ", "
                                strSQL = strSQL & toDecDBString(144) & ", "
                            Case "Armenien"
                                strSQL = strSQL & toDecDBString(16) & ", "
                                strSQL = strSQL & toDecDBString(16) & ", "
                                strSQL = strSQL & toDecDBString(23) & ", "
                                strSQL = strSQL & toDecDBString(63) & ", "
                            Case "Bangladesch"
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(111) & ", "
                            Case "Benin"
                                strSQL = strSQL & toDecDBString(27) & ", "
                                strSQL = strSQL & toDecDBString(27) & ", "
                                strSQL = strSQL & toDecDBString(40) & ", "
                                strSQL = strSQL & toDecDBString(101) & ", "
                            Case "Bosnien und Herzegowina"
                                ' This Case matches the name the first rename gave LandID 22. The
                                ' join runs after that rename, so it already returns the new name,
                                ' and LandID 22's 2014 rate receives these figures.
                                strSQL = strSQL & toDecDBString(12) & ", "
                                strSQL = strSQL & toDecDBString(12) & ", "
                                strSQL = strSQL & toDecDBString(18) & ", "
                                strSQL = strSQL & toDecDBString(73) & ", "
                            Case "Brunei (Darussalam)"
                                strSQL = strSQL & toDecDBString(32) & ", "
                                strSQL = strSQL & toDecDBString(32) & ", "
                                strSQL = strSQL & toDecDBString(48) & ", "
                                strSQL = strSQL & toDecDBString(106) & ", "
                            Case "Bulgarien"
                                strSQL = strSQL & toDecDBString(15) & ", "
                                strSQL = strSQL & toDecDBString(15) & ", "
                                strSQL = strSQL & toDecDBString(22) & ", "
                                strSQL = strSQL & toDecDBString(90) & ", "
                            Case "Burkina Faso"
                                strSQL = strSQL & toDecDBString(29) & ", "
                                strSQL = strSQL & toDecDBString(29) & ", "
                                strSQL = strSQL & toDecDBString(44) & ", "
                                strSQL = strSQL & toDecDBString(84) & ", "
                            Case "Côte d' Ivoire (Elfenbeinküste)"
                                ' The apostrophe belongs to a VB string that is compared in memory
                                ' with the Länder name. It never enters the SQL text, so it needs
                                ' no escaping here.
                                strSQL = strSQL & toDecDBString(34) & ", "
                                strSQL = strSQL & toDecDBString(34) & ", "
                                strSQL = strSQL & toDecDBString(51) & ", "
                                strSQL = strSQL & toDecDBString(146) & ", "
                            Case "Dänemark", "Dänemark - Kopenhagen"
                                ' Dänemark and its Kopenhagen entry both receive 40, 40, 60 and
                                ' 150. Each still gets its own insert with its own LandID and its
                                ' own copied last three columns.
                                strSQL = strSQL & toDecDBString(40) & ", "
                                strSQL = strSQL & toDecDBString(40) & ", "
                                strSQL = strSQL & toDecDBString(60) & ", "
                                strSQL = strSQL & toDecDBString(150) & ", "
                            Case "Dominikanische Republik"
                                strSQL = strSQL & toDecDBString(27) & ", "
                                strSQL = strSQL & toDecDBString(27) & ", "
                                strSQL = strSQL & toDecDBString(40) & ", "
                                strSQL = strSQL & toDecDBString(71) & ", "
                            Case "Estland"
                                strSQL = strSQL & toDecDBString(18) & ", "
                                strSQL = strSQL & toDecDBString(18) & ", "
                                strSQL = strSQL & toDecDBString(27) & ", "
                                strSQL = strSQL & toDecDBString(71) & ", "
                            Case "Gabun"
                                strSQL = strSQL & toDecDBString(41) & ", "
                                strSQL = strSQL & toDecDBString(41) & ", "
                                strSQL = strSQL & toDecDBString(62) & ", "
                                strSQL = strSQL & toDecDBString(278) & ", "
                            Case "Honduras"
                                strSQL = strSQL & toDecDBString(29) & ", "
                                strSQL = strSQL & toDecDBString(29) & ", "
                                strSQL = strSQL & toDecDBString(44) & ", "
                                strSQL = strSQL & toDecDBString(104) & ", "
                            Case "Indonesien"
                                strSQL = strSQL & toDecDBString(25) & ", "
                                strSQL = strSQL & toDecDBString(25) & ", "
                                strSQL = strSQL & toDecDBString(38) & ", "
                                strSQL = strSQL & toDecDBString(130) & ", "
                            Case "Island"
                                strSQL = strSQL & toDecDBString(32) & ", "
                                strSQL = strSQL & toDecDBString(32) & ", "
                                strSQL = strSQL & toDecDBString(47) & ", "
                                strSQL = strSQL & toDecDBString(108) & ", "
                            Case "Korea, Demokratische Volksrepublik"
                                strSQL = strSQL & toDecDBString(26) & ", "
                                strSQL = strSQL & toDecDBString(26) & ", "
                                strSQL = strSQL & toDecDBString(39) & ", "
                                strSQL = strSQL & toDecDBString(132) & ", "
                            Case "Kroatien"
                                strSQL = strSQL & toDecDBString(19) & ", "
                                strSQL = strSQL & toDecDBString(19) & ", "
                                strSQL = strSQL & toDecDBString(28) & ", "
                                strSQL = strSQL & toDecDBString(75) & ", "
                            Case "Lettland"
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(80) & ", "
                            Case "Litauen"
                                strSQL = strSQL & toDecDBString(16) & ", "
                                strSQL = strSQL & toDecDBString(16) & ", "
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(68) & ", "
                            Case "Mali"
                                strSQL = strSQL & toDecDBString(28) & ", "
                                strSQL = strSQL & toDecDBString(28) & ", "
                                strSQL = strSQL & toDecDBString(41) & ", "
                                strSQL = strSQL & toDecDBString(122) & ", "
                            Case "Malta"
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(45) & ", "
                                strSQL = strSQL & toDecDBString(112) & ", "
                            Case "Mexiko"
                                strSQL = strSQL & toDecDBString(28) & ", "
                                strSQL = strSQL & toDecDBString(28) & ", "
                                strSQL = strSQL & toDecDBString(41) & ", "
                                strSQL = strSQL & toDecDBString(141) & ", "
                            Case "Namibia"
                                strSQL = strSQL & toDecDBString(16) & ", "
                                strSQL = strSQL & toDecDBString(16) & ", "
                                strSQL = strSQL & toDecDBString(23) & ", "
                                strSQL = strSQL & toDecDBString(77) & ", "
                            Case "Nepal"
                                strSQL = strSQL & toDecDBString(19) & ", "
                                strSQL = strSQL & toDecDBString(19) & ", "
                                strSQL = strSQL & toDecDBString(28) & ", "
                                strSQL = strSQL & toDecDBString(86) & ", "
                            Case "Niederlande"
                                strSQL = strSQL & toDecDBString(31) & ", "
                                strSQL = strSQL & toDecDBString(31) & ", "
                                strSQL = strSQL & toDecDBString(46) & ", "
                                strSQL = strSQL & toDecDBString(119) & ", "
                            Case "Nigeria", "Nigeria - Lagos"
                                ' Nigeria and its Lagos entry share 42, 42, 63 and 255.
                                strSQL = strSQL & toDecDBString(42) & ", "
                                strSQL = strSQL & toDecDBString(42) & ", "
                                strSQL = strSQL & toDecDBString(63) & ", "
                                strSQL = strSQL & toDecDBString(255) & ", "
                            Case "Österreich", "Österreich - Wien"
                                ' Österreich and its Wien entry share 24, 24, 36 and 104.
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(36) & ", "
                                strSQL = strSQL & toDecDBString(104) & ", "
                            Case "Pakistan"
                                strSQL = strSQL & toDecDBString(18) & ", "
                                strSQL = strSQL & toDecDBString(18) & ", "
                                strSQL = strSQL & toDecDBString(27) & ", "
                                strSQL = strSQL & toDecDBString(68) & ", "
                            ' This city entry has its own Case with figures that differ from
                            ' "Pakistan". Only the city entries named in a shared Case inherit
                            ' their country's rates.
                            Case "Pakistan - Islamabad"
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(165) & ", "
                            Case "Peru"
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(93) & ", "
                            Case "Portugal", "Portugal - Lissabon"
                                ' Portugal and its Lissabon entry share 24, 24, 36 and 92.
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(36) & ", "
                                strSQL = strSQL & toDecDBString(92) & ", "
                            Case "Russland"
                                ' The country entry Russland gets 14, 14, 21 and 78, lower than
                                ' either city figure below.
                                strSQL = strSQL & toDecDBString(14) & ", "
                                strSQL = strSQL & toDecDBString(14) & ", "
                                strSQL = strSQL & toDecDBString(21) & ", "
                                strSQL = strSQL & toDecDBString(78) & ", "
                            Case "Russland - St. Petersburg"
                                ' St. Petersburg gets 16, 16, 24 and 104.
                                strSQL = strSQL & toDecDBString(16) & ", "
                                strSQL = strSQL & toDecDBString(16) & ", "
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(104) & ", "
                            ' Both Moskau entries share one set of rates. The St. Petersburg entry
                            ' above has its own.
                            Case "Russland - Moskau", "Russland - Moskau (Gäste-Whg. der deut. Botschaft)"
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(118) & ", "
                            Case "Senegal"
                                strSQL = strSQL & toDecDBString(32) & ", "
                                strSQL = strSQL & toDecDBString(32) & ", "
                                strSQL = strSQL & toDecDBString(47) & ", "
                                strSQL = strSQL & toDecDBString(125) & ", "
                            Case "Sudan"
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(35) & ", "
                                strSQL = strSQL & toDecDBString(115) & ", "
                            Case "Südsudan"
                                strSQL = strSQL & toDecDBString(36) & ", "
                                strSQL = strSQL & toDecDBString(36) & ", "
                                strSQL = strSQL & toDecDBString(53) & ", "
                                strSQL = strSQL & toDecDBString(114) & ", "
                            Case "Suriname"
                                ' Suriname is the name the second rename gives LandID 182. That
                                ' row's 2014 rate is therefore carried forward with these figures
                                ' rather than through Case Else.
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(20) & ", "
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(108) & ", "
                            Case "Togo"
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(35) & ", "
                                strSQL = strSQL & toDecDBString(108) & ", "
                            Case "Uganda"
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(24) & ", "
                                strSQL = strSQL & toDecDBString(35) & ", "
                                strSQL = strSQL & toDecDBString(129) & ", "
                            Case "Uruguay"
                                strSQL = strSQL & toDecDBString(29) & ", "
                                strSQL = strSQL & toDecDBString(29) & ", "
                                strSQL = strSQL & toDecDBString(44) & ", "
                                strSQL = strSQL & toDecDBString(109) & ", "
                            Case "Usbekistan"
                                strSQL = strSQL & toDecDBString(23) & ", "
                                strSQL = strSQL & toDecDBString(23) & ", "
                                strSQL = strSQL & toDecDBString(34) & ", "
                                strSQL = strSQL & toDecDBString(123) & ", "
                            Case "Vereinigte Arabische Emirate", "Vereinigte Arabische Emirate - Dubai"
                                ' The Emirates and their Dubai entry share 30, 30, 45 and 155.
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(30) & ", "
                                strSQL = strSQL & toDecDBString(45) & ", "
                                strSQL = strSQL & toDecDBString(155) & ", "
                            ' For every name not listed, the 2014 values of these four columns are
                            ' copied unchanged into the 2015 row.
                            Case Else
                                ' Here toDecDBString receives the value read from the DataRow,
                                ' while every Case above passes it a numeric literal. Example: a
                                ' country whose 2014 row holds 30, 30, 45 and 120 gets those four
                                ' numbers in its 2015 row.
                                strSQL = strSQL & toDecDBString(row("Verpflegungspauschale1")) & ", "
                                strSQL = strSQL & toDecDBString(row("Verpflegungspauschale2")) & ", "
                                strSQL = strSQL & toDecDBString(row("Verpflegungspauschale3")) & ", "
                                strSQL = strSQL & toDecDBString(row("Übernachtungspauschale")) & ", "
                        End Select
                        ' These three columns are copied from the 2014 row for every country,
                        ' including those with new figures above. The single-country blocks
                        ' earlier write 0, 0 and 0.2 instead.
                        strSQL = strSQL & toDecDBString(row("Verpflegungspauschale4")) & ", "
                        strSQL = strSQL & toDecDBString(row("Verpflegungspauschale5")) & ", "
                        ' No separator follows AbzugFrühstück, because the closing parenthesis is
                        ' appended next and ends the value list.
                        strSQL = strSQL & toDecDBString(row("AbzugFrühstück"))
                        ' After End Select the statement holds nine values: the date, LandID, four
                        ' rates from the Select Case and the three copied columns. A Case that
                        ' appends more or fewer values breaks the column count for that country's
                        ' insert.
                        strSQL = strSQL & ")"

                        ' Every insert in this loop runs on the same cmd object, which is bound to
                        ' the connection last opened in the Swasiland lookup loop.
                        cmd.CommandText = strSQL
                        result = comExecute(cmd)

                        ' The first failed insert ends the loop and is returned. Rows already
                        ' inserted for earlier countries remain. Because the rename has already
                        ' run, the guard at the top keeps a later run from adding the rest.
                        If result = False Then Exit For
                    Next

                End If
            Else
                ' The renamed Bosnien und Herzegowina row is already present, so the update counts
                ' as applied and reports success without writing anything.
                result = True
            End If

            ' Errors from Dispose are swallowed here, so a failure at this point cannot turn a
            ' completed update into a False result.
            Try
                ' cmd is disposed once here. On the already-applied path it is the command created
                ' before the guard query; otherwise it is the last one built in a lookup loop.
                cmd.Dispose()
            Catch

            End Try

            ' Assigning to the function name sets the return value without leaving the function,
            ' so the Finally block still runs before control returns to the caller.
            Update_6_0_39 = result
        Catch ex As Exception
            ' Any exception ends the update here with False after the message box. That includes a
            ' failed Open, a missing column in a DataRow lookup, or an empty table at Rows(0).
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.39", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' False is returned even when some renames or inserts were already written before the
            ' exception, since none of them is rolled back.
            Update_6_0_39 = False
        Finally
            ' Once the Try has been entered, the Finally disposes whatever connection connPauschal
            ' holds at that moment, on both the success and the exception path.
            connPauschal.Dispose()
        End Try

    End Function 'Update_6_0_39
#End Region

End Class
