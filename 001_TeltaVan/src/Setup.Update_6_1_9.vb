' Creates a 1/1/2020 set of rows in the Pauschalen database by carrying forward the rows dated
' 1/1/2019. Update_6_1_9 first checks whether any 2020 row exists; if one does, it changes nothing
' and reports success. Otherwise it adds 'Indien - Bangalore' to Länder, reads back its LandID and
' gives it a 2020 row. It then copies each 2019 Pauschalen row to 2020, replacing four amounts for
' the countries named in a large Select Case, and adds one row to [Pauschalen Beköstigung]. Each
' step runs only while the shared UpdateAllowed flag shows that the previous database call
' succeeded.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class Setup

    '==============================================================================
    Private Function Update_6_1_9(ByRef conn As OleDbConnection) As Boolean

        ' connP is assigned a new OleDbConnection more than once inside the retry loop below, so
        ' the Finally block closes whichever connection was opened last.
        Dim connP As OleDbConnection
        ' UpdateAllowed chains the steps: it takes the Boolean returned by each comExecute call,
        ' each later step is guarded by it, and its final value becomes the function result.
        Dim UpdateAllowed As Boolean
        ' DoEvents handles pending window messages once cSetVers holds the new text, before the
        ' blocking database work below begins.
        cSetVers = "Update 6.1.9..."
        Application.DoEvents()

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Daten initialisieren
        '---------------------
        Dim ConnString As String = "Provider=" & Variablen.DBProvider & ";" &
                        "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;Data Source="

        ' ConnString ends with "Data Source=", so appending Daten.PhysPauschalen completes it. The
        ' same prefix plus path is passed to every CreateDS call, so those reads target the same
        ' database file as connP.
        connP = New OleDbConnection
        connP.ConnectionString = ConnString & Daten.PhysPauschalen
        ' Open is called before the Try, so a failure to open is not caught by the handler below
        ' and goes to the caller. The Finally block, which closes connP, is not reached in that
        ' case either.
        connP.Open()
        Try
            ' comm is bound to connP just below and carries every INSERT in this method. The retry
            ' loop later replaces it with a fresh command on the reopened connection.
            Dim comm As New OleDbCommand
            UpdateAllowed = True
            Dim dsP As New DataSet

            'Pauschalen anpassen
            '---------------------
            comm.Connection = connP

            Dim sql As String
            Dim pRow As DataRow

            ' This query decides whether the update has already run. Any row dated 1/1/2020 means
            ' the 2020 data is present, and the whole insert branch is skipped, so running the
            ' method twice does not duplicate rows.
            sql = "SELECT * FROM Pauschalen WHERE gültigab = #1/1/2020#"
            dsP = CreateDS(ConnString & Daten.PhysPauschalen, sql)
            ' With no 2020 rows found, the insert path runs. If even one row is returned, control
            ' goes to the Else branch, which only sets the result to True.
            If dsP.Tables(0).Rows.Count = 0 Then
                ' The check result is no longer needed, so the DataSet is cleared and disposed
                ' before the variable is reused for the next query.
                dsP.Clear()
                dsP.Dispose()
                'Neues Land anfügen
                dsP = New DataSet
                ' UpdateAllowed is still True from the assignment at the top of the Try, so this
                ' block always runs on the insert path.
                If UpdateAllowed Then
                    ' The Länder INSERT supplies no LandID, so the database assigns it. That is
                    ' why the row is read back by name below, before its Pauschalen row can be
                    ' written.
                    sql = "INSERT INTO Länder (Name, WaeISOCode, Waehrung, LandISO2) VALUES ('Indien - Bangalore', '', '', '')"
                    comm.CommandText = sql
                    ' If this insert fails, the country's Pauschalen row is skipped. Because
                    ' UpdateAllowed is now False, the 2019 copy and the Beköstigung insert are
                    ' skipped as well.
                    UpdateAllowed = comExecute(comm)
                    If UpdateAllowed Then
                        sql = "SELECT * FROM Länder WHERE Name = 'Indien - Bangalore'"
                        ' Each pass closes and reopens connP, rebuilds comm on the new connection
                        ' and queries Länder again by name. The loop body runs at least once and
                        ' ends only when the query returns a row, so the LandID read below comes
                        ' from an actual Länder row.
                        Do
                            connP.Close()
                            connP = New OleDbConnection
                            connP.ConnectionString = ConnString & Daten.PhysPauschalen
                            connP.Open()
                            comm.Dispose()
                            comm = New OleDbCommand
                            comm.Connection = connP
                            ' CreateDS gets the connection string rather than connP, and its
                            ' result is what the loop condition tests.
                            dsP = CreateDS(ConnString & Daten.PhysPauschalen, sql)
                        Loop Until dsP.Tables(0).Rows.Count <> 0
                        ' The new country gets a 2020 row with fixed amounts and no 2019 row. The
                        ' 2019 copy further down selects only rows dated 1/1/2019, so this LandID
                        ' is not inserted a second time there.
                        sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        sql = sql & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        sql = sql & " VALUES (#1/1/2020#, "
                        ' Option Strict Off lets the Object returned by Item be joined to the
                        ' String by implicit conversion. If several Länder rows carry this name,
                        ' the first row returned supplies the LandID.
                        sql = sql & dsP.Tables(0).Rows(0).Item("LandID") & ", "
                        ' Worked example: for a LandID of 57, the VALUES list reads #1/1/2020#,
                        ' 57, then the texts from toDecDBString for 28, 28, 42 and 155, then 0, 0,
                        ' and finally the text for 0.2, which fills AbzugFrühstück. The column
                        ' order matches the INSERT list above.
                        sql = sql & toDecDBString(28) & ", "  'Verpflegungspauschale1
                        sql = sql & toDecDBString(28) & ", "  'Verpflegungspauschale2
                        sql = sql & toDecDBString(42) & ", "  'Verpflegungspauschale3
                        sql = sql & toDecDBString(155) & ", " 'Übernachtungspauschale
                        ' Verpflegungspauschale4 and Verpflegungspauschale5 are written as the
                        ' literal 0 for this row instead of going through toDecDBString.
                        sql = sql & "0, 0,"                   'Verpflegungspauschale4,5 n.a.
                        sql = sql & toDecDBString(0.2) & ")"  'AbzugFrühstück
                        comm.CommandText = sql
                        ' The result of this insert decides whether the 2019 copy below runs.
                        UpdateAllowed = comExecute(comm)
                    End If

                    ' This runs whether or not the Länder insert succeeded. It releases the
                    ' DataSet holding the country lookup before the 2019 query reuses the
                    ' variable.
                    dsP.Clear()
                    dsP.Dispose()
                    dsP = New DataSet
                End If

                If UpdateAllowed Then
                    ' The join brings the country name in as LName so the Select Case below can
                    ' pick the new amounts by name. ORDER BY Länder.Name only sets the order in
                    ' which the 2020 rows are inserted.
                    sql = "SELECT Länder.Name as LName,Pauschalen.*"
                    sql = sql & " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
                    sql = sql & " WHERE gültigab = #1/1/2019#"
                    sql = sql & " ORDER BY Länder.Name"
                    ' Only rows dated exactly 1/1/2019 are copied. A LandID that has no 2019 row
                    ' gets no 2020 row from this loop.
                    dsP = CreateDS(ConnString & Daten.PhysPauschalen, sql)


                    ' Each 2019 row produces exactly one INSERT, keeping its LandID and changing
                    ' the date to 1/1/2020.
                    For Each pRow In dsP.Tables(0).Rows
                        sql = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        sql = sql & " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        sql = sql & " VALUES (#1/1/2020#, "
                        ' LandID is taken from the 2019 row through late binding, as for the new
                        ' country above, so the 2020 row points to the same Länder record.
                        sql = sql & pRow.Item("LandID") & ","

                        ' LName is compared with each Case label as a whole string. A country
                        ' whose Länder.Name differs in any character from every label goes to Case
                        ' Else and keeps its 2019 amounts unchanged.
                        Select Case pRow.Item("LName")
                            ' Each named case appends four values, in the order
                            ' Verpflegungspauschale1, Verpflegungspauschale2,
                            ' Verpflegungspauschale3 and Übernachtungspauschale, and each is
                            ' followed by ", ". The three remaining columns are appended after End
                            ' Select.
                            Case "Äthiopien"
                                sql = sql & toDecDBString(26) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(26) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(39) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(130) & ", " 'Übernachtungspauschale
                            Case "Angola"
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(52) & ", "  'Verpflegungspauschale3
                                ' Worked example: a 2019 Angola row becomes a 2020 row with 35,
                                ' 35, 52 and 299 in the first four amount columns. Its
                                ' Verpflegungspauschale4, Verpflegungspauschale5 and
                                ' AbzugFrühstück are copied from the 2019 row.
                                sql = sql & toDecDBString(299) & ", " 'Übernachtungspauschale
                            Case "Argentinien"
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(113) & ", " 'Übernachtungspauschale
                            Case "Armenien"
                                sql = sql & toDecDBString(16) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(16) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(59) & ", "  'Übernachtungspauschale
                            Case "Bangladesch"
                                sql = sql & toDecDBString(33) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(33) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(50) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(165) & ", " 'Übernachtungspauschale
                            Case "Benin"
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(52) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(115) & ", " 'Übernachtungspauschale
                            Case "Bosnien und Herzegowina"
                                sql = sql & toDecDBString(16) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(16) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(23) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(75) & ", "  'Übernachtungspauschale
                            Case "Brunei (Darussalam)"
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(52) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(106) & ", " 'Übernachtungspauschale
                            Case "Bulgarien"
                                sql = sql & toDecDBString(15) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(15) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(22) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(115) & ", " 'Übernachtungspauschale
                            Case "Burkina Faso"
                                sql = sql & toDecDBString(25) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(25) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(38) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(174) & ", " 'Übernachtungspauschale
                            ' City entries such as this one are separate Länder rows, joined in
                            ' under their own names. They are matched by the full name, so an
                            ' entry for the country alone would not pick up these amounts.
                            Case "Dänemark - Kopenhagen"
                                sql = sql & toDecDBString(39) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(39) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(58) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(143) & ", " 'Übernachtungspauschale
                            Case "Deutschland"
                                sql = sql & toDecDBString(14) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(14) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(28) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(20) & ", "  'Übernachtungspauschale
                            Case "Estland"
                                sql = sql & toDecDBString(20) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(20) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(29) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(85) & ", "  'Übernachtungspauschale
                            Case "Gabun"
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(52) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(183) & ", " 'Übernachtungspauschale
                            Case "Großbritannien - Edinburgh"
                                sql = sql & toDecDBString(30) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(30) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(45) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(115) & ", " 'Übernachtungspauschale
                            Case "Indonesien"
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(36) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(134) & ", " 'Übernachtungspauschale
                            ' Both the country row and the Tel Aviv row receive the same four
                            ' amounts.
                            Case "Israel", "Israel - Tel Aviv"
                                sql = sql & toDecDBString(44) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(44) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(66) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(190) & ", " 'Übernachtungspauschale
                            Case "Japan"
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(52) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(190) & ", " 'Übernachtungspauschale
                            Case "Kamerun - Jaunde"
                                sql = sql & toDecDBString(33) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(33) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(50) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(180) & ", " 'Übernachtungspauschale
                            Case "Katar"
                                sql = sql & toDecDBString(37) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(37) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(56) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(149) & ", " 'Übernachtungspauschale
                            Case "Kirgisistan"
                                sql = sql & toDecDBString(18) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(18) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(27) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(74) & ", "  'Übernachtungspauschale
                            Case "Kolumbien"
                                sql = sql & toDecDBString(31) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(31) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(46) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(115) & ", " 'Übernachtungspauschale
                            Case "Kongo Demokratische Republik"
                                sql = sql & toDecDBString(47) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(47) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(70) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(190) & ", " 'Übernachtungspauschale
                            Case "Korea, Demokratische Volksrepublik"
                                sql = sql & toDecDBString(19) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(19) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(28) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(92) & ", "  'Übernachtungspauschale
                            Case "Kroatien"
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(107) & ", " 'Übernachtungspauschale
                            Case "Lettland"
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(35) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(76) & ", "  'Übernachtungspauschale
                            Case "Litauen"
                                sql = sql & toDecDBString(17) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(17) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(26) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(109) & ", " 'Übernachtungspauschale
                            Case "Malawi - Blantyre"
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(47) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(123) & ", " 'Übernachtungspauschale
                            Case "Mali"
                                sql = sql & toDecDBString(25) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(25) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(38) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(120) & ", " 'Übernachtungspauschale
                            Case "Malta"
                                sql = sql & toDecDBString(31) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(31) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(46) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(114) & ", " 'Übernachtungspauschale
                            Case "Mexiko"
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(48) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(177) & ", " 'Übernachtungspauschale
                            Case "Namibia"
                                sql = sql & toDecDBString(20) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(20) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(30) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(112) & ", " 'Übernachtungspauschale
                            Case "Niederlande"
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(47) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(122) & ", " 'Übernachtungspauschale
                            ' Both Nigeria rows share one set of amounts, in the same way as the
                            ' Israel and Dubai pairs.
                            Case "Nigeria", "Nigeria - Lagos"
                                sql = sql & toDecDBString(31) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(31) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(46) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(182) & ", " 'Übernachtungspauschale
                            Case "Österreich - Wien"
                                sql = sql & toDecDBString(27) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(27) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(40) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(108) & ", " 'Übernachtungspauschale
                            Case "Pakistan"
                                sql = sql & toDecDBString(23) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(23) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(34) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(122) & ", " 'Übernachtungspauschale
                            ' This city row has its own case, separate from "Pakistan" above, and
                            ' receives different amounts from the country row.
                            Case "Pakistan - Islamabad"
                                sql = sql & toDecDBString(16) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(16) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(23) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(238) & ", " 'Übernachtungspauschale
                            Case "Peru"
                                sql = sql & toDecDBString(23) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(23) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(34) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(143) & ", " 'Übernachtungspauschale
                            Case "Portugal - Lissabon"
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(24) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(36) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(102) & ", " 'Übernachtungspauschale
                            ' This label must match Länder.Name in full, including the
                            ' parenthetical text, or the row falls to Case Else.
                            Case "Russland - Moskau (Gäste-Whg. der deut. Botschaft)"
                                sql = sql & toDecDBString(20) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(20) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(30) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(110) & ", " 'Übernachtungspauschale
                            Case "Schweiz - Bern"
                                sql = sql & toDecDBString(41) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(41) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(62) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(169) & ", " 'Übernachtungspauschale
                            Case "Sudan"
                                sql = sql & toDecDBString(22) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(22) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(33) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(195) & ", " 'Übernachtungspauschale
                            Case "Taiwan"
                                sql = sql & toDecDBString(31) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(31) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(46) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(143) & ", " 'Übernachtungspauschale
                            Case "Togo"
                                sql = sql & toDecDBString(26) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(26) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(39) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(118) & ", " 'Übernachtungspauschale
                            Case "Türkei"
                                sql = sql & toDecDBString(12) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(12) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(17) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(95) & ", "  'Übernachtungspauschale
                            ' Türkei, Türkei - Istanbul and Türkei - Izmir are three distinct
                            ' Länder names, and each receives its own four amounts.
                            Case "Türkei - Istanbul"
                                sql = sql & toDecDBString(17) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(17) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(26) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(120) & ", " 'Übernachtungspauschale
                            Case "Türkei - Izmir"
                                sql = sql & toDecDBString(20) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(20) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(29) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(55) & ", "  'Übernachtungspauschale
                            Case "Uganda"
                                sql = sql & toDecDBString(28) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(28) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(41) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(143) & ", " 'Übernachtungspauschale
                            Case "Ukraine"
                                sql = sql & toDecDBString(17) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(17) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(26) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(98) & ", "  'Übernachtungspauschale
                            Case "Uruguay"
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(48) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(90) & ", "  'Übernachtungspauschale
                            Case "Usbekistan"
                                sql = sql & toDecDBString(23) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(23) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(34) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(104) & ", " 'Übernachtungspauschale
                            Case "Venezuela"
                                sql = sql & toDecDBString(30) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(30) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(45) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(127) & ", " 'Übernachtungspauschale
                            ' The Emirates country row and the Dubai row share the same amounts.
                            Case "Vereinigte Arabische Emirate", "Vereinigte Arabische Emirate - Dubai"
                                sql = sql & toDecDBString(44) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(44) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(65) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(156) & ", " 'Übernachtungspauschale
                            ' These 14 names all receive the same four amounts: 32, 32, 47 and
                            ' 130.
                            Case "Antigua und Barbuda", "Bahamas", "Grenada",
                                 "Guyana", "Irak", "Komoren", "Liberia", "Mikronesien",
                                 "Somalia", "St. Kitts und Nevis", "St. Lucia", "St. Vincent u. Grenadinen",
                                 "Suriname", "Swasiland"
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale1
                                sql = sql & toDecDBString(32) & ", "  'Verpflegungspauschale2
                                sql = sql & toDecDBString(47) & ", "  'Verpflegungspauschale3
                                sql = sql & toDecDBString(130) & ", " 'Übernachtungspauschale
                            ' For every unlisted country, Case Else writes the four 2019 amounts
                            ' back unchanged, passed through toDecDBString like the fixed values.
                            ' The 2020 row then matches its 2019 row in every amount column.
                            Case Else
                                sql = sql & toDecDBString(pRow.Item("Verpflegungspauschale1")) & ", " 'Verpflegungspauschale1
                                sql = sql & toDecDBString(pRow.Item("Verpflegungspauschale2")) & ", " 'Verpflegungspauschale2
                                sql = sql & toDecDBString(pRow.Item("Verpflegungspauschale3")) & ", " 'Verpflegungspauschale3
                                sql = sql & toDecDBString(pRow.Item("Übernachtungspauschale")) & ", " 'Übernachtungspauschale
                        End Select

                        ' These three columns are copied from the 2019 row for every country,
                        ' named or not, so the Select Case never changes them.
                        sql = sql & toDecDBString(pRow.Item("Verpflegungspauschale4")) & ", " 'Verpflegungspauschale4
                        sql = sql & toDecDBString(pRow.Item("Verpflegungspauschale5")) & ", " 'Verpflegungspauschale5
                        sql = sql & toDecDBString(pRow.Item("AbzugFrühstück"))                'AbzugFrühstück
                        ' The closing parenthesis ends the VALUES list. With the ", " after each
                        ' case value, the statement holds nine comma-separated values for the nine
                        ' listed columns.
                        sql = sql & ")"
                        comm.CommandText = sql
                        UpdateAllowed = comExecute(comm)
                        ' The first failed insert ends the loop. Rows inserted before it remain,
                        ' because nothing in this method removes them. UpdateAllowed then stays
                        ' False, which also skips the Beköstigung insert.
                        If Not UpdateAllowed Then
                            Exit For
                        End If
                    Next pRow
                End If

                If UpdateAllowed Then
                    ' This insert runs only after the country insert and the whole 2019 copy have
                    ' succeeded. It uses a fixed Id of 14 and writes its date as a quoted string
                    ' and its amounts as literal text, without toDecDBString.
                    sql = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen)"
                    sql = sql & " VALUES (14, '01/01/2020', 1.80, 3.40, 3.40)"
                    comm.CommandText = sql
                    UpdateAllowed = comExecute(comm)
                End If
            Else
                ' The 2020 rows are already present, so the update counts as done and the caller
                ' is told it succeeded.
                UpdateAllowed = True
            End If

            Try
                ' Any exception from disposing the command is swallowed, so it cannot replace the
                ' result of the database steps with the failure path below.
                comm.Dispose()
            Catch ex As Exception

            End Try
            ' The result is False whenever any comExecute call along the path returned False, and
            ' True when the 2020 rows already existed or every step succeeded.
            Update_6_1_9 = UpdateAllowed

        Catch ex As Exception
            ' Any exception thrown inside the Try is shown to the user in a message box with its
            ' message text, and the function then returns False.
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.1.6", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Update_6_1_9 = False
        Finally
            ' The Finally block closes and disposes the connection on both the success and the
            ' exception paths. After a retry loop, this is the connection opened on its last pass.
            connP.Close()
            connP.Dispose()
        End Try
    End Function

End Class
