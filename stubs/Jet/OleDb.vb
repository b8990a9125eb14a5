' Stands in for the Jet OLE DB provider (System.Data.OleDb, not implemented by Mono): each .rkdb file is an SQLite file.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Only the Tables field is defined here, while the real OleDbSchemaGuid has a field for each
    ''' schema rowset, such as Columns, Indexes and Primary_Keys.
    ''' </summary>
    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbException
        Inherits DbException
        Public Sub New(message As String, errorCode As Integer, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
            HResult = errorCode
        End Sub
    End Class

    Public Class OleDbConnection
        Inherits DbConnection

        Private _cs As String = ""
        Friend Sql As SqliteConnection
        Private Shared ReadOnly NameCache As New Dictionary(Of String, KeyValuePair(Of Long, Dictionary(Of String, String)))
        Private Shared ReadOnly TypeCache As New Dictionary(Of String, Dictionary(Of String, Type))

        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            _cs = If(connectionString, "")
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _cs
            End Get
            Set(value As String)
                _cs = If(value, "")
            End Set
        End Property
        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return JetSql.DataSourceOf(_cs)
            End Get
        End Property
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' A fixed text, returned even while the connection is closed. The real
                ' OleDbConnection.ServerVersion gives the provider's version and throws
                ' InvalidOperationException on a closed connection.
                Return "04.00.0000"
            End Get
        End Property
        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Sql Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides Sub Open()
            If Sql IsNot Nothing Then Throw New InvalidOperationException("Die Verbindung ist bereits geöffnet.")
            Dim src = JetSql.DataSourceOf(_cs)
            Dim path = JetSql.FilePath(src)
            If src = "" OrElse Not IO.File.Exists(path) Then
                Throw New OleDbException("Die Datei '" & src & "' konnte nicht gefunden werden.", -2147467259)
            End If
            JetSql.RegisterFunctions()
            Dim b As New SqliteConnectionStringBuilder()
            b.DataSource = path
            b.Version = 3
            b.Pooling = False
            b.DefaultTimeout = 30
            Dim c As New SqliteConnection(b.ToString())
            c.Open()
            Sql = c
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        Public Overrides Sub Close()
            If Sql Is Nothing Then Return
            Sql.Close()
            Sql.Dispose()
            Sql = Nothing
            OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub
        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return CType(BeginDbTransaction(IsolationLevel.ReadCommitted), OleDbTransaction)
        End Function
        ''' <summary>
        ''' The requested isolation level is ignored, and the transaction made here always reports
        ''' ReadCommitted. The real OleDbConnection passes the level on to the provider.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If Sql Is Nothing Then Throw New InvalidOperationException("Die Verbindung ist nicht geöffnet.")
            Return New OleDbTransaction(Me, Sql.BeginTransaction())
        End Function
        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        ' Schema names in upper case → as spelt in the file (kept per file and schema version).
        Friend Function SchemaNames() As Dictionary(Of String, String)
            Dim ver = CLng(Scalar("PRAGMA schema_version"))
            Dim key = JetSql.DataSourceOf(_cs).ToUpperInvariant()
            SyncLock NameCache
                Dim hit As KeyValuePair(Of Long, Dictionary(Of String, String)) = Nothing
                If NameCache.TryGetValue(key, hit) AndAlso hit.Key = ver Then Return hit.Value
            End SyncLock
            Dim names As New Dictionary(Of String, String)
            Dim types As New Dictionary(Of String, Type)
            For Each tbl In Rows("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%'")
                names(CStr(tbl(0)).ToUpperInvariant()) = CStr(tbl(0))
                Try
                    For Each col In Rows("PRAGMA table_info(""" & CStr(tbl(0)).Replace("""", """""") & """)")
                        Dim up = CStr(col(1)).ToUpperInvariant()
                        names(up) = CStr(col(1))
                        If CStr(tbl(1)) <> "table" Then Continue For
                        Dim ty = JetSql.ClrType(Convert.ToString(col(2)))
                        Dim had As Type = Nothing
                        If types.TryGetValue(up, had) AndAlso had IsNot ty Then ty = Nothing
                        types(up) = ty
                    Next
                Catch ex As SqliteException
                End Try
            Next
            SyncLock NameCache
                NameCache(key) = New KeyValuePair(Of Long, Dictionary(Of String, String))(ver, names)
                TypeCache(key) = types
            End SyncLock
            Return names
        End Function

        ' Declared type of a column name that means the same type in every table of the file (for results without one).
        Friend Function ColumnTypes() As Dictionary(Of String, Type)
            SyncLock NameCache
                Dim d As Dictionary(Of String, Type) = Nothing
                TypeCache.TryGetValue(JetSql.DataSourceOf(_cs).ToUpperInvariant(), d)
                Return d
            End SyncLock
        End Function

        Friend Function Scalar(sqlText As String) As Object
            Using c = Sql.CreateCommand()
                c.CommandText = sqlText
                Return c.ExecuteScalar()
            End Using
        End Function

        Friend Function Rows(sqlText As String) As List(Of Object())
            Dim l As New List(Of Object())
            Using c = Sql.CreateCommand()
                c.CommandText = sqlText
                Using r = c.ExecuteReader()
                    While r.Read()
                        Dim v(r.FieldCount - 1) As Object
                        For i = 0 To r.FieldCount - 1
                            Try
                                v(i) = r.GetValue(i)
                            Catch ex As FormatException
                                v(i) = DBNull.Value
                            End Try
                        Next
                        l.Add(v)
                    End While
                End Using
            End Using
            Return l
        End Function

        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            If Sql Is Nothing Then Throw New InvalidOperationException("Die Verbindung ist geschlossen.")
            ' Any schema other than Tables throws NotSupportedException here, while the real
            ' method also accepts the other OleDbSchemaGuid rowsets. In the rows that are
            ' returned, the catalog, schema, description, GUID, property id and both dates stay
            ' null, and TABLE_TYPE is only TABLE or VIEW. The real Jet provider fills in the
            ' dates.
            If schema <> OleDbSchemaGuid.Tables Then Throw New NotSupportedException("Nur OleDbSchemaGuid.Tables wird unterstützt.")
            Dim r = If(restrictions, New Object() {})
            Dim want = Function(i As Integer, v As String) i >= r.Length OrElse r(i) Is Nothing OrElse String.Equals(CStr(r(i)), v, StringComparison.OrdinalIgnoreCase)
            Dim dt As New DataTable("Tables")
            For Each c In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE", "DESCRIPTION"}
                dt.Columns.Add(c, GetType(String))
            Next
            dt.Columns.Add("TABLE_GUID", GetType(Guid))
            dt.Columns.Add("TABLE_PROPID", GetType(Long))
            dt.Columns.Add("DATE_CREATED", GetType(DateTime))
            dt.Columns.Add("DATE_MODIFIED", GetType(DateTime))
            For Each tbl In Rows("SELECT name, upper(type) FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' ORDER BY name")
                If want(2, CStr(tbl(0))) AndAlso want(3, CStr(tbl(1))) Then dt.Rows.Add(DBNull.Value, DBNull.Value, tbl(0), tbl(1), DBNull.Value)
            Next
            Return dt
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter
        Private _value As Object
        Private _name As String = ""
        Private _src As String = ""
        Public Sub New()
        End Sub
        Public Sub New(name As String, value As Object)
            _name = If(name, "") : _value = value
        End Sub
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String
            Get
                Return _name
            End Get
            Set(v As String)
                _name = If(v, "")
            End Set
        End Property
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String
            Get
                Return _src
            End Get
            Set(v As String)
                _src = If(v, "")
            End Set
        End Property
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object
            Get
                Return _value
            End Get
            Set(v As Object)
                _value = v
            End Set
        End Property
        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly _list As New List(Of OleDbParameter)

        Public Overloads Function Add(p As OleDbParameter) As OleDbParameter
            ' This method does not check for a null parameter or for one already held by a
            ' collection. The real OleDbParameterCollection throws ArgumentNullException or
            ' ArgumentException for these cases.
            _list.Add(p) : Return p
        End Function
        Public Overloads Overrides Function Add(value As Object) As Integer
            _list.Add(CType(value, OleDbParameter)) : Return _list.Count - 1
        End Function
        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(name, value))
        End Function
        Public Overrides Sub AddRange(values As Array)
            For Each v In values : Add(v) : Next
        End Sub
        Public Overrides Sub Clear()
            _list.Clear()
        End Sub
        Public Overrides Function Contains(value As Object) As Boolean
            Return _list.Contains(TryCast(value, OleDbParameter))
        End Function
        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_list, ICollection).CopyTo(array, index)
        End Sub
        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Public Overrides Function GetEnumerator() As IEnumerator
            Return _list.GetEnumerator()
        End Function
        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _list(index)
        End Function
        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            ' A name that is not found gives index -1, so the list throws
            ' ArgumentOutOfRangeException. The real collection throws IndexOutOfRangeException for
            ' an unknown parameter name.
            Return _list(IndexOf(parameterName))
        End Function
        Public Overrides Function IndexOf(value As Object) As Integer
            Return _list.IndexOf(TryCast(value, OleDbParameter))
        End Function
        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _list.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Overrides Sub Insert(index As Integer, value As Object)
            _list.Insert(index, CType(value, OleDbParameter))
        End Sub
        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property
        Public Overrides Sub Remove(value As Object)
            _list.Remove(TryCast(value, OleDbParameter))
        End Sub
        Public Overrides Sub RemoveAt(index As Integer)
            _list.RemoveAt(index)
        End Sub
        Public Overrides Sub RemoveAt(parameterName As String)
            _list.RemoveAt(IndexOf(parameterName))
        End Sub
        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _list(index) = CType(value, OleDbParameter)
        End Sub
        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _list(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _list
            End Get
        End Property
    End Class

    ' A local transaction: the SQLite transaction of the connection's file (rolled back when the connection closes first).
    Public NotInheritable Class OleDbTransaction
        Inherits DbTransaction
        Private ReadOnly _conn As OleDbConnection
        Private ReadOnly _tx As SqliteTransaction

        Friend Sub New(conn As OleDbConnection, tx As SqliteTransaction)
            _conn = conn : _tx = tx
        End Sub
        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _conn
            End Get
        End Property
        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return IsolationLevel.ReadCommitted
            End Get
        End Property
        Public Overrides Sub Commit()
            _tx.Commit()
        End Sub
        Public Overrides Sub Rollback()
            _tx.Rollback()
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tx.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbCommand
        Inherits DbCommand

        Private _conn As OleDbConnection
        Private ReadOnly _params As New OleDbParameterCollection
        Private _text As String = ""

        Public Sub New()
        End Sub
        Public Sub New(cmdText As String, connection As OleDbConnection)
            _text = If(cmdText, "") : _conn = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return _text
            End Get
            Set(v As String)
                _text = If(v, "")
            End Set
        End Property
        ''' <summary>
        ''' This value is stored but never handed to the SQLite command. The real OleDbCommand
        ''' applies it as the command's timeout.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both
        Public Shadows Property Connection As OleDbConnection
            Get
                Return _conn
            End Get
            Set(v As OleDbConnection)
                _conn = v
            End Set
        End Property
        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _conn
            End Get
            Set(v As DbConnection)
                _conn = CType(v, OleDbConnection)
            End Set
        End Property
        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _params
            End Get
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _params
            End Get
        End Property
        ''' <summary>
        ''' This property is never read when the command runs, so the command runs on the connection
        ''' whether or not a transaction is set. The real OleDbCommand throws
        ''' InvalidOperationException when its connection has a pending local transaction that this
        ''' property does not hold.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction
        ''' <summary>
        ''' Cancel has an empty body here, because Run has already read the whole result by the time
        ''' it returns. The real OleDbCommand asks the provider to stop a running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub
        Public Overrides Sub Prepare()
        End Sub
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Run().RecordsAffected
        End Function
        Public Overrides Function ExecuteScalar() As Object
            Dim r = Run()
            If r.FieldCount > 0 AndAlso r.Read() Then Return r.GetValue(0)
            Return Nothing
        End Function
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Dim r = Run()
            ' The reader already holds every row, so the connection is closed at once, before the
            ' reader is even returned. The real reader closes the connection only when the reader
            ' itself is closed.
            If (behavior And CommandBehavior.CloseConnection) <> 0 Then _conn.Close()
            Return r
        End Function

        Private Function Bind(c As SqliteCommand, sqlText As String) As SqliteCommand
            c.CommandText = sqlText
            c.Parameters.Clear()
            For Each m As Match In Regex.Matches(sqlText, "@p(\d+)\b")
                Dim i = CInt(m.Groups(1).Value)
                If c.Parameters.Contains(m.Value) Then Continue For
                If i >= _params.Count Then Throw New OleDbException("Für mindestens einen erforderlichen Parameter wurde kein Wert angegeben.", -2147217904)
                c.Parameters.Add(New SqliteParameter(m.Value, JetSql.ToSqlite(_params(i).Value)))
            Next
            Return c
        End Function

        Friend Function Run() As OleDbDataReader
            If _conn Is Nothing OrElse _conn.Sql Is Nothing Then Throw New InvalidOperationException("Die Verbindung ist nicht geöffnet.")
            If CommandType = CommandType.TableDirect Then _text = "SELECT * FROM [" & _text & "]"
            Dim plan = JetSql.Translate(_text, _conn.SchemaNames())
            Dim c = _conn.Sql.CreateCommand()
            Try
                For i = 0 To plan.Files.Count - 1
                    Dim f = JetSql.FilePath(plan.Files(i))
                    If Not IO.File.Exists(f) Then Throw New OleDbException("Die Datei '" & plan.Files(i) & "' konnte nicht gefunden werden.", -2147467259)
                    c.CommandText = "ATTACH DATABASE @f AS jetdb" & i
                    c.Parameters.Clear()
                    c.Parameters.Add(New SqliteParameter("@f", f))
                    c.ExecuteNonQuery()
                Next
                If plan.AlterTable IsNot Nothing Then Return AlterColumn(c, plan)
                If plan.IntoTarget IsNot Nothing Then
                    ' make-table query: the new table takes the declared types of the query's columns
                    Dim defs As New List(Of String)
                    Using r = Bind(c, plan.Sqls(0)).ExecuteReader()
                        For i = 0 To r.FieldCount - 1
                            defs.Add("""" & r.GetName(i).Replace("""", """""") & """ " & r.GetDataTypeName(i))
                        Next
                    End Using
                    c.Parameters.Clear()
                    c.CommandText = "CREATE TABLE " & plan.IntoTarget & " (" & String.Join(", ", defs) & ")"
                    c.ExecuteNonQuery()
                    plan.Sqls(0) = "INSERT INTO " & plan.IntoTarget & " " & plan.Sqls(0)
                End If
                Dim result As OleDbDataReader = Nothing
                For Each s In plan.Sqls
                    Using r = Bind(c, s).ExecuteReader()
                        result = New OleDbDataReader(r, _conn.ColumnTypes())
                    End Using
                Next
                If plan.IsDdl OrElse result Is Nothing Then Return New OleDbDataReader(Nothing)
                Return result
            Catch ex As SqliteException
                Dim msg = ex.Message
                Dim code = -2147467259
                If msg.Contains("no such table") Then code = -2147217865
                If msg.Contains("no such column") Then code = -2147217904
                If msg.Contains("syntax error") Then code = -2147217900
                If msg.Contains("constraint") Then code = -2147467259
                Throw New OleDbException(msg & " [" & _text & "]", code, ex)
            Finally
                c.Parameters.Clear()
                For i = 0 To plan.Files.Count - 1
                    Try
                        c.CommandText = "DETACH DATABASE jetdb" & i
                        c.ExecuteNonQuery()
                    Catch ex As SqliteException
                    End Try
                Next
                c.Dispose()
            End Try
        End Function

        ' ALTER TABLE t ALTER COLUMN c type: the column's declared type is changed in the stored schema.
        Private Function AlterColumn(c As SqliteCommand, plan As JetPlan) As OleDbDataReader
            c.CommandText = "SELECT sql FROM sqlite_master WHERE type='table' AND name=@t COLLATE NOCASE"
            c.Parameters.Add(New SqliteParameter("@t", plan.AlterTable))
            Dim ddl = TryCast(c.ExecuteScalar(), String)
            If ddl Is Nothing Then Throw New OleDbException("Tabelle '" & plan.AlterTable & "' nicht gefunden.", -2147217865)
            Dim rx As New Regex("([(,]\s*)(""" & Regex.Escape(plan.AlterColumn) & """|\[" & Regex.Escape(plan.AlterColumn) & "\]|" & Regex.Escape(plan.AlterColumn) & ")\s+[A-Za-z]+(\s*\([^)]*\))?(\s+COLLATE\s+\w+)?", RegexOptions.IgnoreCase)
            If Not rx.IsMatch(ddl) Then Throw New OleDbException("Feld '" & plan.AlterColumn & "' nicht gefunden.", -2147217904)
            ddl = rx.Replace(ddl, "$1""" & plan.AlterColumn.Replace("$", "$$") & """ " & plan.AlterType.Replace("$", "$$"), 1)
            Dim ver = CLng(_conn.Scalar("PRAGMA schema_version"))
            c.CommandText = "PRAGMA writable_schema=ON"
            c.ExecuteNonQuery()
            c.CommandText = "UPDATE sqlite_master SET sql=@s WHERE type='table' AND name=@t COLLATE NOCASE"
            c.Parameters.Add(New SqliteParameter("@s", ddl))
            c.ExecuteNonQuery()
            c.Parameters.Clear()
            c.CommandText = "PRAGMA schema_version=" & (ver + 1)
            c.ExecuteNonQuery()
            c.CommandText = "PRAGMA writable_schema=OFF"
            c.ExecuteNonQuery()
            Return New OleDbDataReader(Nothing)
        End Function
    End Class

    ' A result read in full, its values in the types a Jet DataSet holds (by the columns' declared types).
    Public Class OleDbDataReader
        Inherits DbDataReader
        Private ReadOnly _names As New List(Of String)
        Private ReadOnly _decl As New List(Of String)
        Private ReadOnly _types As New List(Of Type)
        Private ReadOnly _rows As New List(Of Object())
        Private _pos As Integer = -1
        Private _closed As Boolean
        Private ReadOnly _affected As Integer = -1

        ''' <summary>
        ''' The entire SQLite result is read while the reader is built, so later reads never touch
        ''' the connection. The real OleDbDataReader fetches rows from the provider as Read is
        ''' called, which needs the connection to stay open.
        ''' </summary>
        Friend Sub New(r As SqliteDataReader, Optional known As Dictionary(Of String, Type) = Nothing)
            If r Is Nothing Then _affected = 0 : Return
            If r.FieldCount = 0 Then _affected = r.RecordsAffected : Return
            For i = 0 To r.FieldCount - 1
                _names.Add(r.GetName(i))
                _decl.Add(r.GetDataTypeName(i))
                Dim ty = JetSql.ClrType(_decl(i))
                If ty Is Nothing AndAlso known IsNot Nothing Then known.TryGetValue(_names(i).ToUpperInvariant(), ty)
                _types.Add(ty)
            Next
            While r.Read()
                Dim v(r.FieldCount - 1) As Object
                For i = 0 To r.FieldCount - 1
                    Try
                        v(i) = r.GetValue(i)
                    Catch ex As Exception
                        Try
                            v(i) = r.GetString(i)
                        Catch ex2 As Exception
                            v(i) = DBNull.Value
                        End Try
                    End Try
                    v(i) = JetSql.ToClr(v(i), _types(i))
                Next
                _rows.Add(v)
            End While
            ' columns without a declared type (expressions) take the type of their values
            For i = 0 To _types.Count - 1
                If _types(i) IsNot Nothing Then Continue For
                Dim ty As Type = Nothing
                For Each row In _rows
                    If TypeOf row(i) Is DBNull Then Continue For
                    Dim vt = row(i).GetType()
                    If ty Is Nothing OrElse ty Is vt Then
                        ty = vt
                    ElseIf (ty Is GetType(Long) AndAlso vt Is GetType(Double)) OrElse (ty Is GetType(Double) AndAlso vt Is GetType(Long)) Then
                        ty = GetType(Double)
                    Else
                        ty = GetType(Object)
                    End If
                Next
                ' text in the stored date form (e.g. Max(Datum)) is a date
                If ty Is GetType(String) AndAlso _rows.TrueForAll(Function(row) TypeOf row(i) Is DBNull OrElse Regex.IsMatch(CStr(row(i)), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$")) Then ty = GetType(DateTime)
                If ty Is GetType(Long) AndAlso _rows.TrueForAll(Function(row) TypeOf row(i) Is DBNull OrElse Math.Abs(CLng(row(i))) <= Integer.MaxValue) Then ty = GetType(Integer)
                _types(i) = If(ty, GetType(Object))
                If ty IsNot Nothing AndAlso ty IsNot GetType(Object) Then
                    For Each row In _rows : row(i) = JetSql.ToClr(row(i), ty) : Next
                End If
            Next
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _names.Count
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _rows.Count > 0
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _affected
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property
        Public Overrides Sub Close()
            ' Close only sets the flag, so Read and the getters keep working on a closed reader.
            ' The real OleDbDataReader throws InvalidOperationException for these after Close.
            _closed = True
        End Sub
        Public Overrides Function Read() As Boolean
            If _pos < _rows.Count Then _pos += 1
            Return _pos < _rows.Count
        End Function
        Public Overrides Function NextResult() As Boolean
            _pos = _rows.Count
            Return False
        End Function
        Public Overrides Function GetName(ordinal As Integer) As String
            Return _names(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Dim i = _names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            ' This returns the SQLite declared type text from the file. The real reader returns
            ' OLE DB type names such as DBTYPE_I4.
            Return _decl(ordinal)
        End Function
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return _types(ordinal)
        End Function
        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return _rows(_pos)(ordinal)
        End Function
        Public Overrides Function GetValues(values() As Object) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            Array.Copy(_rows(_pos), values, n)
            Return n
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return TypeOf GetValue(ordinal) Is DBNull
        End Function
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            ' The typed getters convert through Convert, so GetInt32 on a Double or on a numeric
            ' string succeeds here. The real OleDbDataReader does no such conversion and throws
            ' InvalidCastException when the stored type differs.
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function
        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function
        ' GetBytes/GetChars: copy a part of the whole value; its length when no buffer is given.
        Private Shared Function CopyPart(whole As Array, dataOffset As Long, buffer As Array, bufferOffset As Integer, length As Integer) As Long
            If buffer Is Nothing Then Return whole.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, whole.Length - dataOffset)))
            Array.Copy(whole, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function
        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Return CopyPart(CType(GetValue(ordinal), Byte()), dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function
        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Return CopyPart(GetString(ordinal).ToCharArray(), dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function
        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function
        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function
        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Dim v = GetValue(ordinal)
            Return If(TypeOf v Is Guid, CType(v, Guid), New Guid(CStr(v)))
        End Function
        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function
        Public Overrides Function GetString(ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal))
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
        ''' <summary>
        ''' The table has only six columns, with ColumnSize -1, AllowDBNull true and IsKey false for
        ''' every column. The real schema table has many more columns, such as NumericPrecision,
        ''' IsUnique and BaseTableName, filled from the provider's metadata.
        ''' </summary>
        Public Overrides Function GetSchemaTable() As DataTable
            Dim dt As New DataTable("SchemaTable")
            dt.Columns.Add("ColumnName", GetType(String))
            dt.Columns.Add("ColumnOrdinal", GetType(Integer))
            dt.Columns.Add("ColumnSize", GetType(Integer))
            dt.Columns.Add("DataType", GetType(Type))
            dt.Columns.Add("AllowDBNull", GetType(Boolean))
            dt.Columns.Add("IsKey", GetType(Boolean))
            For i = 0 To FieldCount - 1
                dt.Rows.Add(_names(i), i, -1, _types(i), True, False)
            Next
            Return dt
        End Function
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Friend Builder As OleDbCommandBuilder

        Public Sub New()
        End Sub
        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub
        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub
        Public Sub New(selectCommandText As String, selectConnectionString As String)
            SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(v As OleDbCommand)
                MyBase.SelectCommand = v
            End Set
        End Property
        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(v As OleDbCommand)
                MyBase.InsertCommand = v
            End Set
        End Property
        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(v As OleDbCommand)
                MyBase.UpdateCommand = v
            End Set
        End Property
        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(v As OleDbCommand)
                MyBase.DeleteCommand = v
            End Set
        End Property


        Protected Overrides Function Update(dataRows() As DataRow, tableMapping As DataTableMapping) As Integer
            If Builder IsNot Nothing AndAlso dataRows.Length > 0 Then Builder.Prepare(dataRows(0).Table)
            Return MyBase.Update(dataRows, tableMapping)
        End Function

        ' Jet's Yes/No fields hold No for a null
        Protected Overrides Sub OnRowUpdating(value As RowUpdatingEventArgs)
            If value.Command IsNot Nothing AndAlso value.Row IsNot Nothing Then
                For Each p As DbParameter In value.Command.Parameters
                    ' The real OleDbDataAdapter sends parameter values unchanged. Here a null
                    ' current value bound to a Boolean DataTable column is turned into False
                    ' before the command runs.
                    If IsDBNull(p.Value) AndAlso p.SourceVersion = DataRowVersion.Current AndAlso value.Row.Table.Columns.Contains(p.SourceColumn) AndAlso value.Row.Table.Columns(p.SourceColumn).DataType Is GetType(Boolean) Then p.Value = False
                Next
            End If
            MyBase.OnRowUpdating(value)
        End Sub

        Protected Overrides Sub OnRowUpdated(value As RowUpdatedEventArgs)
            ' a new row learns the number its counter column got
            If Builder IsNot Nothing AndAlso value.Status = UpdateStatus.Continue AndAlso value.StatementType = StatementType.Insert Then Builder.FetchKey(value.Row)
            MyBase.OnRowUpdated(value)
        End Sub
    End Class

    ' Makes the INSERT/UPDATE/DELETE commands for an adapter whose SELECT reads one table (rows found by the primary key).
    Public Class OleDbCommandBuilder
        Inherits Component

        Private _da As OleDbDataAdapter
        Private _made As New List(Of OleDbCommand)
        Private _key As String, _keyCol As String, _auto As Boolean

        ''' <summary>
        ''' This property is stored but never read. With a primary key, the commands made here find
        ''' the row by its key alone. The real OleDbCommandBuilder, under this default
        ''' CompareAllSearchableValues, puts every original searchable value into the WHERE clause
        ''' of UPDATE and DELETE.
        ''' </summary>
        Public Property ConflictOption As ConflictOption = ConflictOption.CompareAllSearchableValues

        Public Sub New(adapter As OleDbDataAdapter)
            DataAdapter = adapter
        End Sub

        Public Property DataAdapter As OleDbDataAdapter
            Get
                Return _da
            End Get
            Set(v As OleDbDataAdapter)
                If _da IsNot Nothing Then _da.Builder = Nothing
                _da = v
                If _da IsNot Nothing Then _da.Builder = Me
            End Set
        End Property


        Private Function Mine(c As OleDbCommand) As Boolean
            Return c Is Nothing OrElse _made.Contains(c)
        End Function

        Friend Sub Prepare(table As DataTable)
            ' The commands are rebuilt from the table's current columns at each Update, and only
            ' the adapter commands that are unset or were made by this builder get replaced. The
            ' real builder builds them once and does not replace commands the caller has set.
            If Not (Mine(_da.InsertCommand) OrElse Mine(_da.UpdateCommand) OrElse Mine(_da.DeleteCommand)) Then Return
            Dim sel = _da.SelectCommand
            Dim conn = sel.Connection
            Dim m = Regex.Match(sel.CommandText, "\bFROM\s+(\[[^\]]+\]|[^\s,;()]+)", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New InvalidOperationException("Die SELECT-Anweisung nennt keine Tabelle.")
            Dim tbl = m.Groups(1).Value.Trim("["c, "]"c)
            Dim wasClosed = conn.State = ConnectionState.Closed
            If wasClosed Then conn.Open()
            Dim info As List(Of Object())
            Try
                info = conn.Rows("PRAGMA table_info(""" & tbl.Replace("""", """""") & """)")
            Finally
                If wasClosed Then conn.Close()
            End Try
            If info.Count = 0 Then Throw New OleDbException("Die Tabelle '" & tbl & "' wurde nicht gefunden.", -2147217865)
            Dim cols As New List(Of String()) ' table column, DataTable column
            _key = Nothing : _keyCol = Nothing
            For Each r In info
                Dim name = CStr(r(1))
                Dim dc As DataColumn = Nothing
                For Each x As DataColumn In table.Columns
                    If x.Expression = "" AndAlso String.Equals(x.ColumnName, name, StringComparison.InvariantCultureIgnoreCase) Then dc = x : Exit For
                Next
                If dc Is Nothing Then Continue For
                cols.Add({name, dc.ColumnName})
                If CLng(r(5)) = 1 AndAlso _key Is Nothing Then
                    _key = name : _keyCol = dc.ColumnName
                    _auto = Regex.IsMatch(CStr(r(2)), "^INT", RegexOptions.IgnoreCase) AndAlso info.FindAll(Function(x) CLng(x(5)) > 0).Count = 1
                End If
            Next
            Dim setIns = Mine(_da.InsertCommand), setUpd = Mine(_da.UpdateCommand), setDel = Mine(_da.DeleteCommand)
            Dim ins As New OleDbCommand("", conn), upd As New OleDbCommand("", conn), del As New OleDbCommand("", conn)
            Dim insCols = cols.FindAll(Function(c) Not (_auto AndAlso c(0) = _key))
            ins.CommandText = "INSERT INTO [" & tbl & "] (" & String.Join(", ", insCols.ConvertAll(Function(c) "[" & c(0) & "]")) & ") VALUES (" & String.Join(", ", insCols.ConvertAll(Function(c) "?")) & ")"
            For Each c In insCols : ins.Parameters.Add(New OleDbParameter("?", Nothing) With {.SourceColumn = c(1)}) : Next
            Dim setCols = cols.FindAll(Function(c) c(0) <> _key)
            upd.CommandText = "UPDATE [" & tbl & "] SET " & String.Join(", ", setCols.ConvertAll(Function(c) "[" & c(0) & "] = ?"))
            For Each c In setCols : upd.Parameters.Add(New OleDbParameter("?", Nothing) With {.SourceColumn = c(1)}) : Next
            del.CommandText = "DELETE FROM [" & tbl & "]"
            ' Without a primary key, every matched column goes into the WHERE clause, each with a
            ' null-safe comparison taking two parameters. The real OleDbCommandBuilder refuses to
            ' make UPDATE and DELETE commands in that case and throws InvalidOperationException
            ' for a SELECT that returns no key column information.
            Dim whereCols = If(_key Is Nothing, cols, New List(Of String()) From {New String() {_key, _keyCol}})
            Dim where = " WHERE " & String.Join(" AND ", whereCols.ConvertAll(Function(c) If(_key Is Nothing, "([" & c(0) & "] = ? OR ([" & c(0) & "] IS NULL AND ? IS NULL))", "[" & c(0) & "] = ?")))
            upd.CommandText &= where : del.CommandText &= where
            For Each cmd In {upd, del}
                For Each c In whereCols
                    For k = 1 To If(_key Is Nothing, 2, 1)
                        cmd.Parameters.Add(New OleDbParameter("?", Nothing) With {.SourceColumn = c(1), .SourceVersion = DataRowVersion.Original})
                    Next
                Next
            Next
            For Each cmd In {ins, upd, del} : cmd.UpdatedRowSource = UpdateRowSource.None : Next
            _made.Clear()
            _made.AddRange({ins, upd, del})
            If setIns Then _da.InsertCommand = ins
            If setUpd Then _da.UpdateCommand = upd
            If setDel Then _da.DeleteCommand = del
        End Sub

        Friend Sub FetchKey(row As DataRow)
            If Not _auto OrElse row Is Nothing OrElse Not row.Table.Columns.Contains(_keyCol) Then Return
            If Not TypeOf row(_keyCol) Is DBNull OrElse row.Table.Columns(_keyCol).ReadOnly Then Return
            Dim conn = _da.InsertCommand.Connection
            If conn.State <> ConnectionState.Open Then Return
            row(_keyCol) = JetSql.ToClr(conn.Scalar("SELECT last_insert_rowid()"), row.Table.Columns(_keyCol).DataType)
        End Sub
    End Class

End Namespace
