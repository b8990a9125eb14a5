' Adds a 1/1/2019 set of rows to the Pauschalen database as one setup step, and a second call
' finds those rows and makes no changes. It opens its own connection to the file named by
' PhysPauschalen and checks for Pauschalen rows dated 1/1/2019. Only if there are none does it
' read every 1/1/2018 row joined to its Länder name and insert a 2019 copy of each. Listed names
' get fixed figures for the first four amounts, and all other names keep their 2018 figures. It
' then adds one [Pauschalen Beköstigung] row. All inserts share one transaction that is committed
' only if every comExecute call succeeds, and the Boolean result tells the caller whether the step
' worked.
Option Strict Off
Option Explicit On 

Imports System.Runtime.InteropServices

Imports DevExpress.Utils

Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports GalraLix
Imports System.Data
Imports DevExpress.XtraEditors

Partial Public Class Setup


    ''' <summary>
    ''' Returns True when the 2019 rows already exist or when every insert succeeded. Returns False
    ''' when an insert failed (after a rollback) or when an exception was caught inside the Try.
    ''' </summary>
    Private Function Update_6_1_6(ByRef conn As OleDbConnection) As Boolean
        ' cSetVers receives this step's label, and DoEvents lets pending window messages such as
        ' repaints run before the blocking database work starts.
        cSetVers = "Update 6.1.6..."
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Dim PConn As OleDbConnection
        ' This connection-string prefix has an empty Data Source. Appending PhysPauschalen
        ' completes it, and the same prefix is passed to each CreateDS call so the reads and
        ' writes target the same file.
        Dim dummystring As String = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="
        PConn = New OleDbConnection
        PConn.ConnectionString = dummystring & PhysPauschalen

        ' Open sits outside the Try, so a failure to open reaches the caller directly, without the
        ' message box below and without the Finally that disposes PConn.
        PConn.Open()
        Try
            Dim myCMD As New OleDbCommand
            ' IsOK gates each step below and alone decides between Commit and Rollback at the end.
            Dim IsOK As Boolean = True
            Dim sqlstring As String
            Dim dsPauschalen As New DataSet
            Dim dr As DataRow
            myCMD.Connection = PConn
            ' Every INSERT below runs through myCMD on this transaction. Either all 2019
            ' Pauschalen rows and the Beköstigung row are written, or after Rollback none of them
            ' are.
            Dim tx As OleDbTransaction = PConn.BeginTransaction()
            myCMD.Transaction = tx

            ' This existence check makes the update one-shot. Any row already dated 1/1/2019 sends
            ' control to the Else branch, which writes nothing and reports success.
            sqlstring = "SELECT * FROM Pauschalen WHERE gültigab = #1/1/2019#"
            ' CreateDS receives a full connection string and a query and returns a DataSet; only
            ' its first table is read here.
            dsPauschalen = CreateDS(dummystring & PhysPauschalen, sqlstring)

            If dsPauschalen.Tables.Item(0).Rows.Count = 0 Then
                ' The empty result is cleared and released so the variable can take the joined
                ' 2018 query below.
                dsPauschalen.Clear()
                dsPauschalen.Dispose()
                dsPauschalen = New DataSet
                ' gibt es noch KEINE Datensätze mit dem Datum 1/1/2019
                If IsOK Then
                    ' The join to Länder supplies LName, the text the Select Case matches on. A
                    ' Pauschalen row whose LandID has no Länder entry is dropped by the INNER JOIN
                    ' and so gets no 2019 copy.
                    sqlstring = "SELECT Länder.Name as LName,Pauschalen.*"
                    sqlstring &= " FROM Pauschalen INNER JOIN Länder ON Pauschalen.LandID = Länder.LandID"
                    sqlstring &= " WHERE gültigab = #1/1/2018#"
                    ' ORDER BY only fixes the order in which the inserts run; which rows are
                    ' written does not depend on it.
                    sqlstring &= " ORDER BY Länder.Name"
                    dsPauschalen = CreateDS(dummystring & PhysPauschalen, sqlstring)
                    ' Each joined 2018 row produces exactly one INSERT. Because commit happens
                    ' only if all succeed, a committed run leaves as many 2019 rows as there were
                    ' joined 2018 rows.
                    For Each dr In dsPauschalen.Tables.Item(0).Rows
                        ' The column list fixes the order of the appended values: date, LandID,
                        ' the four amounts chosen by the Select Case, then Verpflegungspauschale4,
                        ' Verpflegungspauschale5 and AbzugFrühstück from the 2018 row. Both lists
                        ' must change together.
                        sqlstring = "INSERT INTO Pauschalen (gültigAb, LandID, Verpflegungspauschale1, Verpflegungspauschale2, Verpflegungspauschale3,"
                        sqlstring &= " Übernachtungspauschale, Verpflegungspauschale4, Verpflegungspauschale5, AbzugFrühstück)"
                        sqlstring &= " VALUES (#1/1/2019#, "
                        ' LandID is carried over unchanged, so each 2019 row points at the same
                        ' Länder entry as its 2018 source. It is joined into the SQL text as is,
                        ' without quotes.
                        sqlstring &= dr.Item("LandID") & ","

                        ' With Option Strict Off, the Object from dr.Item is compared late-bound
                        ' against each String case, and a name must match a case string to get its
                        ' fixed figures. Every branch appends exactly four values, each followed
                        ' by ", ", so the SQL stays aligned with the column list whichever branch
                        ' runs.
                        Select Case dr.Item("LName")
                            '#################################################################################################
                            ' 1.1.2019
                            Case "Antigua und Barbuda"
                                ' Worked example: an Antigua und Barbuda row with LandID 5 yields
                                ' "VALUES (#1/1/2019#, 5," followed by the toDecDBString forms of
                                ' 30, 30, 45 and 177, then that row's own three trailing 2018
                                ' values and ")".
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(177) & ", "   'Übernachtungspauschale,

                            Case "Barbados"
                                ' Each listed case passes the same value for
                                ' Verpflegungspauschale1 and Verpflegungspauschale2 and a larger
                                ' one for Verpflegungspauschale3; here that is 35, 35, 52.
                                sqlstring &= toDecDBString(35) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(35) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(52) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(165) & ", "   'Übernachtungspauschale,

                            Case "Costa Rica"
                                sqlstring &= toDecDBString(32) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(32) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(47) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(93) & ", "   'Übernachtungspauschale,

                            Case "Dominica"
                                ' Dominica, Grenada, Guyana, St. Kitts und Nevis, St. Lucia, St.
                                ' Vincent u. Grenadinen, Suriname and Trinidad und Tobago each
                                ' repeat Antigua und Barbuda's 30, 30, 45, 177 in a separate case.
                                ' A change to that set has to be made in every one of these
                                ' branches.
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(177) & ", "   'Übernachtungspauschale,

                            Case "Eritrea"
                                sqlstring &= toDecDBString(33) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(33) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(50) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(91) & ", "   'Übernachtungspauschale,

                            Case "Ghana"
                                sqlstring &= toDecDBString(31) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(31) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(46) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(148) & ", "   'Übernachtungspauschale,

                            Case "Grenada"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(177) & ", "   'Übernachtungspauschale,

                            Case "Griechenland"
                                sqlstring &= toDecDBString(24) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(24) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(36) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(135) & ", "   'Übernachtungspauschale,

                            Case "Großbritannien - Edinburgh"
                                ' A city entry is its own Länder name and gets its own figures. A
                                ' country or city name without a case of its own falls to Case
                                ' Else and keeps its 2018 amounts.
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(115) & ", "   'Übernachtungspauschale,

                            Case "Guatemala"
                                sqlstring &= toDecDBString(23) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(23) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(34) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(90) & ", "   'Übernachtungspauschale,

                            Case "Guyana"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(177) & ", "   'Übernachtungspauschale,

                            Case "Indien - Chennai"
                                ' Indien - Chennai and the plain Indien case below write the same
                                ' 21, 21, 32, 85, while the other Indien cities differ.
                                sqlstring &= toDecDBString(21) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(21) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(32) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(85) & ", "   'Übernachtungspauschale,

                            Case "Indien - Kalkutta"
                                sqlstring &= toDecDBString(24) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(24) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(35) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(145) & ", "   'Übernachtungspauschale,

                            Case "Indien - Mumbai"
                                sqlstring &= toDecDBString(33) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(33) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(50) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(146) & ", "   'Übernachtungspauschale,

                            Case "Indien - Neu Delhi"
                                sqlstring &= toDecDBString(25) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(25) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(38) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(185) & ", "   'Übernachtungspauschale,

                            Case "Indien"
                                sqlstring &= toDecDBString(21) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(21) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(32) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(85) & ", "   'Übernachtungspauschale,

                            Case "Israel - Tel Aviv"
                                sqlstring &= toDecDBString(37) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(37) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(56) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(191) & ", "   'Übernachtungspauschale,

                            Case "Italien - Mailand"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(158) & ", "   'Übernachtungspauschale,

                            Case "Italien - Rom"
                                ' Italien - Rom and plain Italien both get 27, 27, 40, 135;
                                ' Italien - Mailand has its own 30, 30, 45, 158.
                                sqlstring &= toDecDBString(27) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(27) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(40) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(135) & ", "   'Übernachtungspauschale,

                            Case "Italien"
                                sqlstring &= toDecDBString(27) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(27) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(40) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(135) & ", "   'Übernachtungspauschale,

                            Case "Jamaika"
                                sqlstring &= toDecDBString(38) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(38) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(57) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(138) & ", "   'Übernachtungspauschale,

                            Case "Kambodscha"
                                sqlstring &= toDecDBString(25) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(25) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(38) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(94) & ", "   'Übernachtungspauschale,

                            Case "Kamerun - Jaunde"
                                ' The case string must equal the stored Länder name, including the
                                ' " - " separator before the city.
                                sqlstring &= toDecDBString(33) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(33) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(50) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(180) & ", "   'Übernachtungspauschale,

                            Case "Kasachstan"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(111) & ", "   'Übernachtungspauschale,

                            Case "Libanon"
                                sqlstring &= toDecDBString(40) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(40) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(59) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(123) & ", "   'Übernachtungspauschale,

                            Case "Libyen"
                                sqlstring &= toDecDBString(42) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(42) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(63) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(135) & ", "   'Übernachtungspauschale,

                            Case "Malawi - Blantyre"
                                sqlstring &= toDecDBString(32) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(32) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(47) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(123) & ", "   'Übernachtungspauschale,

                            Case "Marshall Inseln"
                                sqlstring &= toDecDBString(42) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(42) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(63) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(102) & ", "   'Übernachtungspauschale,

                            Case "Mikronesien"
                                sqlstring &= toDecDBString(22) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(22) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(33) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(116) & ", "   'Übernachtungspauschale,

                            Case "Mosambik"
                                sqlstring &= toDecDBString(25) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(25) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(38) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(146) & ", "   'Übernachtungspauschale,

                            Case "Nigeria - Lagos"
                                sqlstring &= toDecDBString(42) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(42) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(63) & ", "   '3 Verpflegungauschale3,
                                ' At 255, this is the largest Übernachtungspauschale among the
                                ' listed cases.
                                sqlstring &= toDecDBString(255) & ", "   'Übernachtungspauschale,

                            Case "Österreich", "Österreich - Wien"
                                ' Two Länder names share this branch, so both Österreich and
                                ' Österreich - Wien get 27, 27, 40, 108.
                                sqlstring &= toDecDBString(27) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(27) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(40) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(108) & ", "   'Übernachtungspauschale,

                            Case "Palau"
                                sqlstring &= toDecDBString(34) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(34) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(51) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(179) & ", "   'Übernachtungspauschale,

                            Case "Philippinen"
                                sqlstring &= toDecDBString(22) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(22) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(33) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(116) & ", "   'Übernachtungspauschale,

                            Case "Polen - Breslau"
                                sqlstring &= toDecDBString(22) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(22) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(33) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(117) & ", "   'Übernachtungspauschale,

                            Case "Polen - Danzig"
                                sqlstring &= toDecDBString(20) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(20) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(30) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(84) & ", "   'Übernachtungspauschale,

                            Case "Polen - Krakau"
                                ' Polen - Krakau and Tadschikistan share the smallest first value
                                ' in the list, 18, and their third values are both 27.
                                sqlstring &= toDecDBString(18) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(18) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(27) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(86) & ", "   'Übernachtungspauschale,

                            Case "Polen - Warschau"
                                sqlstring &= toDecDBString(20) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(20) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(29) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(109) & ", "   'Übernachtungspauschale,

                            Case "Polen"
                                ' Plain Polen has the same 20, 20, 29 as Polen - Warschau but an
                                ' Übernachtungspauschale of 60 instead of 109.
                                sqlstring &= toDecDBString(20) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(20) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(29) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(60) & ", "   'Übernachtungspauschale,

                            Case "Portugal - Lissabon"
                                sqlstring &= toDecDBString(24) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(24) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(36) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(102) & ", "   'Übernachtungspauschale,

                            Case "Russland - Moskau (Gäste-Whg. der deut. Botschaft)"
                                ' This long name, including its parenthesised suffix, has to match
                                ' the Länder text character for character, or the row falls to
                                ' Case Else.
                                sqlstring &= toDecDBString(20) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(20) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(30) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(110) & ", "   'Übernachtungspauschale,

                            Case "Schweiz - Bern"
                                sqlstring &= toDecDBString(41) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(41) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(62) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(169) & ", "   'Übernachtungspauschale,

                            Case "Sierra Leone"
                                sqlstring &= toDecDBString(32) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(32) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(48) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(161) & ", "   'Übernachtungspauschale,

                            Case "Simbabwe"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(140) & ", "   'Übernachtungspauschale,

                            Case "Singapur"
                                sqlstring &= toDecDBString(36) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(36) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(54) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(197) & ", "   'Übernachtungspauschale,

                            Case "Spanien - Barcelona"
                                sqlstring &= toDecDBString(23) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(23) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(34) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(118) & ", "   'Übernachtungspauschale,

                            Case "Spanien - Kanarische Inseln"
                                sqlstring &= toDecDBString(27) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(27) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(40) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(115) & ", "   'Übernachtungspauschale,

                            Case "Spanien - Madrid"
                                sqlstring &= toDecDBString(27) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(27) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(40) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(118) & ", "   'Übernachtungspauschale,

                            Case "Spanien - Palma de Mallorca"
                                sqlstring &= toDecDBString(24) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(24) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(35) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(121) & ", "   'Übernachtungspauschale,

                            Case "Spanien"
                                ' Plain Spanien shares 23, 23, 34 with Spanien - Barcelona but has
                                ' 115 instead of 118 as Übernachtungspauschale, the same overnight
                                ' value as Spanien - Kanarische Inseln.
                                sqlstring &= toDecDBString(23) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(23) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(34) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(115) & ", "   'Übernachtungspauschale,

                            Case "St. Kitts und Nevis"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(177) & ", "   'Übernachtungspauschale,

                            Case "St. Lucia"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(177) & ", "   'Übernachtungspauschale,

                            Case "St. Vincent u. Grenadinen"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(177) & ", "   'Übernachtungspauschale,

                            Case "Suriname"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(177) & ", "   'Übernachtungspauschale,

                            Case "Tadschikistan"
                                sqlstring &= toDecDBString(18) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(18) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(27) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(118) & ", "   'Übernachtungspauschale,

                            Case "Thailand"
                                sqlstring &= toDecDBString(25) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(25) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(38) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(110) & ", "   'Übernachtungspauschale,

                            Case "Trinidad und Tobago"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(177) & ", "   'Übernachtungspauschale,

                            Case "Venezuela"
                                sqlstring &= toDecDBString(46) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(46) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(69) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(127) & ", "   'Übernachtungspauschale,

                            Case "Vereinigte Arabische Emirate - Dubai"
                                sqlstring &= toDecDBString(30) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(30) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(45) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(155) & ", "   'Übernachtungspauschale,

                            Case "Vietnam"
                                sqlstring &= toDecDBString(28) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(28) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(41) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(86) & ", "   'Übernachtungspauschale,

                            Case "Bahamas", "Irak", "Komoren", "Somalia", "Swasiland"
                                ' Five Länder names share this branch, and each gets 32, 32, 47,
                                ' 130.
                                sqlstring &= toDecDBString(32) & ", " '1 Verpflegungauschale1,
                                sqlstring &= toDecDBString(32) & ", " '2 Verpflegungauschale2,
                                sqlstring &= toDecDBString(47) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= toDecDBString(130) & ", "   'Übernachtungspauschale,

                            Case Else
                                ' Any Länder name not listed above gets its four 2018 amounts
                                ' copied into 2019 unchanged. ToDecDBString and toDecDBString name
                                ' the same function, because Visual Basic identifiers are
                                ' case-insensitive.
                                sqlstring &= ToDecDBString(dr.Item("Verpflegungspauschale1")) & ", " '1 Verpflegungauschale1,
                                sqlstring &= ToDecDBString(dr.Item("Verpflegungspauschale2")) & ", " '2 Verpflegungauschale2,
                                sqlstring &= ToDecDBString(dr.Item("Verpflegungspauschale3")) & ", "   '3 Verpflegungauschale3,
                                sqlstring &= ToDecDBString(dr.Item("Übernachtungspauschale")) & ", "  'Übernachtungspauschale,

                        End Select

                        ' These three columns come from the 2018 row for every Länder name, listed
                        ' or not, so no case changes them.
                        sqlstring &= ToDecDBString(dr.Item("Verpflegungspauschale4")) & ", "  '4 Verpflegungauschale4,
                        sqlstring &= ToDecDBString(dr.Item("Verpflegungspauschale5")) & ", "  '4a Verpflegungauschale5
                        ' The last value takes no trailing ", " so that the closing parenthesis
                        ' directly follows it.
                        sqlstring &= ToDecDBString(dr.Item("AbzugFrühstück"))
                        sqlstring &= ")"
                        myCMD.CommandText = sqlstring

                        ' comExecute receives myCMD, which carries the transaction, and reports a
                        ' Boolean. The first False leaves the loop so no later rows are tried, and
                        ' IsOK stays False for the rollback below.
                        IsOK = comExecute(myCMD)
                        If Not IsOK Then
                            Exit For
                        End If
                    Next
                End If

                If IsOK Then
                    ' This runs only when every Pauschalen insert succeeded. It adds one
                    ' [Pauschalen Beköstigung] row with the fixed Id 13 and 1.77, 3.30, 3.30 for
                    ' Frühstück, Mittagessen and Abendessen. Because the whole branch is skipped
                    ' once 2019 Pauschalen rows exist, this insert is only attempted on a run that
                    ' also inserts those rows.
                    sqlstring = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen)"
                    sqlstring &= " VALUES (13, '01/01/2019', 1.77, 3.30, 3.30)"
                    myCMD.CommandText = sqlstring
                    IsOK = comExecute(myCMD)
                End If
            Else
                ' Rows dated 1/1/2019 already exist, so nothing is written and the step counts as
                ' successful for the caller.
                IsOK = True
            End If

            ' This is the single commit or rollback decision: a False from any comExecute call
            ' undoes every insert made so far in this transaction.
            If IsOK Then
                tx.Commit()
            Else
                tx.Rollback()
            End If

            Try
                ' Errors from Dispose are ignored here, so they cannot turn an already committed
                ' or rolled-back update into a reported failure.
                myCMD.Dispose()
            Catch ex As Exception

            End Try

            ' Assigning to the function name sets the return value, which passes the final IsOK to
            ' the caller.
            Update_6_1_6 = IsOK
        Catch ex As Exception
            ' Any exception inside the Try, for example from CreateDS or from building the SQL, is
            ' shown in a message box and the method returns False.
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.1.6", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Update_6_1_6 = False
            Exit Function
        Finally
            ' This runs on every exit from the Try, including the Exit Function in the Catch, so
            ' PConn is released on both success and error.
            PConn.Dispose()
        End Try
    End Function

End Class
