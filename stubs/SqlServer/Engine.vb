' Stand-in SQL Server (part of stubs/SqlServer): databases and sessions.
' Each database is one SQLite file in the data folder (<name>.sqlite). Its tables are SQLite
' tables; procedures, functions, views and triggers keep their T-SQL source in the table
' __objects of the same file, and run through the interpreter in Interpreter.vb.

Imports Microsoft.Data.Sqlite

Public Class ColInfo
  Public Name As String
  Public TypeName As String     ' T-SQL type when known
End Class
Public Class ResultSet
  Public Cols As New List(Of ColInfo)
  Public Rows As New List(Of Object())
End Class

Public Interface ISink
  Sub Result(rs As ResultSet)
  Sub Done(count As Long, hasCount As Boolean, curCmd As Integer)
  Sub Info(msg As String)
  Sub DbChanged(oldDb As String, newDb As String)
End Interface

Public Class DbServer
  Public DataDir As String, BackupDir As String, Port As Integer
  Public ReadOnly Lock As New Object()
  Private ReadOnly Versions As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
  Public ReadOnly Modules As New Concurrent.ConcurrentDictionary(Of String, SModule)
  Public Shared ReadOnly SystemDbs As String() = {"master", "tempdb", "model", "msdb"}

  Public Sub New(dataDir As String, port As Integer)
    Me.DataDir = Path.GetFullPath(dataDir)
    Me.Port = port
    BackupDir = Path.Combine(Me.DataDir, "backup")
    Directory.CreateDirectory(BackupDir)
    If Not File.Exists(DbFile("master")) Then InitFile("master", 1)
  End Sub

  Public Function DbFile(name As String) As String
    Return Path.Combine(DataDir, name & ".sqlite")
  End Function

  ' the stored spelling of a database name, or Nothing
  Public Function FindDb(name As String) As String
    If name Is Nothing Then Return Nothing
    For Each s In SystemDbs
      If s.Equals(name, StringComparison.OrdinalIgnoreCase) Then Return s
    Next
    For Each f In Directory.GetFiles(DataDir, "*.sqlite")
      Dim n = Path.GetFileNameWithoutExtension(f)
      If n.Equals(name, StringComparison.OrdinalIgnoreCase) Then Return n
    Next
    Return Nothing
  End Function

  Public Function ListDbs() As List(Of KeyValuePair(Of String, Long))
    Dim list As New List(Of KeyValuePair(Of String, Long))
    For i = 0 To SystemDbs.Length - 1
      list.Add(New KeyValuePair(Of String, Long)(SystemDbs(i), i + 1))
    Next
    For Each f In Directory.GetFiles(DataDir, "*.sqlite").OrderBy(Function(x) x)
      Dim n = Path.GetFileNameWithoutExtension(f)
      If SystemDbs.Contains(n, StringComparer.OrdinalIgnoreCase) Then Continue For
      list.Add(New KeyValuePair(Of String, Long)(n, MetaId(f)))
    Next
    Return list.OrderBy(Function(k) k.Value).ToList()
  End Function

  Private Function MetaId(file As String) As Long
    Try
      Using c As New SqliteConnection("Data Source=" & file & ";Pooling=False;Mode=ReadOnly")
        c.Open()
        Using cmd = c.CreateCommand()
          cmd.CommandText = "SELECT value FROM __meta WHERE key='database_id'"
          Return Convert.ToInt64(cmd.ExecuteScalar())
        End Using
      End Using
    Catch
      Return 0
    End Try
  End Function

  Public Function Open(name As String) As SqliteConnection
    Dim f = DbFile(name)
    If Not File.Exists(f) Then
      If SystemDbs.Contains(name, StringComparer.OrdinalIgnoreCase) Then
        InitFile(name, Array.IndexOf(SystemDbs, name.ToLowerInvariant()) + 1)
      Else
        Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
      End If
    End If
    Dim c As New SqliteConnection("Data Source=" & f & ";Pooling=False")
    c.Open()
    Using cmd = c.CreateCommand()
      cmd.CommandText = "PRAGMA journal_mode=WAL; PRAGMA busy_timeout=30000; PRAGMA synchronous=NORMAL; PRAGMA recursive_triggers=OFF"
      cmd.ExecuteNonQuery()
    End Using
    TV.Register(c)
    Return c
  End Function

  Public Sub InitFile(name As String, id As Long)
    Using c As New SqliteConnection("Data Source=" & DbFile(name) & ";Pooling=False")
      c.Open()
      Using cmd = c.CreateCommand()
        cmd.CommandText = "PRAGMA journal_mode=WAL; CREATE TABLE IF NOT EXISTS __meta (key TEXT PRIMARY KEY, value); " &
          "CREATE TABLE IF NOT EXISTS __objects (object_id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT COLLATE NOCASE, type TEXT, parent TEXT, definition TEXT, create_date TEXT, modify_date TEXT); " &
          "INSERT OR IGNORE INTO sqlite_sequence(name, seq) SELECT '__objects', 245575000 WHERE NOT EXISTS (SELECT 1 FROM sqlite_sequence WHERE name='__objects'); " &
          "INSERT OR REPLACE INTO __meta VALUES ('database_id', " & id & "), ('name', @n), ('create_date', @d)"
        cmd.Parameters.AddWithValue("@n", name)
        cmd.Parameters.AddWithValue("@d", TV.DtText(DateTime.Now))
        cmd.ExecuteNonQuery()
      End Using
    End Using
  End Sub

  Public Function NextId() As Long
    Return Math.Max(5, ListDbs().Max(Function(k) k.Value) + 1)
  End Function

  Public Sub CreateDb(name As String)
    SyncLock Lock
      If FindDb(name) IsNot Nothing Then Throw New SqlError(1801, "Database '" & name & "' already exists. Choose a different database name.")
      If name.IndexOfAny({"/"c, "\"c, ChrW(0)}) >= 0 OrElse name.Trim() = "" Then Throw New SqlError(102, "Incorrect syntax near '" & name & "'.")
      InitFile(name, NextId())
    End SyncLock
  End Sub

  Public Sub DropDb(name As String)
    SyncLock Lock
      Dim n = FindDb(name)
      If n Is Nothing Then Throw New SqlError(3701, "Cannot drop the database '" & name & "', because it does not exist or you do not have permission.")
      If SystemDbs.Contains(n, StringComparer.OrdinalIgnoreCase) Then Throw New SqlError(3708, "Cannot drop the database '" & n & "' because it is a system database.")
      For Each suffix In {"", "-wal", "-shm"}
        If File.Exists(DbFile(n) & suffix) Then File.Delete(DbFile(n) & suffix)
      Next
      Bump(n)
    End SyncLock
  End Sub

  Public Function Version(db As String) As Integer
    SyncLock Versions
      Dim v As Integer
      Versions.TryGetValue(db, v)
      Return v
    End SyncLock
  End Function
  Public Sub Bump(db As String)
    SyncLock Versions
      Dim v As Integer
      Versions.TryGetValue(db, v)
      Versions(db) = v + 1
    End SyncLock
  End Sub

  ' Windows-looking or relative backup paths go to the backup folder; absolute Unix paths are used as given, backslashes read as slashes
  Public Function MapPath(p As String) As String
    If p.StartsWith("/") Then Return p.Replace("\"c, "/"c)
    Dim nm = p.Replace("/"c, "\"c)
    nm = nm.Substring(nm.LastIndexOf("\"c) + 1)
    Return Path.Combine(BackupDir, nm)
  End Function

  Public Shared Function PhysicalName(db As String, log As Boolean) As String
    ' Physical file names are built from a fixed Windows path under the default instance's DATA
    ' folder, not from the SQLite file that actually holds the database, whereas SQL Server
    ' reports each file's real location.
    Dim dir = "C:\Program Files\Microsoft SQL Server\MSSQL15.MSSQLSERVER\MSSQL\DATA\"
    If db.Equals("master", StringComparison.OrdinalIgnoreCase) Then Return dir & If(log, "mastlog.ldf", "master.mdf")
    Return dir & db & If(log, "_log.ldf", ".mdf")
  End Function
  Public Shared Function LogicalName(db As String, log As Boolean) As String
    If db.Equals("master", StringComparison.OrdinalIgnoreCase) Then Return If(log, "mastlog", "master")
    Return db & If(log, "_log", "")
  End Function
End Class

Public Class VarSlot
  Public TypeName As String
  Public Value As Object
  Public TableName As String
End Class

Public Class Frame
  Public Vars As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)
  Public ScopeIdentity As Object
  Public ReturnValue As Object
  Public IsModule As Boolean
  Public Quiet As Boolean        ' functions and triggers send no results
  Public TriggerTables As Dictionary(Of String, String)
  Public TempTables As New List(Of String)
End Class

Public Class CursorState
  Public Query As SelectStmt
  Public Rows As List(Of Object())
  Public Pos As Integer
  Public Owner As Frame
End Class

Public Class DbObject
  Public Id As Long
  Public Name As String
  Public Type As String
  Public Parent As String
  Public Definition As String
End Class

Public Class TableCol
  Public Name As String
  Public TypeName As String
  Public Identity As Boolean
End Class

Partial Public Class Session
  Public Srv As DbServer
  Public Db As String
  Public LoginDb As String
  Public Conn As SqliteConnection
  Public Login As String = "sa", Host As String = "", AppName As String = ""
  Public Sink As ISink
  Public NoCount As Boolean
  Public RowCount As Long
  Public Identity As Object
  Public FetchStatus As Long = -1
  Public TranCount As Integer
  Public LastError As SqlError
  Public ReadOnly Frames As New Stack(Of Frame)
  Public ReadOnly Cursors As New Dictionary(Of String, CursorState)(StringComparer.OrdinalIgnoreCase)
  Public Catalog As Catalog
  Private ReadOnly Attached As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
  Private ObjCache As Dictionary(Of String, DbObject)
  Private ObjVersion As Integer = -1
  Private ReadOnly ColCache As New Dictionary(Of String, List(Of TableCol))(StringComparer.OrdinalIgnoreCase)
  Private ColVersion As Integer = -1
  Private Shared TmpCounter As Integer

  Public Sub New(srv As DbServer)
    Me.Srv = srv
    Catalog = New Catalog(Me)
  End Sub

  Public Sub UseDb(name As String)
    Dim n = Srv.FindDb(name)
    If n Is Nothing Then Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
    Dim c = Srv.Open(n)
    RegisterSessionFunctions(c)
    If Conn IsNot Nothing Then Conn.Dispose()
    Conn = c
    Dim old = Db
    Db = n
    ' Switching databases here disposes the old connection and sets TranCount to 0, whereas in SQL
    ' Server a USE inside an open transaction leaves the transaction and @@TRANCOUNT as they were.
    Attached.Clear() : ObjVersion = -1 : ColVersion = -1 : TranCount = 0
    If old IsNot Nothing AndAlso Sink IsNot Nothing AndAlso Not old.Equals(n) Then Sink.DbChanged(old, n)
  End Sub

  Public Sub Reset()
    Dim keep = Sink
    Sink = Nothing
    Db = Nothing
    UseDb(LoginDb)
    Sink = keep
    NoCount = False : Cursors.Clear() : Frames.Clear() : TranCount = 0
  End Sub

  Public Sub Close()
    If Conn IsNot Nothing Then Conn.Dispose()
    Conn = Nothing
  End Sub

  Public Function NewTemp(prefix As String) As String
    Return prefix & Threading.Interlocked.Increment(TmpCounter)
  End Function

  Public ReadOnly Property Frame As Frame
    Get
      Return Frames.Peek()
    End Get
  End Property

  ' ---------- SQLite access
  Public Function Cmd(sql As String, Optional prms As IEnumerable(Of KeyValuePair(Of String, Object)) = Nothing) As SqliteCommand
    Dim c = Conn.CreateCommand()
    c.CommandText = sql
    If prms IsNot Nothing Then
      For Each p In prms
        c.Parameters.AddWithValue(p.Key, If(p.Value, DBNull.Value))
      Next
    End If
    Return c
  End Function

  Public Function Exec(sql As String, Optional prms As IEnumerable(Of KeyValuePair(Of String, Object)) = Nothing) As Long
    Try
      Using c = Cmd(sql, prms)
        Return c.ExecuteNonQuery()
      End Using
    Catch ex As SqliteException
      Throw MapError(ex)
    End Try
  End Function

  Public Function Scalar(sql As String, Optional prms As IEnumerable(Of KeyValuePair(Of String, Object)) = Nothing) As Object
    Try
      Using c = Cmd(sql, prms)
        Dim v = c.ExecuteScalar()
        Return If(TypeOf v Is DBNull, Nothing, v)
      End Using
    Catch ex As SqliteException
      Throw MapError(ex)
    End Try
  End Function

  Public Function Query(sql As String, prms As IEnumerable(Of KeyValuePair(Of String, Object)), Optional hints As List(Of String) = Nothing) As ResultSet
    Dim rs As New ResultSet
    Try
      Using c = Cmd(sql, prms)
        Using r = c.ExecuteReader()
          ' hints align by position up to a *, and from the end after it
          Dim star = If(hints Is Nothing, -1, hints.IndexOf("*"))
          For i = 0 To r.FieldCount - 1
            Dim decl As String = Nothing
            Try
              decl = r.GetDataTypeName(i)
            Catch
            End Try
            Dim ci As New ColInfo With {.Name = r.GetName(i)}
            Dim hint As String = Nothing
            If hints IsNot Nothing Then
              If star < 0 OrElse i < star Then
                If i < hints.Count Then hint = hints(i)
              Else
                Dim k = hints.Count - (r.FieldCount - i)
                If k > star Then hint = hints(k)
              End If
            End If
            If decl Is Nothing OrElse WeakDecl.Contains(decl) Then
              ci.TypeName = hint
            Else
              ci.TypeName = If(hint IsNot Nothing AndAlso Translator.BaseType(hint) = Translator.BaseType(decl), hint, decl)
            End If
            rs.Cols.Add(ci)
          Next
          While r.Read()
            Dim row(r.FieldCount - 1) As Object
            For i = 0 To r.FieldCount - 1
              Dim v = r.GetValue(i)
              row(i) = If(TypeOf v Is DBNull, Nothing, v)
            Next
            rs.Rows.Add(row)
          End While
        End Using
      End Using
    Catch ex As SqliteException
      Throw MapError(ex)
    End Try
    Return rs
  End Function

  Private Shared ReadOnly WeakDecl As New HashSet(Of String) From {"REAL", "TEXT", "BLOB", "INTEGER", "NUMERIC", "NUM", ""}

  Public Shared Function MapError(ex As SqliteException) As SqlError
    Dim m = ex.Message
    Dim k = m.IndexOf("'"c)
    If m.StartsWith("SQLite Error ") AndAlso k > 0 Then m = m.Substring(k + 1).TrimEnd("."c).TrimEnd("'"c)
    Dim rx = Function(p As String) Text.RegularExpressions.Regex.Match(m, p)
    Dim g = rx("no such table: (?:\w+\.)?(.+)$")
    If g.Success Then Return New SqlError(208, "Invalid object name '" & g.Groups(1).Value & "'.")
    g = rx("no such column: (.+)$")
    If g.Success Then Return New SqlError(207, "Invalid column name '" & g.Groups(1).Value.Split("."c).Last() & "'.")
    g = rx("(?:table|view|index) ""?([^ ""]+)""? already exists")
    If g.Success Then Return New SqlError(2714, "There is already an object named '" & g.Groups(1).Value & "' in the database.")
    g = rx("UNIQUE constraint failed: (\w+)\.")
    ' Every SQLite UNIQUE failure becomes error 2627 with PRIMARY KEY wording and no constraint
    ' name. SQL Server names the constraint, says UNIQUE KEY for unique constraints, and raises
    ' 2601 for duplicate keys in a unique index.
    If g.Success Then Return New SqlError(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo." & g.Groups(1).Value & "'. The statement has been terminated.", 14)
    g = rx("NOT NULL constraint failed: (\w+)\.(\w+)")
    If g.Success Then Return New SqlError(515, "Cannot insert the value NULL into column '" & g.Groups(2).Value & "', table '" & g.Groups(1).Value & "'; column does not allow nulls. INSERT fails.")
    If m.Contains("database is locked") OrElse m.Contains("busy") Then Return New SqlError(1222, "Lock request time out period exceeded.")
    ' an error thrown inside a T-SQL function that SQLite called comes back as text only
    Dim inner = SqlError.LastThrown
    If inner IsNot Nothing AndAlso m.Contains(inner.Message) Then Return inner
    Return New SqlError(50000, m)
  End Function

  ' ---------- variables
  Public Function GetVar(name As String) As Object
    If name.StartsWith("@@") Then
      Select Case name.ToUpperInvariant()
        Case "@@ROWCOUNT" : Return RowCount
        Case "@@IDENTITY" : Return Identity
        Case "@@FETCH_STATUS" : Return FetchStatus
        Case "@@TRANCOUNT" : Return CLng(TranCount)
        Case "@@ERROR" : Return If(LastErrorFresh, CLng(LastError.Number), 0L)
        Case "@@VERSION" : Return "Microsoft SQL Server 2019 (RTM) - 15.0.2000.5 (X64) stand-in on SQLite"
        Case "@@SERVERNAME" : Return Environment.MachineName
        Case "@@SERVICENAME" : Return "MSSQLSERVER"
        ' @@SPID is fixed at 52 for every session in this stub, unlike SQL Server, where each
        ' connection has its own session id.
        Case "@@SPID" : Return 52L
        ' @@DATEFIRST always reads 7 here, while SQL Server returns whatever SET DATEFIRST last
        ' set for the session.
        Case "@@DATEFIRST" : Return 7L
        Case "@@LANGUAGE" : Return "us_english"
        Case "@@MAX_PRECISION" : Return 38L
        Case "@@NESTLEVEL" : Return CLng(Frames.Count - 1)
        ' @@DBTS gives 0 in this stub, and VarType below types it as int; SQL Server returns the
        ' database's current rowversion value as varbinary(8).
        Case "@@DBTS" : Return 0L
      End Select
      Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
    End If
    Dim s As VarSlot = Nothing
    If Frames.Count = 0 OrElse Not Frame.Vars.TryGetValue(name, s) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
    Return s.Value
  End Function
  Public LastErrorFresh As Boolean

  Public Function VarType(name As String) As String
    If name.StartsWith("@@") Then
      Select Case name.ToUpperInvariant()
        Case "@@VERSION", "@@SERVERNAME", "@@SERVICENAME", "@@LANGUAGE" : Return "nvarchar"
        Case "@@IDENTITY" : Return "decimal(38,0)"
      End Select
      Return "int"
    End If
    Dim s As VarSlot = Nothing
    If Frames.Count > 0 AndAlso Frame.Vars.TryGetValue(name, s) Then Return s.TypeName
    Return Nothing
  End Function

  Public Sub SetVar(name As String, v As Object)
    Dim s As VarSlot = Nothing
    If Not Frame.Vars.TryGetValue(name, s) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
    s.Value = Coerce(v, s.TypeName)
  End Sub

  Public Shared Function Coerce(v As Object, typeName As String) As Object
    If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
    If typeName Is Nothing OrElse typeName = "sql_variant" Then Return v
    Dim cls = Translator.TypeClass(typeName)
    If cls = "str" AndAlso Not typeName.Contains("(") Then Return TV.Str(v)
    If cls Is Nothing Then Return v
    Return TV.ConvertTo(v, typeName)
  End Function

  ' a .NET value from the client into the form kept in SQLite
  Public Shared Function ToStore(v As Object) As Object
    If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
    Select Case True
      Case TypeOf v Is String, TypeOf v Is Byte(), TypeOf v Is Long, TypeOf v Is Double : Return v
      Case TypeOf v Is Boolean : Return If(CBool(v), 1L, 0L)
      Case TypeOf v Is Integer, TypeOf v Is Short, TypeOf v Is Byte, TypeOf v Is SByte, TypeOf v Is UInteger, TypeOf v Is UShort : Return Convert.ToInt64(v)
      Case TypeOf v Is Decimal
        Dim d = CDec(v)
        If d = Decimal.Truncate(d) AndAlso Math.Abs(d) < 9.0E+18D AndAlso d.Scale = 0 Then Return CLng(d)
        Return CDbl(d)
      Case TypeOf v Is Single : Return CDbl(CSng(v))
      Case TypeOf v Is DateTime : Return TV.DtText(CDate(v))
      Case TypeOf v Is DateTimeOffset : Return TV.DtText(DirectCast(v, DateTimeOffset).DateTime)
      Case TypeOf v Is TimeSpan : Return DirectCast(v, TimeSpan).ToString("hh\:mm\:ss\.fff")
      Case TypeOf v Is Guid : Return v.ToString().ToUpperInvariant()
    End Select
    Return v.ToString()
  End Function

  Public Function TableVarName(name As String) As String
    Dim s As VarSlot = Nothing
    If Frames.Count = 0 OrElse Not Frame.Vars.TryGetValue(name, s) OrElse s.TableName Is Nothing Then Throw New SqlError(1087, "Must declare the table variable """ & name & """.")
    Return s.TableName
  End Function

  Public ReadOnly Property ScopeIdentity As Object
    Get
      Return Frame.ScopeIdentity
    End Get
  End Property

  ' ---------- catalog of modules and tables
  Public Function Objects() As Dictionary(Of String, DbObject)
    Dim v = Srv.Version(Db)
    If ObjCache Is Nothing OrElse ObjVersion <> v Then
      Dim d As New Dictionary(Of String, DbObject)(StringComparer.OrdinalIgnoreCase)
      Using c = Cmd("SELECT object_id, name, type, parent, definition FROM main.__objects")
        Using r = c.ExecuteReader()
          While r.Read()
            d(r.GetString(1)) = New DbObject With {.Id = r.GetInt64(0), .Name = r.GetString(1), .Type = r.GetString(2), .Parent = If(r.IsDBNull(3), Nothing, r.GetString(3)), .Definition = If(r.IsDBNull(4), Nothing, r.GetString(4))}
          End While
        End Using
      End Using
      ObjCache = d : ObjVersion = v
    End If
    Return ObjCache
  End Function

  Public Function FindObject(name As String) As DbObject
    Dim o As DbObject = Nothing
    Objects().TryGetValue(name, o)
    Return o
  End Function

  Public Function HasFunction(name As String) As Boolean
    Dim o = FindObject(name)
    Return o IsNot Nothing AndAlso (o.Type = "FN" OrElse o.Type = "IF" OrElse o.Type = "TF")
  End Function

  Public Function FunctionType(name As String) As String
    Dim m = LoadModule(FindObject(name))
    Return m.ReturnType
  End Function

  Public Function LoadModule(o As DbObject) As SModule
    Return Srv.Modules.GetOrAdd(o.Definition, Function(src)
                                                Dim st = New Parser(src).ParseBatch()
                                                Return DirectCast(st(0), SModule)
                                              End Function)
  End Function

  Public Sub AddObject(name As String, type As String, parent As String, definition As String)
    Exec("INSERT INTO main.__objects (name, type, parent, definition, create_date, modify_date) VALUES (@n, @t, @p, @d, @c, @c)",
         {KV("@n", name), KV("@t", type), KV("@p", parent), KV("@d", definition), KV("@c", TV.DtText(DateTime.Now))})
    Changed()
  End Sub
  Public Sub RemoveObject(name As String)
    Exec("DELETE FROM main.__objects WHERE name = @n", {KV("@n", name)})
    Changed()
  End Sub
  Public Sub Changed()
    Srv.Bump(Db)
  End Sub

  Public Shared Function KV(k As String, v As Object) As KeyValuePair(Of String, Object)
    Return New KeyValuePair(Of String, Object)(k, v)
  End Function

  ' tableRef is SQLite text: "t", temp."#t", "alias"."t"
  Public Function TableCols(tableRef As String) As List(Of TableCol)
    Dim v = Srv.Version(Db)
    If ColVersion <> v Then ColCache.Clear() : ColVersion = v
    Dim list As List(Of TableCol) = Nothing
    If ColCache.TryGetValue(tableRef, list) Then Return list
    Dim schema As String = Nothing, name As String = tableRef
    Dim k = tableRef.IndexOf(".""")
    If tableRef.StartsWith("temp.") Then
      schema = "temp" : name = tableRef.Substring(5)
    ElseIf k > 0 AndAlso tableRef.StartsWith("""") AndAlso tableRef.IndexOf("""", 1) = k - 1 Then
      schema = tableRef.Substring(0, k) : name = tableRef.Substring(k + 1)
    End If
    list = New List(Of TableCol)
    Dim auto = False
    Using c = Cmd("SELECT sql FROM " & If(schema, "main") & ".sqlite_master WHERE name = " & Translator.Lit(name.Trim(""""c).Replace("""""", """")))
      auto = If(TryCast(c.ExecuteScalar(), String), "").Contains("AUTOINCREMENT")
    End Using
    Using c = Cmd("PRAGMA " & If(schema IsNot Nothing, schema & ".", "") & "table_info(" & name & ")")
      Using r = c.ExecuteReader()
        While r.Read()
          Dim t = r.GetString(2)
          Dim tc As New TableCol With {.Name = r.GetString(1), .TypeName = If(t = "", Nothing, t.ToLowerInvariant())}
          If tc.TypeName IsNot Nothing AndAlso tc.TypeName.StartsWith("real ") Then tc.TypeName = tc.TypeName.Substring(5)
          If auto AndAlso r.GetInt32(5) = 1 AndAlso t.ToUpperInvariant() = "INTEGER" Then tc.Identity = True : tc.TypeName = "int"
          list.Add(tc)
        End While
      End Using
    End Using
    ColCache(tableRef) = list
    Return list
  End Function

  Public Function ColumnTypes(tableRef As String) As Dictionary(Of String, String)
    Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    For Each c In TableCols(tableRef)
      If c.TypeName IsNot Nothing Then d(c.Name) = c.TypeName
    Next
    Return d
  End Function

  Public Function AttachDb(name As String) As String
    Dim a As String = Nothing
    If Attached.TryGetValue(name, a) Then Return a
    Dim n = Srv.FindDb(name)
    If n Is Nothing Then Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
    If Not File.Exists(Srv.DbFile(n)) Then Srv.Open(n).Dispose()
    a = "db_" & Attached.Count
    Exec("ATTACH DATABASE " & Translator.Lit(Srv.DbFile(n)) & " AS " & Translator.Q(a))
    Attached(name) = a
    Return a
  End Function
End Class
