' Stands in for the Jet database engine's SQL dialect: turns the Jet SQL the program sends into SQLite's.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Class JetTok
        Public Kind As Char ' I ident, Q [quoted ident], S string, N number, D #date#, P parameter, O operator, R raw text
        Public Text As String
        Public Sub New(k As Char, t As String)
            Kind = k : Text = t
        End Sub
        Public Function Is_(word As String) As Boolean
            Return Kind = "I"c AndAlso String.Equals(Text, word, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    ' What one Jet statement becomes: the SQLite statements, the files to attach, a make-table target, an altered column.
    Friend Class JetPlan
        Public Sqls As New List(Of String)
        Public Files As New List(Of String)
        Public IntoTarget As String
        Public AlterTable, AlterColumn, AlterType As String
        Public IsDdl As Boolean
    End Class

    Friend Module JetSql

        Private ReadOnly Culture As CultureInfo = CultureInfo.InvariantCulture

        ' A Jet path (backslashes, drive letter, any case) as the file on this system.
        Public Function FilePath(p As String) As String
            p = p.Trim().Trim(""""c).Replace("\"c, "/"c)
            If IO.Path.DirectorySeparatorChar = "/"c AndAlso Regex.IsMatch(p, "^[A-Za-z]:") Then p = p.Substring(2)
            If IO.File.Exists(p) OrElse IO.Directory.Exists(p) Then Return p
            Dim parts = p.Split("/"c)
            Dim cur As String = If(p.StartsWith("/"), "/", ".")
            For i = 0 To parts.Length - 1
                If parts(i) = "" Then Continue For
                Dim nxt = IO.Path.Combine(cur, parts(i))
                If Not (IO.File.Exists(nxt) OrElse IO.Directory.Exists(nxt)) AndAlso IO.Directory.Exists(cur) Then
                    For Each e In IO.Directory.GetFileSystemEntries(cur)
                        If String.Equals(IO.Path.GetFileName(e), parts(i), StringComparison.OrdinalIgnoreCase) Then nxt = e : Exit For
                    Next
                End If
                cur = nxt
            Next
            Return If(p.StartsWith("/") OrElse Not cur.StartsWith("./"), cur, cur.Substring(2))
        End Function

        ' The Data Source of an OLE DB connection string (Provider and the password are not needed).
        Public Function DataSourceOf(cs As String) As String
            Dim m = Regex.Match(If(cs, ""), "(?:^|;)\s*(?:Data Source|DBQ)\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Return If(m.Success, m.Groups(1).Value.Trim(), "")
        End Function

        ' Stored form of a date/time: text that SQL comparisons order correctly.
        Public Function DateText(d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", Culture)
        End Function

        Public Function ParseDate(s As String, usFirst As Boolean) As Object
            s = s.Trim()
            Dim us = {"M/d/yyyy", "M/d/yyyy H:m:s", "M/d/yyyy H:m", "M/d/yyyy h:m:s tt", "M/d/yy"}
            Dim de = {"d.M.yyyy", "d.M.yyyy H:m:s", "d.M.yyyy H:m", "d/M/yyyy", "d/M/yyyy H:m:s", "d.M.yy"}
            Dim iso = {"yyyy-M-d H:m:s", "yyyy-M-d", "yyyy-M-d H:m", "yyyy-M-dTH:m:s", "yyyy-M-d H:m:s.FFFFFFF", "yyyy-M-dTH:m:s.FFFFFFF", "H:m:s", "H:m"}
            Dim fmts As New List(Of String)(iso)
            If usFirst Then fmts.AddRange(us) : fmts.AddRange(de) Else fmts.AddRange(de) : fmts.AddRange(us)
            Dim d As DateTime
            If DateTime.TryParseExact(s, fmts.ToArray(), Culture, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d) Then
                If d.Year = 1 Then d = New DateTime(1899, 12, 30).Add(d.TimeOfDay)
                Return d
            End If
            If DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function

        Public Function Tokenize(sql As String) As List(Of JetTok)
            Dim t As New List(Of JetTok)
            Dim i = 0, n = sql.Length
            While i < n
                Dim c = sql(i)
                Dim j = i + 1
                If Char.IsWhiteSpace(c) Then
                    i += 1 : Continue While
                ElseIf c = "'"c OrElse c = """"c Then
                    Dim sb As New StringBuilder
                    While j < n
                        If sql(j) = c Then
                            If j + 1 < n AndAlso sql(j + 1) = c Then sb.Append(c) : j += 2 : Continue While
                            Exit While
                        End If
                        sb.Append(sql(j)) : j += 1
                    End While
                    t.Add(New JetTok("S"c, sb.ToString())) : i = j + 1 : Continue While
                ElseIf c = "["c Then
                    j = sql.IndexOf("]"c, i) : If j < 0 Then j = n
                    t.Add(New JetTok("Q"c, sql.Substring(i + 1, j - i - 1))) : i = j + 1 : Continue While
                ElseIf c = "#"c AndAlso sql.IndexOf("#"c, i + 1) > i Then
                    j = sql.IndexOf("#"c, i + 1)
                    t.Add(New JetTok("D"c, sql.Substring(i + 1, j - i - 1))) : i = j + 1 : Continue While
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    While j < n AndAlso (Char.IsDigit(sql(j)) OrElse sql(j) = "."c OrElse
                        ((sql(j) = "e"c OrElse sql(j) = "E"c) AndAlso j + 1 < n AndAlso (Char.IsDigit(sql(j + 1)) OrElse sql(j + 1) = "-"c OrElse sql(j + 1) = "+"c)) OrElse
                        ((sql(j) = "-"c OrElse sql(j) = "+"c) AndAlso (sql(j - 1) = "e"c OrElse sql(j - 1) = "E"c)))
                        j += 1
                    End While
                    t.Add(New JetTok("N"c, sql.Substring(i, j - i)))
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "$"c) : j += 1 : End While
                    t.Add(New JetTok("I"c, sql.Substring(i, j - i)))
                ElseIf c = "?"c Then
                    t.Add(New JetTok("P"c, "?"))
                ElseIf c = "@"c Then
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse sql(j) = "@"c) : j += 1 : End While
                    t.Add(New JetTok("P"c, sql.Substring(i, j - i)))
                Else
                    If j < n AndAlso Array.IndexOf({"<>", "<=", ">=", "!=", "||"}, sql.Substring(i, 2)) >= 0 Then j += 1
                    t.Add(New JetTok("O"c, sql.Substring(i, j - i)))
                End If
                i = j
            End While
            Return t
        End Function

        Private Function Match(t As List(Of JetTok), i As Integer, dirn As Integer) As Integer
            Dim depth = 0
            While i >= 0 AndAlso i < t.Count
                If t(i).Kind = "O"c AndAlso t(i).Text = "(" Then depth += 1
                If t(i).Kind = "O"c AndAlso t(i).Text = ")" Then depth -= 1
                If depth = 0 Then Return i
                i += dirn
            End While
            Return If(dirn > 0, t.Count - 1, 0)
        End Function

        Private Function IsOp(tk As JetTok, s As String) As Boolean
            Return tk.Kind = "O"c AndAlso tk.Text = s
        End Function

        ' Extent of the operand that ends at i (dirn -1) or starts at i (dirn 1).
        Private Function Operand(t As List(Of JetTok), i As Integer, dirn As Integer) As Integer
            If dirn < 0 Then
                If IsOp(t(i), ")") Then i = Match(t, i, -1) : If i > 0 AndAlso t(i - 1).Kind = "I"c Then i -= 1
                While i >= 2 AndAlso IsOp(t(i - 1), ".") : i -= 2 : End While
                Return i
            End If
            If t(i).Kind = "I"c AndAlso i + 1 < t.Count AndAlso IsOp(t(i + 1), "(") Then Return Match(t, i + 1, 1)
            If IsOp(t(i), "(") Then Return Match(t, i, 1)
            While i + 2 < t.Count AndAlso IsOp(t(i + 1), ".") : i += 2 : End While
            Return i
        End Function

        Private Function Depth0(t As List(Of JetTok), word As String, Optional start As Integer = 0) As Integer
            Dim d = 0
            For i = start To t.Count - 1
                If IsOp(t(i), "(") Then d += 1
                If IsOp(t(i), ")") Then d -= 1
                If d = 0 AndAlso t(i).Is_(word) Then Return i
            Next
            Return -1
        End Function

        Private Function JetType(word As String, ByRef suffix As String) As String
            suffix = ""
            Select Case word.ToUpperInvariant()
                Case "COUNTER", "AUTOINCREMENT", "IDENTITY" : Return "INTEGER PRIMARY KEY AUTOINCREMENT"
                Case "BIT", "YESNO", "LOGICAL", "LOGICAL1", "BOOLEAN" : Return "BIT"
                Case "TEXT", "CHAR", "VARCHAR", "STRING", "ALPHANUMERIC", "NVARCHAR", "NCHAR", "CHARACTER" : suffix = " COLLATE NOCASE" : Return word.ToUpperInvariant()
                Case "MEMO", "LONGTEXT", "NOTE", "LONGCHAR", "NTEXT" : suffix = " COLLATE NOCASE" : Return "LONGTEXT"
                Case "CURRENCY", "MONEY" : Return "CURRENCY"
                Case "INT", "INTEGER", "LONG", "INTEGER4", "INT4" : Return "INTEGER"
                Case "SHORT", "SMALLINT", "INTEGER2" : Return "SMALLINT"
                Case "BYTE", "TINYINT", "INTEGER1" : Return "BYTE"
                Case "DOUBLE", "FLOAT", "FLOAT8", "NUMBER" : Return "DOUBLE"
                Case "SINGLE", "REAL", "FLOAT4", "IEEESINGLE" : Return "SINGLE"
                Case "DATETIME", "DATE", "TIME", "TIMESTAMP" : Return "DATETIME"
                Case "DECIMAL", "NUMERIC", "DEC" : Return "DECIMAL"
                Case Else : Return word
            End Select
        End Function

        ' Column definitions of CREATE TABLE / ALTER TABLE ADD: Jet type names become the agreed declared types.
        Private Sub ColumnDefs(t As List(Of JetTok), first As Integer, last As Integer)
            Dim i = first
            While i <= last
                Dim e = i, d = 0
                While e <= last AndAlso Not (d = 0 AndAlso IsOp(t(e), ","))
                    If IsOp(t(e), "(") Then d += 1
                    If IsOp(t(e), ")") Then d -= 1
                    e += 1
                End While
                If Not (t(i).Is_("CONSTRAINT") OrElse t(i).Is_("PRIMARY") OrElse t(i).Is_("UNIQUE") OrElse t(i).Is_("FOREIGN")) AndAlso i + 1 < e AndAlso t(i + 1).Kind = "I"c Then
                    Dim suffix As String = ""
                    Dim ty = JetType(t(i + 1).Text, suffix)
                    t(i + 1) = New JetTok("R"c, ty)
                    Dim k = i + 2
                    If k < e AndAlso IsOp(t(k), "(") Then
                        k = Match(t, k, 1)
                        ' Jet's COUNTER(seed, increment) honours both numbers. Here the bracketed
                        ' arguments are blanked, so SQLite's AUTOINCREMENT counts from 1 in steps
                        ' of 1. For example, COUNTER(100, 10) numbers rows 1, 2, 3 rather than
                        ' 100, 110, 120.
                        If ty = "INTEGER PRIMARY KEY AUTOINCREMENT" Then
                            For r = i + 2 To k : t(r) = New JetTok("R"c, "") : Next
                        End If
                        k += 1
                    End If
                    If suffix <> "" Then t.Insert(k, New JetTok("R"c, suffix)) : e += 1 : last += 1
                End If
                i = e + 1
            End While
        End Sub

        ' Names with umlauts in another case than the schema's: SQLite folds only ASCII letters.
        Private Function Normalize(name As String, names As Dictionary(Of String, String)) As String
            If names Is Nothing Then Return name
            For Each ch In name
                If AscW(ch) > 127 Then
                    Dim real As String = Nothing
                    If names.TryGetValue(name.ToUpperInvariant(), real) Then Return real
                    Exit For
                End If
            Next
            Return name
        End Function

        Private Function Quote(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        ' ORDER BY: Jet sorts text without regard to case, umlauts beside their letters; a UNION sorts by output names.
        Private Sub OrderBy(t As List(Of JetTok))
            Dim ob = Depth0(t, "ORDER")
            If ob <= 0 OrElse ob + 1 >= t.Count OrElse Not t(ob + 1).Is_("BY") Then Return
            Dim union = Depth0(t, "UNION") >= 0
            Dim i = ob + 2, d = 0, st = i
            While i <= t.Count
                If i = t.Count OrElse (d = 0 AndAlso (IsOp(t(i), ",") OrElse t(i).Is_("ASC") OrElse t(i).Is_("DESC"))) Then
                    If union AndAlso i - st = 3 AndAlso IsOp(t(st + 1), ".") Then t.RemoveRange(st, 2) : i -= 2
                    If i = t.Count OrElse Not t(i - 1).Is_("NOCASE") Then t.Insert(i, New JetTok("R"c, "COLLATE NOCASE")) : i += 1
                    If i < t.Count AndAlso (t(i).Is_("ASC") OrElse t(i).Is_("DESC")) Then i += 1
                    If i >= t.Count OrElse Not IsOp(t(i), ",") Then Exit While
                    st = i + 1
                ElseIf IsOp(t(i), "(") Then
                    d += 1
                ElseIf IsOp(t(i), ")") Then
                    d -= 1
                End If
                i += 1
            End While
        End Sub

        Public Function Translate(sql As String, names As Dictionary(Of String, String)) As JetPlan
            Dim plan As New JetPlan
            Dim t = Tokenize(If(sql, ""))
            t.RemoveAll(Function(x) IsOp(x, ";"))
            If t.Count = 0 Then Return plan
            Dim pno = 0
            ' tokens one by one: literals, names, parameters, operators
            For i = 0 To t.Count - 1
                Dim k = t(i)
                Select Case k.Kind
                    ' Any quoted text matching d.m.yyyy or d/m/yyyy is rewritten as a stored date,
                    ' day first, wherever it stands, unlike Jet, which keeps a string literal as
                    ' written. For example, '01/02/2016' inserted into a Text column arrives as
                    ' '2016-02-01 00:00:00'.
                    Case "S"c
                        ' a date written as text ('01/01/2016') is stored as a date
                        If Regex.IsMatch(k.Text, "^\d{1,2}[./]\d{1,2}[./]\d{4}( \d{1,2}:\d\d(:\d\d)?)?$") AndAlso ParseDate(k.Text, False) IsNot Nothing Then k.Text = DateText(CDate(ParseDate(k.Text, False)))
                        k.Text = "'" & k.Text.Replace("'", "''") & "'"
                        k.Kind = "L"c
                    Case "D"c
                        ' A #...# literal that none of the formats read becomes NULL and the
                        ' statement runs on. Jet instead rejects the statement with a syntax error
                        ' in the date.
                        Dim d = ParseDate(k.Text, True)
                        k.Kind = "L"c
                        k.Text = If(d Is Nothing, "NULL", "'" & DateText(CDate(d)) & "'")
                    Case "Q"c
                        k.Text = Quote(Normalize(k.Text, names))
                    Case "I"c
                        If k.Is_("TRUE") Then
                            ' Jet's True is -1, but here it becomes 1, as ToSqlite also stores
                            ' Boolean True as 1. A condition written the Jet way, such as Flag =
                            ' -1, therefore matches none of these rows.
                            k.Kind = "N"c : k.Text = "1"
                        ElseIf k.Is_("FALSE") Then
                            k.Kind = "N"c : k.Text = "0"
                        ElseIf k.Is_("DISTINCTROW") Then
                            ' Jet's DISTINCTROW drops only duplicate whole source rows, while
                            ' DISTINCT compares just the selected columns. SELECT DISTINCTROW Name
                            ' FROM one table with two rows named alike gives two rows in Jet and
                            ' one here.
                            k.Text = "DISTINCT"
                        Else
                            k.Text = Normalize(k.Text, names)
                        End If
                    Case "P"c
                        If k.Text.ToUpperInvariant() = "@@IDENTITY" Then
                            k.Kind = "R"c : k.Text = "last_insert_rowid()"
                        Else
                            k.Text = "@p" & pno : pno += 1
                        End If
                    Case "O"c
                        ' Only / and + are rewritten. Jet's \ (integer division), Mod and ^ reach
                        ' SQLite unchanged, and SQLite has none of these operators.
                        If k.Text = "/" Then k.Text = "* 1.0 /"
                        If k.Text = "+" AndAlso ((i > 0 AndAlso t(i - 1).Kind = "S"c) OrElse (i + 1 < t.Count AndAlso t(i + 1).Kind = "S"c) OrElse
                                                 (i > 0 AndAlso t(i - 1).Kind = "L"c AndAlso t(i - 1).Text.StartsWith("'"))) Then k.Text = "||"
                End Select
            Next
            ' x & y: Jet joins the text of both (Null as empty text)
            Dim a = 0
            While a < t.Count
                If IsOp(t(a), "&") AndAlso a > 0 AndAlso a + 1 < t.Count Then
                    Dim l = Operand(t, a - 1, -1), r = Operand(t, a + 1, 1)
                    t.Insert(r + 1, New JetTok("O"c, ")"))
                    t.Insert(a + 1, New JetTok("O"c, "("))
                    t.Insert(a + 1, New JetTok("I"c, "JS"))
                    t(a) = New JetTok("O"c, ")")
                    t.Insert(a + 1, New JetTok("O"c, "||"))
                    t.Insert(l, New JetTok("O"c, "("))
                    t.Insert(l, New JetTok("I"c, "JS"))
                    a += 5
                End If
                a += 1
            End While
            ' table IN 'file': the file is attached and the table named in it
            For i = t.Count - 2 To 1 Step -1
                If t(i).Is_("IN") AndAlso t(i + 1).Kind = "L"c AndAlso (t(i - 1).Kind = "I"c OrElse t(i - 1).Kind = "Q"c) Then
                    Dim f = t(i + 1).Text
                    f = f.Substring(1, f.Length - 2).Replace("''", "'")
                    Dim idx = plan.Files.IndexOf(f)
                    If idx < 0 Then plan.Files.Add(f) : idx = plan.Files.Count - 1
                    Dim nm = t(i - 1).Text
                    If t(i - 1).Kind = "I"c Then nm = Quote(nm)
                    t(i - 1) = New JetTok("R"c, "jetdb" & idx & "." & nm)
                    t.RemoveRange(i, 2)
                    If i + 1 < t.Count AndAlso t(i).Kind = "L"c Then t.RemoveAt(i) ' IN '' 'connect string'
                End If
            Next
            Dim verb = t(0).Text.ToUpperInvariant()
            If verb = "DELETE" Then
                Dim f = Depth0(t, "FROM")
                If f > 1 Then t.RemoveRange(1, f - 1)
            ElseIf verb = "SELECT" Then
                Dim s = 1
                If s < t.Count AndAlso (t(s).Is_("DISTINCT") OrElse t(s).Is_("ALL")) Then s += 1
                Dim limit As String = Nothing
                If s + 1 < t.Count AndAlso t(s).Is_("TOP") AndAlso t(s + 1).Kind = "N"c Then
                    ' LIMIT n stops at exactly n rows, unlike Jet's TOP n, which also returns
                    ' every row tied with the last under the ORDER BY. The PERCENT word is
                    ' dropped, so TOP 10 PERCENT gives 10 rows rather than a tenth of them.
                    limit = t(s + 1).Text : t.RemoveRange(s, 2)
                    If s < t.Count AndAlso t(s).Is_("PERCENT") Then t.RemoveAt(s)
                End If
                Dim into = Depth0(t, "INTO"), from = Depth0(t, "FROM")
                If into > 0 AndAlso (from < 0 OrElse into < from) Then
                    Dim e = into + 1
                    While e + 1 < t.Count AndAlso IsOp(t(e + 1), ".") : e += 2 : End While
                    plan.IntoTarget = String.Join("", t.GetRange(into + 1, e - into).ConvertAll(Function(x) If(x.Kind = "I"c, Quote(x.Text), x.Text)))
                    t.RemoveRange(into, e - into + 1)
                End If
                OrderBy(t)
                If limit IsNot Nothing Then t.Add(New JetTok("R"c, "LIMIT " & limit))
            ElseIf verb = "CREATE" OrElse verb = "ALTER" OrElse verb = "DROP" Then
                plan.IsDdl = True
                If verb = "CREATE" AndAlso t.Count > 2 AndAlso t(1).Is_("TABLE") Then
                    Dim p = t.FindIndex(Function(x) IsOp(x, "("))
                    If p > 0 Then ColumnDefs(t, p + 1, Match(t, p, 1) - 1)
                ElseIf verb = "CREATE" AndAlso t.Count > 2 AndAlso (t(1).Is_("PROCEDURE") OrElse t(1).Is_("PROC")) Then
                    t(1) = New JetTok("I"c, "VIEW")
                    Dim asAt = Depth0(t, "AS")
                    If asAt > 3 Then t.RemoveRange(3, asAt - 3) ' a parameter list is not kept
                    OrderBy(t)
                ElseIf verb = "CREATE" AndAlso t.Count > 2 AndAlso t(1).Is_("VIEW") Then
                    OrderBy(t)
                ElseIf verb = "CREATE" Then
                    Dim w = Depth0(t, "WITH")
                    ' Jet's index options WITH PRIMARY, DISALLOW NULL and IGNORE NULL are cut off
                    ' here. The index is created as a plain one, so it neither acts as a primary
                    ' key nor refuses Null values as it would in Jet.
                    If w > 0 AndAlso Depth0(t, "INDEX") > 0 Then t.RemoveRange(w, t.Count - w)
                ElseIf verb = "DROP" AndAlso t.Count > 1 AndAlso (t(1).Is_("PROCEDURE") OrElse t(1).Is_("PROC")) Then
                    t(1) = New JetTok("I"c, "VIEW")
                ElseIf verb = "DROP" AndAlso t.Count > 3 AndAlso t(1).Is_("INDEX") Then
                    Dim o = Depth0(t, "ON")
                    If o > 0 Then t.RemoveRange(o, t.Count - o)
                ElseIf verb = "ALTER" AndAlso t.Count > 4 AndAlso t(1).Is_("TABLE") Then
                    Dim tbl = If(t(2).Kind = "I"c, Quote(t(2).Text), t(2).Text)
                    Dim op = t(3).Text.ToUpperInvariant()
                    Dim c = 4
                    If t(c).Is_("COLUMN") Then c += 1
                    If op = "ADD" Then
                        ColumnDefs(t, c, t.Count - 1)
                        Dim i = c, d = 0, st = c
                        While i <= t.Count
                            If i = t.Count OrElse (d = 0 AndAlso IsOp(t(i), ",")) Then
                                plan.Sqls.Add("ALTER TABLE " & tbl & " ADD COLUMN " & Join(t.GetRange(st, i - st)))
                                st = i + 1
                            ElseIf IsOp(t(i), "(") Then
                                d += 1
                            ElseIf IsOp(t(i), ")") Then
                                d -= 1
                            End If
                            i += 1
                        End While
                        Return plan
                    ElseIf op = "ALTER" Then
                        plan.AlterTable = t(2).Text.Trim(""""c)
                        plan.AlterColumn = t(c).Text.Trim(""""c)
                        ColumnDefs(t, c, t.Count - 1)
                        plan.AlterType = Join(t.GetRange(c + 1, t.Count - c - 1))
                        Return plan
                    ElseIf op = "DROP" Then
                        plan.Sqls.Add("ALTER TABLE " & tbl & " DROP COLUMN " & Join(t.GetRange(c, t.Count - c)))
                        Return plan
                    End If
                End If
            End If
            AliasColumns(t)
            plan.Sqls.Add(Join(t))
            Return plan
        End Function

        ' t.col in a select list gets "AS col": Jet names the column col, SQLite may make it "col:1".
        Private Sub AliasColumns(t As List(Of JetTok))
            For i = 0 To t.Count - 1
                If Not t(i).Is_("SELECT") Then Continue For
                Dim k = i + 1, d = 0
                While k < t.Count AndAlso (t(k).Is_("DISTINCT") OrElse t(k).Is_("ALL")) : k += 1 : End While
                Dim st = k
                While k <= t.Count
                    Dim endItem = k = t.Count
                    If Not endItem Then
                        If IsOp(t(k), "(") Then d += 1
                        If IsOp(t(k), ")") Then d -= 1
                        endItem = d < 0 OrElse (d = 0 AndAlso (IsOp(t(k), ",") OrElse t(k).Is_("FROM") OrElse t(k).Is_("INTO") OrElse t(k).Is_("UNION")))
                    End If
                    If endItem Then
                        If k - st = 3 AndAlso IsOp(t(st + 1), ".") AndAlso (t(st + 2).Kind = "I"c OrElse t(st + 2).Kind = "Q"c) AndAlso t(st).Kind <> "O"c Then
                            t.Insert(k, New JetTok(t(st + 2).Kind, t(st + 2).Text))
                            t.Insert(k, New JetTok("R"c, "AS"))
                            k += 2
                        End If
                        If k >= t.Count OrElse Not IsOp(t(k), ",") Then Exit While
                        st = k + 1
                    End If
                    k += 1
                End While
            Next
        End Sub

        Private Function Join(t As List(Of JetTok)) As String
            Dim sb As New StringBuilder
            For Each k In t
                If k.Text = "" Then Continue For
                If sb.Length > 0 Then sb.Append(" "c)
                sb.Append(k.Text)
            Next
            Return sb.ToString()
        End Function

        ' Value as SQLite gets it: dates as text, Yes/No as 0/1, Currency as a double.
        Public Function ToSqlite(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is DateTime Then Return DateText(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            ' Jet keeps Currency as an exact scaled integer with four decimal places. Values here
            ' pass through double, so sums can carry binary rounding: 0.1 plus 0.2 gives
            ' 0.30000000000000004 rather than 0.3.
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return Convert.ToDouble(v)
            If TypeOf v Is TimeSpan Then Return DateText(New DateTime(1899, 12, 30).Add(CType(v, TimeSpan)))
            Return v
        End Function

        ' Declared (Jet) column type → the .NET type a Jet DataSet holds.
        Public Function ClrType(decl As String) As Type
            Dim w = Regex.Match(If(decl, "").ToUpperInvariant(), "^[A-Z0-9_]+").Value
            Select Case w
                Case "DATETIME", "DATE", "TIME", "TIMESTAMP" : Return GetType(DateTime)
                Case "BIT", "YESNO", "BOOLEAN", "LOGICAL", "BOOL" : Return GetType(Boolean)
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC" : Return GetType(Decimal)
                Case "DOUBLE", "FLOAT", "REAL" : Return GetType(Double)
                Case "SINGLE" : Return GetType(Single)
                Case "INTEGER", "INT", "LONG", "COUNTER", "AUTOINCREMENT" : Return GetType(Integer)
                Case "SHORT", "SMALLINT" : Return GetType(Short)
                Case "BYTE", "TINYINT" : Return GetType(Byte)
                Case "TEXT", "VARCHAR", "CHAR", "MEMO", "LONGTEXT", "NVARCHAR", "NCHAR", "STRING", "NTEXT" : Return GetType(String)
                Case "BLOB", "OLEOBJECT", "LONGBINARY", "IMAGE", "BINARY", "VARBINARY" : Return GetType(Byte())
                Case Else : Return Nothing
            End Select
        End Function

        Public Function ToClr(v As Object, ty As Type) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse ty Is Nothing OrElse v.GetType() Is ty Then Return If(v, DBNull.Value)
            Try
                If ty Is GetType(DateTime) Then
                    If TypeOf v Is String Then
                        Dim d = ParseDate(CStr(v), False)
                        Return If(d, DBNull.Value)
                    End If
                    If TypeOf v Is Double OrElse TypeOf v Is Long Then Return DateTime.FromOADate(Convert.ToDouble(v))
                    Return Convert.ToDateTime(v, Culture)
                ElseIf ty Is GetType(Boolean) Then
                    If TypeOf v Is String Then
                        Dim s = CStr(v).Trim()
                        Return s.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse s.Equals("ja", StringComparison.OrdinalIgnoreCase) OrElse (IsNumeric(s) AndAlso Val(s) <> 0)
                    End If
                    Return Convert.ToDouble(v) <> 0
                ElseIf ty Is GetType(String) Then
                    If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
                    Return Convert.ToString(v, Culture)
                ElseIf ty Is GetType(Byte()) Then
                    Return If(TypeOf v Is String, Encoding.UTF8.GetBytes(CStr(v)), v)
                End If
                Return Convert.ChangeType(v, ty, Culture)
            Catch ex As Exception
                Return DBNull.Value
            End Try
        End Function

        Private Registered As Boolean
        Public Sub RegisterFunctions()
            If Registered Then Return
            Registered = True
            SqliteFunction.RegisterFunction(GetType(JetConcat))
            SqliteFunction.RegisterFunction(GetType(JetCStr))
            SqliteFunction.RegisterFunction(GetType(JetNoCase))
            SqliteFunction.RegisterFunction(GetType(JetFormat))
        End Sub

        ' Jet's text of a value (CStr): whole numbers without ".0", dates as the short date.
        Public Function JetText(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            If TypeOf v Is Double Then Return CDbl(v).ToString(CultureInfo.CurrentCulture)
            If TypeOf v Is String AndAlso Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$") Then
                Return CStr(ParseDate(CStr(v), False))
            End If
            Return Convert.ToString(v, CultureInfo.CurrentCulture)
        End Function
    End Module

    <SqliteFunction(Name:="JS", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetConcat
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            ' A Null operand yields empty text, so Null & Null gives '' here, whereas Jet's &
            ' gives Null when both sides are Null.
            Return If(JetText(args(0)), "")
        End Function
    End Class

    <SqliteFunction(Name:="CSTR", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCStr
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Return If(CObj(JetText(args(0))), DBNull.Value)
        End Function
    End Class

    ' Jet's Format(value, format), e.g. Format(EndeDatum,'MM.yyyy') of the monthly overview.
    <SqliteFunction(Name:="FORMAT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormat
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Dim v As Object = args(0)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is String AndAlso Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$") Then v = ParseDate(CStr(v), False)
            Return Microsoft.VisualBasic.Strings.Format(v, Convert.ToString(args(1)))
        End Function
    End Class

    ' Jet compares text without regard to case, umlauts included (SQLite's own NOCASE folds only A-Z).
    <SqliteFunction(Name:="NOCASE", FuncType:=FunctionType.Collation)>
    Friend Class JetNoCase
        Inherits SqliteFunction
        Public Overrides Function Compare(param1 As String, param2 As String) As Integer
            Return CultureInfo.InvariantCulture.CompareInfo.Compare(param1, param2, CompareOptions.IgnoreCase)
        End Function
    End Class

End Namespace
