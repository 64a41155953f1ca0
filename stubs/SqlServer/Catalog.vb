' Stand-in SQL Server (part of stubs/SqlServer): the catalog (sys.* and INFORMATION_SCHEMA views,
' filled from the data folder and each file's __objects table), DDL, and the database
' statements: CREATE / DROP / ALTER DATABASE, BACKUP DATABASE (a copy of the SQLite file) and
' RESTORE FILELISTONLY / HEADERONLY / DATABASE.

Imports Microsoft.Data.Sqlite

Public Class Catalog
  Private ReadOnly S As Session
  Public Sub New(s As Session)
    Me.S = s
  End Sub

  Private Shared Function Cols(ParamArray c As String()) As String()
    Return c
  End Function

  ' fills a temp table for a catalog view and returns its name
  Public Function Materialize(db As String, schema As String, name As String) As String
    Dim dbn = S.Srv.FindDb(db)
    If dbn Is Nothing Then Throw New SqlError(911, "Database '" & db & "' does not exist. Make sure that the name is entered correctly.")
    Dim key = (schema & "_" & name).ToLowerInvariant()
    Dim tmp = "__cat_" & key & "_" & dbn
    Dim spec As String() = Nothing
    Dim rows As New List(Of Object())
    Dim objs As Func(Of List(Of DbObject)) = Function() ReadObjects(dbn)
    Dim now = TV.DtText(DateTime.Now)
    Select Case key
      Case "sys_databases", "sys_sysdatabases", "dbo_sysdatabases"
        spec = Cols("name nvarchar(128)", "database_id int", "dbid int", "source_database_id int", "create_date datetime", "crdate datetime", "compatibility_level int", "collation_name nvarchar(128)",
                    "user_access int", "user_access_desc nvarchar(60)", "is_read_only bit", "state int", "state_desc nvarchar(60)", "recovery_model_desc nvarchar(60)", "filename nvarchar(260)", "owner_sid varbinary(85)")
        For Each d In S.Srv.ListDbs()
          ' Most values here are fixed. Every database reports compatibility level 150, SIMPLE
          ' recovery, MULTI_USER access and the current time as its creation date. SQL Server
          ' reports each database's own settings and its real creation date.
          rows.Add({d.Key, d.Value, d.Value, Nothing, now, now, 150L, "SQL_Latin1_General_CP1_CI_AS", 0L, "MULTI_USER", 0L, 0L, "ONLINE", "SIMPLE", DbServer.PhysicalName(d.Key, False), Nothing})
        Next
      Case "sys_master_files"
        spec = Cols("database_id int", "file_id int", "type tinyint", "type_desc nvarchar(60)", "data_space_id int", "name nvarchar(128)", "physical_name nvarchar(260)", "state_desc nvarchar(60)", "size int")
        For Each d In S.Srv.ListDbs()
          ' Size is fixed at 1024 for each file. In SQL Server this column gives the file's actual
          ' size in 8 KB pages.
          rows.Add({d.Value, 1L, 0L, "ROWS", 1L, DbServer.LogicalName(d.Key, False), DbServer.PhysicalName(d.Key, False), "ONLINE", 1024L})
          rows.Add({d.Value, 2L, 1L, "LOG", 0L, DbServer.LogicalName(d.Key, True), DbServer.PhysicalName(d.Key, True), "ONLINE", 1024L})
        Next
      Case "sys_database_files", "sys_sysfiles", "dbo_sysfiles"
        spec = Cols("file_id int", "fileid int", "type tinyint", "type_desc nvarchar(60)", "data_space_id int", "name nvarchar(128)", "physical_name nvarchar(260)", "filename nvarchar(260)", "state_desc nvarchar(60)", "size int")
        rows.Add({1L, 1L, 0L, "ROWS", 1L, DbServer.LogicalName(dbn, False), DbServer.PhysicalName(dbn, False), DbServer.PhysicalName(dbn, False), "ONLINE", 1024L})
        rows.Add({2L, 2L, 1L, "LOG", 0L, DbServer.LogicalName(dbn, True), DbServer.PhysicalName(dbn, True), DbServer.PhysicalName(dbn, True), "ONLINE", 1024L})
      Case "sys_objects", "sys_all_objects", "sys_tables", "sys_views", "sys_procedures", "sys_triggers", "sys_sysobjects", "dbo_sysobjects"
        spec = Cols("name nvarchar(128)", "object_id int", "id int", "principal_id int", "schema_id int", "parent_object_id int", "parent_id int", "parent_obj int", "type char(2)", "xtype char(2)", "type_desc nvarchar(60)",
                    "create_date datetime", "crdate datetime", "modify_date datetime", "is_ms_shipped bit", "is_disabled bit", "is_instead_of_trigger bit")
        Dim all = objs()
        Dim ids = all.ToDictionary(Function(o) o.Name, Function(o) o.Id, StringComparer.OrdinalIgnoreCase)
        Dim want As String = Nothing
        Select Case key
          Case "sys_tables" : want = "U"
          Case "sys_views" : want = "V"
          Case "sys_procedures" : want = "P"
          Case "sys_triggers" : want = "TR"
        End Select
        For Each o In all
          If want IsNot Nothing AndAlso o.Type <> want Then Continue For
          Dim parent = If(o.Parent IsNot Nothing AndAlso ids.ContainsKey(o.Parent), ids(o.Parent), 0L)
          Dim desc = TypeDesc(o.Type)
          ' Every object gets schema_id 1 and the current time as both its create and modify
          ' dates. SQL Server gives the object's own schema and the times it was created and last
          ' altered.
          rows.Add({o.Name, o.Id, o.Id, Nothing, 1L, parent, parent, parent, o.Type, o.Type, desc, now, now, now, 0L, 0L, 0L})
        Next
      Case "sys_schemas"
        spec = Cols("name nvarchar(128)", "schema_id int", "principal_id int")
        ' Only these three schemas are listed. SQL Server also lists its built-in schemas, such as
        ' guest and the fixed database role schemas, plus any user schemas.
        rows.Add({"dbo", 1L, 1L}) : rows.Add({"sys", 4L, 4L}) : rows.Add({"INFORMATION_SCHEMA", 3L, 3L})
      Case "sys_columns", "sys_syscolumns", "dbo_syscolumns", "information_schema_columns", "information_schema_key_column_usage", "information_schema_table_constraints"
        If key = "information_schema_key_column_usage" Then
          ' the primary key columns only (no foreign keys or unique constraints)
          spec = Cols("CONSTRAINT_CATALOG nvarchar(128)", "CONSTRAINT_SCHEMA nvarchar(128)", "CONSTRAINT_NAME nvarchar(128)", "TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)",
                      "COLUMN_NAME nvarchar(128)", "ORDINAL_POSITION int")
        ElseIf key = "information_schema_table_constraints" Then
          ' one row a table with a primary key, named as key_column_usage names it
          spec = Cols("CONSTRAINT_CATALOG nvarchar(128)", "CONSTRAINT_SCHEMA nvarchar(128)", "CONSTRAINT_NAME nvarchar(128)", "TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "CONSTRAINT_TYPE varchar(11)")
        ElseIf key = "information_schema_columns" Then
          spec = Cols("TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "COLUMN_NAME nvarchar(128)", "ORDINAL_POSITION int", "COLUMN_DEFAULT nvarchar(4000)",
                      "IS_NULLABLE varchar(3)", "DATA_TYPE nvarchar(128)", "CHARACTER_MAXIMUM_LENGTH int", "NUMERIC_PRECISION tinyint", "NUMERIC_SCALE int", "DATETIME_PRECISION smallint")
        Else
          spec = Cols("object_id int", "id int", "name nvarchar(128)", "column_id int", "colid int", "max_length smallint", "length smallint", "precision tinyint", "scale tinyint", "is_nullable bit", "is_identity bit", "system_type_name nvarchar(128)")
        End If
        Using c = If(dbn.Equals(S.Db, StringComparison.OrdinalIgnoreCase), Nothing, S.Srv.Open(dbn))
          Dim conn = If(c, S.Conn)
          For Each o In objs().Where(Function(x) x.Type = "U" OrElse x.Type = "V")
            Using cmd = conn.CreateCommand()
              cmd.CommandText = "PRAGMA table_info(" & Translator.Q(o.Name) & ")"
              Using r = cmd.ExecuteReader()
                While r.Read()
                  Dim t = r.GetString(2).ToLowerInvariant()
                  If t.StartsWith("real ") Then t = t.Substring(5)
                  If t = "integer" Then t = "int"
                  Dim b = Translator.BaseType(t)
                  Dim len = TV.Length(t)
                  Dim ord = r.GetInt64(0) + 1
                  Dim nullable = r.GetInt64(3) = 0 AndAlso r.GetInt64(5) = 0
                  If key = "information_schema_key_column_usage" Then
                    If r.GetInt64(5) > 0 Then rows.Add({dbn, "dbo", "PK_" & o.Name, dbn, "dbo", o.Name, r.GetString(1), r.GetInt64(5)})
                  ElseIf key = "information_schema_table_constraints" Then
                    If r.GetInt64(5) = 1 Then rows.Add({dbn, "dbo", "PK_" & o.Name, dbn, "dbo", o.Name, "PRIMARY KEY"})
                  ElseIf key = "information_schema_columns" Then
                    Dim cls = Translator.TypeClass(t)
                    ' Precision is 10 for int, 19 for bigint and 18 for every other numeric type,
                    ' and datetime precision is always 3. SQL Server gives each type's own values,
                    ' such as 5 for smallint, a decimal's declared precision and 7 for datetime2.
                    rows.Add({dbn, "dbo", o.Name, r.GetString(1), ord, If(r.IsDBNull(4), Nothing, "(" & r.GetString(4) & ")"), If(nullable, "YES", "NO"), b,
                              If(cls = "str" OrElse cls = "bin", CObj(CLng(If(len = 0, 1, len))), Nothing), If(cls = "dec" OrElse cls = "int", CObj(CLng(If(b = "int", 10, If(b = "bigint", 19, 18)))), Nothing),
                              If(cls = "dec" OrElse cls = "int", CObj(CLng(Translator.Scale(t))), Nothing), If(cls = "dt", CObj(3L), Nothing)})
                  Else
                    ' Precision 18 and is_identity 0 are the same for every column. SQL Server
                    ' reports each column's real precision and marks identity columns with 1.
                    rows.Add({o.Id, o.Id, r.GetString(1), ord, ord, CLng(If(len = 0, 4, len)), CLng(If(len = 0, 4, len)), 18L, CLng(Translator.Scale(t)), If(nullable, 1L, 0L), 0L, b})
                  End If
                End While
              End Using
            End Using
          Next
        End Using
      Case "information_schema_tables"
        spec = Cols("TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "TABLE_TYPE varchar(10)")
        For Each o In objs().Where(Function(x) x.Type = "U" OrElse x.Type = "V")
          rows.Add({dbn, "dbo", o.Name, If(o.Type = "U", "BASE TABLE", "VIEW")})
        Next
      Case "information_schema_views"
        spec = Cols("TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "VIEW_DEFINITION nvarchar(4000)")
        For Each o In objs().Where(Function(x) x.Type = "V")
          rows.Add({dbn, "dbo", o.Name, o.Definition})
        Next
      Case "information_schema_routines"
        spec = Cols("ROUTINE_CATALOG nvarchar(128)", "ROUTINE_SCHEMA nvarchar(128)", "ROUTINE_NAME nvarchar(128)", "ROUTINE_TYPE nvarchar(20)", "ROUTINE_DEFINITION nvarchar(4000)", "CREATED datetime", "LAST_ALTERED datetime")
        For Each o In objs().Where(Function(x) x.Type = "P" OrElse x.Type = "FN" OrElse x.Type = "IF" OrElse x.Type = "TF")
          ' CREATED and LAST_ALTERED are the current time, not the times SQL Server records for
          ' the routine.
          rows.Add({dbn, "dbo", o.Name, If(o.Type = "P", "PROCEDURE", "FUNCTION"), o.Definition, now, now})
        Next
      Case Else
        Throw New SqlError(208, "Invalid object name '" & schema & "." & name & "'.")
    End Select
    S.Exec("DROP TABLE IF EXISTS temp." & Translator.Q(tmp) & "; CREATE TEMP TABLE " & Translator.Q(tmp) & " (" &
           String.Join(", ", spec.Select(Function(x)
                                           Dim k = x.IndexOf(" "c)
                                           Dim t = x.Substring(k + 1)
                                           Return Translator.Q(x.Substring(0, k)) & " " & t & If(Translator.TypeClass(t) = "str", " COLLATE TSQL", "")
                                         End Function)) & ")")
    Using c = S.Cmd("INSERT INTO temp." & Translator.Q(tmp) & " VALUES (" & String.Join(", ", spec.Select(Function(x, i) "@c" & i)) & ")")
      For i = 0 To spec.Length - 1 : c.Parameters.Add(New SqliteParameter("@c" & i, DBNull.Value)) : Next
      For Each r In rows
        For i = 0 To spec.Length - 1 : c.Parameters(i).Value = If(r(i), DBNull.Value) : Next
        c.ExecuteNonQuery()
      Next
    End Using
    Return tmp
  End Function

  Private Shared Function TypeDesc(t As String) As String
    Select Case t
      Case "U" : Return "USER_TABLE"
      Case "V" : Return "VIEW"
      Case "P" : Return "SQL_STORED_PROCEDURE"
      Case "FN" : Return "SQL_SCALAR_FUNCTION"
      Case "IF" : Return "SQL_INLINE_TABLE_VALUED_FUNCTION"
      Case "TF" : Return "SQL_TABLE_VALUED_FUNCTION"
      Case "TR" : Return "SQL_TRIGGER"
    End Select
    Return t
  End Function

  Public Function ReadObjects(db As String) As List(Of DbObject)
    If db.Equals(S.Db, StringComparison.OrdinalIgnoreCase) Then Return S.Objects().Values.ToList()
    Dim list As New List(Of DbObject)
    Using c = S.Srv.Open(db)
      Using cmd = c.CreateCommand()
        cmd.CommandText = "SELECT object_id, name, type, parent, definition FROM __objects"
        Using r = cmd.ExecuteReader()
          While r.Read()
            list.Add(New DbObject With {.Id = r.GetInt64(0), .Name = r.GetString(1), .Type = r.GetString(2), .Parent = If(r.IsDBNull(3), Nothing, r.GetString(3)), .Definition = If(r.IsDBNull(4), Nothing, r.GetString(4))})
          End While
        End Using
      End Using
    End Using
    Return list
  End Function

  ' ---------- DDL text for SQLite
  Public Shared Function SqliteType(t As String) As String
    If String.IsNullOrEmpty(t) Then Return ""
    If t.StartsWith("real ") Then Return t
    t = t.Replace("(max)", "")
    Dim b = Translator.BaseType(t)
    If Translator.TypeClass(t) = "dec" AndAlso b <> "float" AndAlso b <> "real" Then Return "real " & t
    Return t
  End Function

  Public Function CreateTableSql(tref As String, cols As List(Of ColDef), pk As List(Of String), uniques As List(Of List(Of String))) As String
    Dim temp = tref.StartsWith("temp.")
    Dim parts As New List(Of String)
    Dim idCol = cols.FirstOrDefault(Function(c) c.Identity)
    If pk Is Nothing Then
      Dim pkc = cols.Where(Function(c) c.PrimaryKey).Select(Function(c) c.Name).ToList()
      If pkc.Count > 0 Then pk = pkc
    End If
    Dim tr As New Translator(S) With {.Inline = True}
    For Each c In cols
      Dim sb As New StringBuilder(Translator.Q(c.Name))
      If c.Computed IsNot Nothing Then
        sb.Append(" GENERATED ALWAYS AS (" & tr.Ex(c.Computed) & ") VIRTUAL")
        parts.Add(sb.ToString()) : Continue For
      End If
      If c Is idCol Then
        sb.Append(" INTEGER PRIMARY KEY AUTOINCREMENT")
      Else
        sb.Append(" " & SqliteType(c.TypeName))
        If c.NotNull Then sb.Append(" NOT NULL")
      End If
      If c.DefaultSql IsNot Nothing Then
        sb.Append(" DEFAULT (" & c.DefaultSql & ")")
      ElseIf c.DefaultE IsNot Nothing Then
        Dim d = tr.Ex(c.DefaultE)
        Dim cls = Translator.TypeClass(c.TypeName)
        If cls = "dt" Then d = "tdt(" & d & ")"
        If cls = "bit" Then d = "tbit(" & d & ")"
        sb.Append(" DEFAULT (" & d & ")")
      End If
      Dim tc = Translator.TypeClass(c.TypeName)
      If tc = "str" OrElse tc = "guid" Then sb.Append(" COLLATE TSQL")
      If c.Unique AndAlso c IsNot idCol Then sb.Append(" UNIQUE")
      parts.Add(sb.ToString())
    Next
    If pk IsNot Nothing AndAlso pk.Count > 0 Then
      If idCol Is Nothing Then
        parts.Add("PRIMARY KEY (" & String.Join(", ", pk.Select(Function(x) Translator.Q(x))) & ")")
      ElseIf Not (pk.Count = 1 AndAlso pk(0).Equals(idCol.Name, StringComparison.OrdinalIgnoreCase)) Then
        parts.Add("UNIQUE (" & String.Join(", ", pk.Select(Function(x) Translator.Q(x))) & ")")
      End If
    End If
    If uniques IsNot Nothing Then
      For Each u In uniques : parts.Add("UNIQUE (" & String.Join(", ", u.Select(Function(x) Translator.Q(x))) & ")") : Next
    End If
    Return "CREATE " & If(temp, "TEMP TABLE " & tref.Substring(5), "TABLE " & tref) & " (" & String.Join(", ", parts) & ")"
  End Function

  ' the columns of an existing table, for a rebuild
  Public Function ExistingCols(plain As String, ByRef pk As List(Of String)) As List(Of ColDef)
    Dim list As New List(Of ColDef)
    Dim auto = If(TryCast(S.Scalar("SELECT sql FROM main.sqlite_master WHERE type='table' AND name = @n", {Session.KV("@n", plain)}), String), "").Contains("AUTOINCREMENT")
    pk = New List(Of String)
    Dim pks As New SortedDictionary(Of Long, String)
    Using c = S.Cmd("PRAGMA main.table_info(" & Translator.Q(plain) & ")")
      Using r = c.ExecuteReader()
        While r.Read()
          Dim cd As New ColDef With {.Name = r.GetString(1), .TypeName = r.GetString(2).ToLowerInvariant(), .NotNull = r.GetInt64(3) <> 0, .DefaultSql = If(r.IsDBNull(4), Nothing, r.GetString(4))}
          If r.GetInt64(5) > 0 Then pks(r.GetInt64(5)) = cd.Name
          If auto AndAlso r.GetInt64(5) = 1 AndAlso cd.TypeName = "integer" Then cd.Identity = True : cd.TypeName = "int"
          list.Add(cd)
        End While
      End Using
    End Using
    pk = pks.Values.ToList()
    Return list
  End Function

  Public Sub Rebuild(plain As String, cols As List(Of ColDef), pk As List(Of String), keep As List(Of String))
    Dim tmp = "__rebuild_" & plain
    Dim idx As New List(Of String)
    Using c = S.Cmd("SELECT sql FROM main.sqlite_master WHERE type='index' AND tbl_name = @n AND sql IS NOT NULL")
      c.Parameters.AddWithValue("@n", plain)
      Using r = c.ExecuteReader()
        While r.Read() : idx.Add(r.GetString(0)) : End While
      End Using
    End Using
    S.Exec("SAVEPOINT rebuild")
    Try
      S.Exec("DROP TABLE IF EXISTS " & Translator.Q(tmp))
      S.Exec(CreateTableSql(Translator.Q(tmp), cols, pk, Nothing))
      Dim common = String.Join(", ", keep.Select(Function(x) Translator.Q(x)))
      If keep.Count > 0 Then S.Exec("INSERT INTO " & Translator.Q(tmp) & " (" & common & ") SELECT " & common & " FROM " & Translator.Q(plain))
      S.Exec("DROP TABLE " & Translator.Q(plain))
      S.Exec("PRAGMA legacy_alter_table=ON")
      S.Exec("ALTER TABLE " & Translator.Q(tmp) & " RENAME TO " & Translator.Q(plain))
      S.Exec("PRAGMA legacy_alter_table=OFF")
      For Each i In idx
        Try
          S.Exec(i)
        Catch
        End Try
      Next
      S.Exec("RELEASE rebuild")
    Catch
      S.Exec("ROLLBACK TO rebuild") : S.Exec("RELEASE rebuild")
      Throw
    End Try
    S.Changed()
  End Sub

  Public Sub Rename(oldName As String, newName As String, kind As String)
    Dim parts = New Parser(oldName).ParseNameParts()
    If kind IsNot Nothing AndAlso kind.Equals("COLUMN", StringComparison.OrdinalIgnoreCase) Then
      S.Exec("ALTER TABLE " & Translator.Q(parts(parts.Count - 2)) & " RENAME COLUMN " & Translator.Q(parts.Last()) & " TO " & Translator.Q(newName))
    Else
      Dim o = S.FindObject(parts.Last())
      If o Is Nothing Then Throw New SqlError(15248, "Either the parameter @objname is ambiguous or the claimed @objtype (" & kind & ") is wrong.")
      If o.Type = "U" Then S.Exec("ALTER TABLE " & Translator.Q(o.Name) & " RENAME TO " & Translator.Q(newName))
      S.Exec("UPDATE main.__objects SET name = @n WHERE object_id = @i", {Session.KV("@n", newName), Session.KV("@i", o.Id)})
      S.Exec("UPDATE main.__objects SET parent = @n WHERE parent = @o", {Session.KV("@n", newName), Session.KV("@o", o.Name)})
    End If
    S.Changed()
  End Sub

  ' ---------- CREATE / DROP / ALTER DATABASE, BACKUP, RESTORE
  Private Function TokValue(t As Token) As String
    If t.Kind = TK.Var Then Return TV.Str(S.GetVar(t.Text))
    Return t.Text
  End Function

  Private Function DiskPath(toks As List(Of Token)) As String
    For i = 0 To toks.Count - 3
      If toks(i).Kind = TK.Ident AndAlso toks(i).Up = "DISK" AndAlso toks(i + 1).Text = "=" Then Return TokValue(toks(i + 2))
    Next
    Throw New SqlError(102, "Incorrect syntax: DISK = 'path' expected.")
  End Function

  Public Sub RunWords(w As SWords)
    Dim t = w.Toks
    Select Case w.Kind
      Case "CREATE DATABASE"
        S.Srv.CreateDb(TokValue(t(0)))
      Case "DROP DATABASE"
        Dim ifExists = t.Count > 1 AndAlso t(0).Up = "IF" AndAlso t(1).Up = "EXISTS"
        For Each x In t.Skip(If(ifExists, 2, 0)).Where(Function(k) k.Text <> ",")
          Dim n = S.Srv.FindDb(TokValue(x))
          If n Is Nothing AndAlso ifExists Then Continue For
          If n IsNot Nothing AndAlso n.Equals(S.Db, StringComparison.OrdinalIgnoreCase) Then Throw New SqlError(3702, "Cannot drop database """ & n & """ because it is currently in use.")
          S.Srv.DropDb(If(n, TokValue(x)))
        Next
      Case "ALTER DATABASE"
        Dim n = TokValue(t(0))
        If n.Equals("CURRENT", StringComparison.OrdinalIgnoreCase) Then n = S.Db
        If S.Srv.FindDb(n) Is Nothing Then Throw New SqlError(5011, "User does not have permission to alter database '" & n & "', the database does not exist, or the database is not in a state that allows access checks.")
        If t.Count >= 4 AndAlso t(1).Up = "MODIFY" AndAlso t(2).Up = "NAME" Then
          Dim nn = TokValue(t(4))
          SyncLock S.Srv.Lock
            File.Move(S.Srv.DbFile(S.Srv.FindDb(n)), S.Srv.DbFile(nn))
          End SyncLock
        End If
      Case "BACKUP"
        If t.Count < 2 OrElse t(0).Up <> "DATABASE" Then Return
        Dim n = S.Srv.FindDb(TokValue(t(1)))
        If n Is Nothing Then Throw New SqlError(911, "Database '" & TokValue(t(1)) & "' does not exist. Make sure that the name is entered correctly.")
        Dim target = S.Srv.MapPath(DiskPath(t))
        Dim dir = Path.GetDirectoryName(target)
        If Not Directory.Exists(dir) Then
          S.Sink.Info("")
          Throw New SqlError(3201, "Cannot open backup device '" & target & "'. Operating system error 3(The system cannot find the path specified.).")
        End If
        If File.Exists(target) Then File.Delete(target)
        Using c = If(n.Equals(S.Db, StringComparison.OrdinalIgnoreCase), Nothing, S.Srv.Open(n))
          Using cmd = If(c, S.Conn).CreateCommand()
            cmd.CommandText = "VACUUM INTO " & Translator.Lit(target)
            cmd.ExecuteNonQuery()
          End Using
        End Using
        ' Page counts are the SQLite file's length divided by 8192. They follow that file's size
        ' rather than the data pages SQL Server would count.
        Dim pages = New FileInfo(target).Length \ 8192
        S.Sink.Info("Processed " & pages & " pages for database '" & n & "', file '" & n & "' on file 1.")
        S.Sink.Info("BACKUP DATABASE successfully processed " & pages & " pages.")
      Case "RESTORE"
        If t.Count = 0 Then Return
        Dim src = S.Srv.MapPath(DiskPath(t))
        If Not File.Exists(src) Then
          Throw New SqlError(3201, "Cannot open backup device '" & src & "'. Operating system error 2(The system cannot find the file specified.).")
        End If
        Dim orig = BackupName(src)
        Select Case t(0).Up
          Case "FILELISTONLY"
            Dim rs As New ResultSet
            For Each c In {"LogicalName nvarchar", "PhysicalName nvarchar", "Type char", "FileGroupName nvarchar", "Size decimal(20,0)", "MaxSize decimal(20,0)", "FileId bigint", "IsReadOnly bit", "IsPresent bit"}
              rs.Cols.Add(New ColInfo With {.Name = c.Split(" "c)(0), .TypeName = c.Split(" "c)(1)})
            Next
            Dim size = New FileInfo(src).Length
            rs.Rows.Add({DbServer.LogicalName(orig, False), DbServer.PhysicalName(orig, False), "D", "PRIMARY", size, 35184372080640L, 1L, 0L, 1L})
            rs.Rows.Add({DbServer.LogicalName(orig, True), DbServer.PhysicalName(orig, True), "L", Nothing, 0L, 2199023255552L, 2L, 0L, 1L})
            S.Sink.Result(rs) : S.Sink.Done(2, True, &HC1)
          Case "HEADERONLY"
            Dim rs As New ResultSet
            For Each c In {"BackupName nvarchar", "DatabaseName nvarchar", "BackupType int", "Position int", "ServerName nvarchar", "BackupStartDate datetime", "BackupFinishDate datetime"}
              rs.Cols.Add(New ColInfo With {.Name = c.Split(" "c)(0), .TypeName = c.Split(" "c)(1)})
            Next
            Dim d = TV.DtText(File.GetLastWriteTime(src))
            ' Only seven columns come back, where SQL Server's RESTORE HEADERONLY returns several
            ' dozen. Both the start and finish dates are the backup file's last write time.
            rs.Rows.Add({Nothing, orig, 1L, 1L, Environment.MachineName, d, d})
            S.Sink.Result(rs) : S.Sink.Done(1, True, &HC1)
          Case "VERIFYONLY"
            ' Nothing is verified beyond what BackupName already checked: that the file opens as a
            ' database with a name in __meta. SQL Server checks the backup set itself.
            S.Sink.Info("The backup set on file 1 is valid.")
          Case "DATABASE"
            RestoreDb(TokValue(t(1)), src)
          Case Else
            Throw New SqlError(102, "Incorrect syntax near '" & t(0).Text & "'.")
        End Select
      Case Else
        ' GRANT, DENY, DBCC, CHECKPOINT, CREATE LOGIN/USER/SCHEMA ...: accepted, nothing to do here
    End Select
  End Sub

  Private Function BackupName(src As String) As String
    Try
      Using c As New SqliteConnection("Data Source=" & src & ";Pooling=False;Mode=ReadOnly")
        c.Open()
        Using cmd = c.CreateCommand()
          cmd.CommandText = "SELECT value FROM __meta WHERE key='name'"
          Return TV.Str(cmd.ExecuteScalar())
        End Using
      End Using
    Catch ex As Exception
      Throw New SqlError(3241, "The media family on device '" & src & "' is incorrectly formed. SQL Server cannot process this media family.")
    End Try
  End Function

  Private Sub RestoreDb(name As String, src As String)
    SyncLock S.Srv.Lock
      Dim n = S.Srv.FindDb(name)
      If n IsNot Nothing AndAlso DbServer.SystemDbs.Contains(n, StringComparer.OrdinalIgnoreCase) Then Throw New SqlError(3108, "To restore the master database, the server must be running in single-user mode.")
      Dim id As Long
      If n Is Nothing Then
        n = name : id = S.Srv.NextId()
        S.Srv.InitFile(n, id)
      Else
        Dim ids = S.Srv.ListDbs()
        id = ids.First(Function(k) k.Key.Equals(n, StringComparison.OrdinalIgnoreCase)).Value
      End If
      Using source As New SqliteConnection("Data Source=" & src & ";Pooling=False;Mode=ReadOnly")
        source.Open()
        Using target As New SqliteConnection("Data Source=" & S.Srv.DbFile(n) & ";Pooling=False")
          target.Open()
          source.BackupDatabase(target)
          Using cmd = target.CreateCommand()
            cmd.CommandText = "UPDATE __meta SET value = @id WHERE key = 'database_id'; UPDATE __meta SET value = @n WHERE key = 'name'"
            cmd.Parameters.AddWithValue("@id", id)
            cmd.Parameters.AddWithValue("@n", n)
            cmd.ExecuteNonQuery()
          End Using
        End Using
      End Using
      S.Srv.Bump(n)
      Dim pages = New FileInfo(src).Length \ 8192
      S.Sink.Info("Processed " & pages & " pages for database '" & n & "', file '" & n & "' on file 1.")
      S.Sink.Info("RESTORE DATABASE successfully processed " & pages & " pages.")
    End SyncLock
  End Sub
End Class

Partial Public Class Session
  ' ---------- DDL statements
  Private Sub CreateTable(s As SCreateTable)
    Dim tr = New Translator(Me)
    Dim tref = tr.TableRef(s.Name)
    Dim temp = tref.StartsWith("temp.")
    Dim name = s.Name.Last()
    If Not temp AndAlso FindObject(name) IsNot Nothing Then Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
    Exec(Catalog.CreateTableSql(tref, s.Cols, s.PK, s.Uniques))
    Dim idc = s.Cols.FirstOrDefault(Function(c) c.Identity)
    If idc IsNot Nothing AndAlso idc.Seed <> 1 Then
      Exec("INSERT INTO " & If(temp, "temp.", "main.") & "sqlite_sequence (name, seq) VALUES (@n, @s)", {KV("@n", If(temp, name, name)), KV("@s", idc.Seed - 1)})
    End If
    If temp Then
      If Frame.IsModule Then Frame.TempTables.Add(name)
    Else
      AddObject(name, "U", Nothing, Nothing)
    End If
    Changed()
  End Sub

  Private Sub AlterTable(s As SAlterTable)
    Dim name = s.Name.Last()
    Dim tref = New Translator(Me).TableRef(s.Name)
    If TableCols(tref).Count = 0 Then Throw New SqlError(4902, "Cannot find the object """ & name & """ because it does not exist or you do not have permissions.")
    ' These actions return with the table left as it is, so a dropped constraint still applies.
    ' SQL Server removes the constraint.
    If s.Action = "IGNORE" OrElse s.Action = "DROPCONSTRAINT" Then Return
    If tref.StartsWith("temp.") AndAlso s.Action = "ADD" Then
      For Each c In s.Cols
        Exec("ALTER TABLE " & tref & " ADD COLUMN " & Catalog.CreateTableSql("temp.x", New List(Of ColDef) From {c}, Nothing, Nothing).Split("("c, 2)(1).TrimEnd(")"c))
      Next
      Changed() : Return
    End If
    Dim pk As List(Of String) = Nothing
    Dim cols = Catalog.ExistingCols(name, pk)
    Dim keep = cols.Select(Function(c) c.Name).ToList()
    Select Case s.Action
      Case "ADD"
        For Each c In s.Cols
          If cols.Any(Function(x) x.Name.Equals(c.Name, StringComparison.OrdinalIgnoreCase)) Then Throw New SqlError(2705, "Column names in each table must be unique. Column name '" & c.Name & "' in table '" & name & "' is specified more than once.")
          cols.Add(c)
        Next
        If Not s.Cols.Any(Function(c) c.Identity OrElse c.PrimaryKey OrElse c.Unique OrElse c.Computed IsNot Nothing OrElse (c.NotNull AndAlso c.DefaultE Is Nothing) OrElse (c.DefaultE IsNot Nothing AndAlso Not TypeOf c.DefaultE Is ELit)) Then
          For Each c In s.Cols
            Dim def = Catalog.CreateTableSql(Translator.Q("x"), New List(Of ColDef) From {c}, Nothing, Nothing)
            Exec("ALTER TABLE " & tref & " ADD COLUMN " & def.Substring(def.IndexOf("("c) + 1, def.Length - def.IndexOf("("c) - 2))
          Next
          Changed() : Return
        End If
        If s.Cols.Any(Function(c) c.NotNull AndAlso c.DefaultE Is Nothing AndAlso Not c.Identity) AndAlso Scalar("SELECT count(*) FROM " & tref).ToString() <> "0" Then
          Throw New SqlError(4901, "ALTER TABLE only allows columns to be added that can contain nulls, or have a DEFAULT definition specified.")
        End If
      Case "ALTERCOL"
        Dim nc = s.Cols(0)
        Dim i = cols.FindIndex(Function(x) x.Name.Equals(nc.Name, StringComparison.OrdinalIgnoreCase))
        If i < 0 Then Throw New SqlError(4924, "ALTER TABLE ALTER COLUMN failed because column '" & nc.Name & "' does not exist in table '" & name & "'.")
        nc.DefaultSql = cols(i).DefaultSql : nc.Identity = cols(i).Identity
        cols(i) = nc
      Case "DROPCOL"
        For Each d In s.DropNames
          Dim i = cols.FindIndex(Function(x) x.Name.Equals(d, StringComparison.OrdinalIgnoreCase))
          If i < 0 Then Throw New SqlError(4924, "ALTER TABLE DROP COLUMN failed because column '" & d & "' does not exist in table '" & name & "'.")
          keep.Remove(cols(i).Name) : pk.RemoveAll(Function(x) x.Equals(d, StringComparison.OrdinalIgnoreCase))
          cols.RemoveAt(i)
        Next
      Case "DEFAULT"
        Dim i = cols.FindIndex(Function(x) x.Name.Equals(s.ColName, StringComparison.OrdinalIgnoreCase))
        If i < 0 Then Throw New SqlError(1752, "Column '" & s.ColName & "' in table '" & name & "' is invalid for creating a default constraint.")
        cols(i).DefaultSql = Nothing : cols(i).DefaultE = s.DefaultE
      Case "PK"
        pk = s.PK
    End Select
    Catalog.Rebuild(name, cols, pk, keep)
  End Sub

  Private Sub RunDrop(s As SDrop)
    For Each parts In s.Names
      Dim name = parts.Last()
      Select Case s.Kind
        Case "TABLE"
          Dim tref = New Translator(Me).TableRef(parts)
          If TableCols(tref).Count = 0 OrElse (Not tref.StartsWith("temp.") AndAlso FindObject(name)?.Type = "V") Then
            If s.IfExists Then Continue For
            Throw New SqlError(3701, "Cannot drop the table '" & name & "', because it does not exist or you do not have permission.")
          End If
          Exec("DROP TABLE " & tref)
          If Not tref.StartsWith("temp.") Then
            RemoveObject(name)
            Exec("DELETE FROM main.__objects WHERE type = 'TR' AND parent = @p", {KV("@p", name)})
          End If
        Case "VIEW", "PROCEDURE", "FUNCTION", "TRIGGER"
          Dim o = FindObject(name)
          Dim ok = o IsNot Nothing AndAlso (s.Kind = "VIEW" AndAlso o.Type = "V" OrElse s.Kind = "PROCEDURE" AndAlso o.Type = "P" OrElse
                                            s.Kind = "FUNCTION" AndAlso (o.Type = "FN" OrElse o.Type = "IF" OrElse o.Type = "TF") OrElse s.Kind = "TRIGGER" AndAlso o.Type = "TR")
          If Not ok Then
            If s.IfExists Then Continue For
            Throw New SqlError(3701, "Cannot drop the " & s.Kind.ToLowerInvariant() & " '" & name & "', because it does not exist or you do not have permission.")
          End If
          If o.Type = "V" Then Exec("DROP VIEW IF EXISTS " & Translator.Q(o.Name))
          RemoveObject(o.Name)
        Case "INDEX"
          If parts.Count >= 2 Then Exec("DROP INDEX IF EXISTS " & Translator.Q(parts(parts.Count - 2) & "__" & name))
      End Select
    Next
    Changed()
  End Sub

  Private Sub CreateModule(m As SModule)
    Dim name = m.Name.Last()
    Dim type As String
    Select Case m.Kind
      Case "PROCEDURE" : type = "P"
      Case "VIEW" : type = "V"
      Case "TRIGGER" : type = "TR"
      Case Else : type = If(m.ReturnType IsNot Nothing, "FN", If(m.InlineQuery IsNot Nothing, "IF", "TF"))
    End Select
    Dim existing = FindObject(name)
    If m.IsAlter OrElse m.OrAlter Then
      If existing Is Nothing AndAlso m.IsAlter Then Throw New SqlError(208, "Invalid object name '" & name & "'.")
      If existing IsNot Nothing Then
        If existing.Type = "V" Then Exec("DROP VIEW IF EXISTS " & Translator.Q(existing.Name))
        RemoveObject(existing.Name)
      End If
    ElseIf existing IsNot Nothing Then
      Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
    End If
    If type = "V" Then
      Dim tr As New Translator(Me) With {.Inline = True}
      Exec("CREATE VIEW " & Translator.Q(name) & " AS " & tr.SelectSql(m.ViewQuery))
    End If
    If type = "TR" AndAlso FindObject(m.TriggerTable.Last()) Is Nothing Then Throw New SqlError(8197, "The object '" & m.TriggerTable.Last() & "' does not exist or is invalid for this operation.")
    AddObject(name, type, If(m.TriggerTable IsNot Nothing, m.TriggerTable.Last(), Nothing), m.Source)
  End Sub

  ' ---------- SQLite functions that need this session
  Public Sub RegisterSessionFunctions(c As SqliteConnection)
    c.CreateFunction("tudf", Function(args As Object()) CallFunction(TV.Str(args(0)), args.Skip(1).ToArray()), False)
    c.CreateFunction("tdbname", Function() Db, False)
    c.CreateFunction("tdbname", Function(id As Object) As Object
                                  If TV.IsNull(id) Then Return Db
                                  Dim k = Convert.ToInt64(id)
                                  Return Srv.ListDbs().Where(Function(d) d.Value = k).Select(Function(d) d.Key).FirstOrDefault()
                                End Function, False)
    c.CreateFunction("tdbid", Function() DbId(Db), False)
    c.CreateFunction("tdbid", Function(n As Object) If(TV.IsNull(n), Nothing, DbId(TV.Str(n))), False)
    c.CreateFunction("tobjectid", Function(n As Object) ObjectId(n, Nothing), False)
    c.CreateFunction("tobjectid", Function(n As Object, t As Object) ObjectId(n, t), False)
    c.CreateFunction("tobjectname", Function(id As Object) As Object
                                      If TV.IsNull(id) Then Return Nothing
                                      Dim k = Convert.ToInt64(id)
                                      Return Objects().Values.Where(Function(o) o.Id = k).Select(Function(o) o.Name).FirstOrDefault()
                                    End Function, False)
    c.CreateFunction("tcollength", Function(t As Object, col As Object) As Object
                                     Dim tc = TableCols(New Translator(Me).TableRef(New Parser(TV.Str(t)).ParseNameParts())).FirstOrDefault(Function(x) x.Name.Equals(TV.Str(col), StringComparison.OrdinalIgnoreCase))
                                     If tc Is Nothing Then Return Nothing
                                     Dim l = TV.Length(If(tc.TypeName, ""))
                                     ' A column whose length reads as 0 gives 4, whatever its
                                     ' type. SQL Server returns the type's storage size, such as 8
                                     ' for bigint.
                                     Return CLng(If(l = 0, 4, If(l < 0, -1, l)))
                                   End Function, False)
    c.CreateFunction("tidentcurrent", Function(t As Object) Scalar("SELECT seq FROM main.sqlite_sequence WHERE name = @n COLLATE NOCASE", {KV("@n", New Parser(TV.Str(t)).ParseNameParts().Last())}), False)
    c.CreateFunction("tserverproperty", Function(p As Object) As Object
                                          Select Case TV.Str(p).ToLowerInvariant()
                                            ' Each property gives the same fixed answer on any
                                            ' machine, apart from the machine and server names.
                                            ' SQL Server reports its actual build, level and
                                            ' edition.
                                            Case "productversion" : Return "15.0.2000.5"
                                            Case "productlevel" : Return "RTM"
                                            Case "edition" : Return "Express Edition (64-bit)"
                                            Case "machinename", "servername" : Return Environment.MachineName
                                            Case "collation" : Return "SQL_Latin1_General_CP1_CI_AS"
                                            Case "isclustered", "isintegratedsecurityonly" : Return 0L
                                            Case "engineedition" : Return 4L
                                          End Select
                                          Return Nothing
                                        End Function, False)
    c.CreateFunction("tdbproperty", Function(d As Object, p As Object) As Object
                                      Select Case TV.Str(p).ToLowerInvariant()
                                        ' The database argument is ignored, so any name, even one
                                        ' for a database that does not exist, gets the same
                                        ' answers. SQL Server returns NULL for a database that
                                        ' does not exist.
                                        Case "status" : Return "ONLINE"
                                        Case "useraccess" : Return "MULTI_USER"
                                        Case "recovery" : Return "SIMPLE"
                                        Case "collation" : Return "SQL_Latin1_General_CP1_CI_AS"
                                      End Select
                                      Return Nothing
                                    End Function, False)
  End Sub

  Private Function DbId(name As String) As Object
    Dim n = Srv.FindDb(name)
    If n Is Nothing Then Return Nothing
    Return Srv.ListDbs().First(Function(d) d.Key.Equals(n, StringComparison.OrdinalIgnoreCase)).Value
  End Function

  Private Function ObjectId(n As Object, t As Object) As Object
    If TV.IsNull(n) Then Return Nothing
    Dim parts = New Parser(TV.Str(n)).ParseNameParts()
    Dim name = parts.Last()
    Dim type = If(TV.IsNull(t), Nothing, TV.Str(t).Trim().ToUpperInvariant())
    If name.StartsWith("#") Then
      Dim x = Scalar("SELECT count(*) FROM temp.sqlite_master WHERE type='table' AND name = @n", {KV("@n", name)})
      ' For a temp table the type argument is not checked, so OBJECT_ID('#t', 'P') still gives an
      ' id. SQL Server returns NULL when the type does not match.
      Return If(Convert.ToInt64(x) > 0, CObj(CLng(-1000 - Math.Abs(name.ToLowerInvariant().GetHashCode() Mod 100000))), Nothing)
    End If
    ' Only the database part of the name is used, and any schema part is ignored, so every schema
    ' name finds the object. SQL Server looks only in the named schema.
    Dim db = If(parts.Count >= 3, parts(parts.Count - 3), Me.Db)
    If Srv.FindDb(db) Is Nothing Then Return Nothing
    Dim o = Catalog.ReadObjects(Srv.FindDb(db)).FirstOrDefault(Function(x) x.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
    If o Is Nothing Then Return Nothing
    If type IsNot Nothing AndAlso o.Type <> type Then Return Nothing
    Return o.Id
  End Function
End Class
