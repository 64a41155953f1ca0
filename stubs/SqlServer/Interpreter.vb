' Stand-in SQL Server (part of stubs/SqlServer): the T-SQL interpreter.
' Runs batches and module bodies statement by statement: variables, control flow, procedures,
' functions, cursors and triggers here; each query or data change is translated (Translator.vb)
' and run by SQLite.

Public Class Param
  Public Name As String
  Public TypeName As String
  Public Value As Object
  Public Output As Boolean
  Public Tag As Object        ' protocol type information of an RPC parameter
End Class

Partial Public Class Session
  Public Enum Sig
    None
    Brk
    Cont
    Ret
  End Enum

  Public CurrentLine As Integer
  Private ReadOnly TvfTables As New List(Of String)

  ' ---------- entry points
  Public Sub RunBatch(sql As String, prms As List(Of Param))
    Try
      RunInFrame(sql, prms, New Frame)
    Finally
      DropTvfTables()
    End Try
  End Sub

  ' a stored procedure called by RPC; returns the return status
  Public Function RunProc(name As String, prms As List(Of Param)) As Long
    Dim o = FindProc(name)
    Dim args = prms.Select(Function(p) New ArgVal With {.Name = p.Name, .Value = p.Value, .Output = p.Output, .Param = p}).ToList()
    Frames.Push(New Frame)
    Try
      Dim r = CallProc(o, args)
      For Each a In args
        If a.Output AndAlso a.Param IsNot Nothing Then a.Param.Value = a.Result
      Next
      Return r
    Finally
      Frames.Pop()
      DropTvfTables()
    End Try
  End Function

  Private Function FindProc(name As String) As DbObject
    Dim nm = name
    Dim parts = New Parser(name).ParseNameParts()
    nm = parts.Last()
    Dim o = FindObject(nm)
    ' Only the last part of the name is looked up, so a schema or database prefix on the procedure
    ' name is ignored; SQL Server resolves the name in that schema and database.
    If o Is Nothing OrElse o.Type <> "P" Then Throw New SqlError(2812, "Could not find stored procedure '" & nm & "'.")
    Return o
  End Function

  Private Sub DropTvfTables()
    For Each t In TvfTables
      Try
        Exec("DROP TABLE IF EXISTS temp." & Translator.Q(t))
      Catch
      End Try
    Next
    TvfTables.Clear()
  End Sub

  Private Sub PopFrame()
    Dim f = Frames.Pop()
    For Each v In f.Vars.Values
      If v.TableName IsNot Nothing Then
        Try
          Exec("DROP TABLE IF EXISTS temp." & Translator.Q(v.TableName))
        Catch
        End Try
      End If
    Next
    For Each t In f.TempTables
      Try
        Exec("DROP TABLE IF EXISTS temp." & Translator.Q(t))
      Catch
      End Try
    Next
    For Each k In Cursors.Where(Function(c) c.Value.Owner Is f).Select(Function(c) c.Key).ToList()
      Cursors.Remove(k)
    Next
  End Sub

  Public Function RunList(list As IEnumerable(Of Stmt)) As Sig
    For Each s In list
      Dim r = RunStmt(s)
      If r <> Sig.None Then Return r
    Next
    Return Sig.None
  End Function

  Private Function NewTr() As Translator
    Return New Translator(Me) With {.TriggerTables = If(Frames.Count > 0, Frame.TriggerTables, Nothing)}
  End Function

  Public Function Eval(e As Expr, Optional trig As Dictionary(Of String, String) = Nothing) As Object
    If TypeOf e Is ELit Then
      Dim v = DirectCast(e, ELit).Value
      Return If(v Is Parser.DefaultMarker, Nothing, v)
    End If
    If TypeOf e Is EVar Then Return GetVar(DirectCast(e, EVar).Name)
    Dim tr = NewTr()
    If trig IsNot Nothing Then tr.TriggerTables = trig
    Dim sql = "SELECT " & tr.Ex(e)
    Return Scalar(sql, tr.Params)
  End Function

  Public Function EvalCond(e As Expr) As Boolean
    Dim tr = NewTr()
    Dim sql = "SELECT CASE WHEN " & tr.Ex(e) & " THEN 1 ELSE 0 END"
    Return Convert.ToInt64(Scalar(sql, tr.Params)) = 1
  End Function

  Private Sub Done(n As Long, curCmd As Integer)
    RowCount = n
    If Not Frame.Quiet Then Sink.Done(n, Not NoCount, curCmd)
  End Sub

  ' ---------- statements
  Public Function RunStmt(s As Stmt) As Sig
    CurrentLine = s.Line
    Try
      Return RunStmt0(s)
    Catch ex As SqlError
      Throw
    Catch ex As Microsoft.Data.Sqlite.SqliteException
      Throw MapError(ex)
    Catch ex As Exception When Not TypeOf ex Is SqlError
      Throw New SqlError(50000, ex.Message)
    End Try
  End Function

  Private Function RunStmt0(s As Stmt) As Sig
    Select Case True
      Case TypeOf s Is SSelect : RunSelect(DirectCast(s, SSelect).Q)
      Case TypeOf s Is SInsert : RunInsert(DirectCast(s, SInsert))
      Case TypeOf s Is SUpdate : RunUpdate(DirectCast(s, SUpdate))
      Case TypeOf s Is SDelete : RunDelete(DirectCast(s, SDelete))
      Case TypeOf s Is SDeclare : RunDeclare(DirectCast(s, SDeclare))
      Case TypeOf s Is SSetVar
        Dim v = DirectCast(s, SSetVar)
        ' Assigning a cursor to a variable raises error 40000 here, whereas SQL Server accepts
        ' cursor variables.
        If v.Cursor IsNot Nothing Then Throw New SqlError(40000, "Cursor variables are not supported by this server.")
        Dim e = v.E
        If v.Op <> "=" Then e = New EBin With {.Op = v.Op.Substring(0, 1), .L = New EVar With {.Name = v.Var}, .R = v.E}
        SetVar(v.Var, Eval(e))
        RowCount = 1
      Case TypeOf s Is SSetOption
        Dim w = DirectCast(s, SSetOption).Words
        ' Only SET NOCOUNT has an effect here. Every other SET option is accepted and ignored,
        ' unlike SQL Server, which applies it to the session.
        If w.Count >= 2 AndAlso w(0) = "NOCOUNT" Then NoCount = w(1) = "ON"
      Case TypeOf s Is SIf
        Dim i = DirectCast(s, SIf)
        If EvalCond(i.Cond) Then
          Return RunStmt(i.ThenS)
        ElseIf i.ElseS IsNot Nothing Then
          Return RunStmt(i.ElseS)
        End If
      Case TypeOf s Is SWhile
        Dim w = DirectCast(s, SWhile)
        While EvalCond(w.Cond)
          Dim r = RunStmt(w.Body)
          If r = Sig.Brk Then Exit While
          If r = Sig.Ret Then Return r
        End While
      Case TypeOf s Is SBlock
        Return RunList(DirectCast(s, SBlock).Body)
      Case TypeOf s Is SReturn
        Dim r = DirectCast(s, SReturn)
        If r.E IsNot Nothing Then Frame.ReturnValue = Eval(r.E)
        Return Sig.Ret
      Case TypeOf s Is SBreak
        Return If(DirectCast(s, SBreak).IsContinue, Sig.Cont, Sig.Brk)
      Case TypeOf s Is SExec : RunExec(DirectCast(s, SExec), Nothing)
      Case TypeOf s Is SPrint
        Sink.Info(TV.Str(Eval(DirectCast(s, SPrint).E)))
      Case TypeOf s Is SRaise : RunRaise(DirectCast(s, SRaise))
      Case TypeOf s Is STry
        Dim t = DirectCast(s, STry)
        Try
          Return RunList(t.TryS.Body)
        Catch ex As SqlError
          LastError = ex
          Return RunList(t.CatchS.Body)
        End Try
      Case TypeOf s Is STran : RunTran(DirectCast(s, STran).Kind)
      Case TypeOf s Is SUse
        UseDb(DirectCast(s, SUse).Db)
      Case TypeOf s Is SCreateTable : CreateTable(DirectCast(s, SCreateTable))
      Case TypeOf s Is SAlterTable : AlterTable(DirectCast(s, SAlterTable))
      Case TypeOf s Is SDrop : RunDrop(DirectCast(s, SDrop))
      Case TypeOf s Is SModule : CreateModule(DirectCast(s, SModule))
      Case TypeOf s Is SCreateIndex
        Dim ci = DirectCast(s, SCreateIndex)
        Dim tref = NewTr().TableRef(ci.Table)
        Dim idx = ci.Table.Last() & "__" & ci.Name
        Dim schema = If(tref.StartsWith("temp."), "temp.", "")
        Exec("CREATE " & If(ci.Unique, "UNIQUE ", "") & "INDEX IF NOT EXISTS " & schema & Translator.Q(idx) & " ON " & Translator.Q(ci.Table.Last()) & " (" & String.Join(", ", ci.Cols.Select(Function(c) Translator.Q(c))) & ")")
      Case TypeOf s Is STruncate
        Dim tref = NewTr().TableRef(DirectCast(s, STruncate).Table)
        Exec("DELETE FROM " & tref)
        If Not tref.StartsWith("temp.") Then Exec("DELETE FROM sqlite_sequence WHERE name = " & Translator.Lit(DirectCast(s, STruncate).Table.Last()))
      Case TypeOf s Is SCursorOp : RunCursor(DirectCast(s, SCursorOp))
      Case TypeOf s Is SWords : Catalog.RunWords(DirectCast(s, SWords))
      Case TypeOf s Is SNoop
      Case Else : Throw New SqlError(40000, "Unsupported statement.")
    End Select
    Return Sig.None
  End Function

  ' ---------- SELECT
  Public Function QueryOf(q As SelectStmt) As ResultSet
    Dim tr = NewTr()
    Dim hints As New List(Of String)
    Dim sql = tr.SelectSql(q, hints)
    Return Query(sql, tr.Params, hints)
  End Function

  Private Sub RunSelect(q As SelectStmt)
    Dim spec = TryCast(q.Body, QSpec)
    If spec IsNot Nothing AndAlso spec.Items.Any(Function(i) i.AssignVar IsNot Nothing) Then
      Dim rs = QueryOf(q)
      If rs.Rows.Count > 0 Then
        Dim row = rs.Rows.Last()
        For i = 0 To spec.Items.Count - 1
          Dim it = spec.Items(i)
          If it.AssignVar Is Nothing Then Continue For
          If it.AssignOp = "=" Then
            SetVar(it.AssignVar, row(i))
          Else
            SetVar(it.AssignVar, Eval(New EBin With {.Op = it.AssignOp.Substring(0, 1), .L = New EVar With {.Name = it.AssignVar}, .R = New ELit With {.Value = row(i)}}))
          End If
        Next
      End If
      RowCount = rs.Rows.Count
      Return
    End If
    If spec IsNot Nothing AndAlso spec.Into IsNot Nothing Then
      Dim into = spec.Into
      spec.Into = Nothing
      Try
        Dim rs = QueryOf(q)
        CreateFromResult(into, rs)
        Done(rs.Rows.Count, 0)
      Finally
        spec.Into = into
      End Try
      Return
    End If
    Dim res = QueryOf(q)
    RowCount = res.Rows.Count
    If Not Frame.Quiet Then
      Sink.Result(res)
      Sink.Done(res.Rows.Count, Not NoCount, &HC1)
    End If
  End Sub

  Private Sub CreateFromResult(into As List(Of String), rs As ResultSet)
    Dim tr = NewTr()
    Dim tref = tr.TableRef(into)
    Dim cols As New List(Of String)
    For i = 0 To rs.Cols.Count - 1
      Dim t = Typing.Resolve(rs.Cols(i).TypeName, rs.Rows, i).SqlName
      Dim nm = If(rs.Cols(i).Name = "", "Column" & (i + 1), rs.Cols(i).Name)
      cols.Add(Translator.Q(nm) & " " & Catalog.SqliteType(t))
    Next
    Exec("CREATE " & If(tref.StartsWith("temp."), "TEMP ", "") & "TABLE " & If(tref.StartsWith("temp."), tref.Substring(5), tref) & " (" & String.Join(", ", cols) & ")")
    If tref.StartsWith("temp.") Then
      If Frame.IsModule Then Frame.TempTables.Add(into.Last())
    Else
      AddObject(into.Last(), "U", Nothing, Nothing)
    End If
    Changed()
    InsertRows(tref, Nothing, rs)
  End Sub

  Private Sub InsertRows(tref As String, names As List(Of String), rs As ResultSet)
    If rs.Rows.Count = 0 Then Return
    Dim n = rs.Cols.Count
    Dim colSql = If(names Is Nothing, "", " (" & String.Join(", ", names.Select(Function(x) Translator.Q(x))) & ")")
    Dim sql = "INSERT INTO " & tref & colSql & " VALUES (" & String.Join(", ", Enumerable.Range(0, n).Select(Function(i) "@v" & i)) & ")"
    Using c = Cmd(sql)
      For i = 0 To n - 1 : c.Parameters.Add(New Microsoft.Data.Sqlite.SqliteParameter("@v" & i, DBNull.Value)) : Next
      For Each r In rs.Rows
        For i = 0 To n - 1 : c.Parameters(i).Value = If(r(i), DBNull.Value) : Next
        c.ExecuteNonQuery()
      Next
    End Using
  End Sub

  ' ---------- INSERT / UPDATE / DELETE
  Private Function PlainTable(tref As String) As String
    If tref.StartsWith("temp.") OrElse tref.Contains(""".""") Then Return Nothing
    Return tref.Trim(""""c).Replace("""""", """")
  End Function

  Private Sub RunInsert(s As SInsert)
    Dim tr = NewTr()
    Dim tref = tr.TableRef(s.Target.Parts)
    Dim tcols = TableCols(tref)
    If tcols.Count = 0 Then Throw New SqlError(208, "Invalid object name '" & s.Target.Name & "'.")
    Dim names = If(s.Cols, tcols.Where(Function(c) Not c.Identity).Select(Function(c) c.Name).ToList())
    Dim types = names.Select(Function(nm) tcols.FirstOrDefault(Function(c) c.Name.Equals(nm, StringComparison.OrdinalIgnoreCase))?.TypeName).ToList()
    Dim sql As String
    Dim hasIdentity = tcols.Any(Function(c) c.Identity)
    If s.Exec IsNot Nothing Then
      Dim cap As New CaptureSink(Sink)
      Dim keep = Sink
      Sink = cap
      Try
        RunExec(s.Exec, Nothing)
      Finally
        Sink = keep
      End Try
      Dim total = 0L
      Dml(tref, "INSERT", Function()
                            For Each rs In cap.Sets
                              InsertRows(tref, names, rs)
                              total += rs.Rows.Count
                            Next
                            If hasIdentity AndAlso total > 0 Then Frame.ScopeIdentity = Scalar("SELECT last_insert_rowid()") : Identity = Frame.ScopeIdentity
                            Return total
                          End Function)
      Done(total, &HC3)
      Return
    End If
    Dim colSql = " (" & String.Join(", ", names.Select(Function(x) Translator.Q(x))) & ")"
    If s.Rows IsNot Nothing AndAlso s.Rows.Count = 1 AndAlso s.Rows(0).Count = 0 Then
      sql = "INSERT INTO " & tref & " DEFAULT VALUES"
    ElseIf s.Rows IsNot Nothing Then
      Dim rows As New List(Of String)
      For Each r In s.Rows
        ' Any mismatch between a row's value count and the column count raises error 110 here. SQL
        ' Server raises 109 instead when the row has fewer values than there are columns.
        If r.Count <> names.Count Then Throw New SqlError(110, "There are fewer columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.")
        rows.Add("(" & String.Join(", ", r.Select(Function(e, i) Coerced(tr, e, types(i)))) & ")")
      Next
      sql = "INSERT INTO " & tref & colSql & " VALUES " & String.Join(", ", rows)
    Else
      If s.Ctes IsNot Nothing Then s.Query.Ctes.InsertRange(0, s.Ctes) : s.Ctes = Nothing
      sql = "INSERT INTO " & tref & colSql & " " & tr.SelectSql(s.Query)
    End If
    Dim n = Dml(tref, "INSERT", Function()
                                  Dim k = Exec(sql, tr.Params)
                                  If hasIdentity AndAlso k > 0 Then
                                    Frame.ScopeIdentity = Scalar("SELECT last_insert_rowid()")
                                    Identity = Frame.ScopeIdentity
                                  End If
                                  Return k
                                End Function)
    Done(n, &HC3)
  End Sub

  Private Function Coerced(tr As Translator, e As Expr, t As String) As String
    Dim s = tr.Ex(e)
    Dim target = Translator.TypeClass(t)
    Dim src = Translator.TypeClass(tr.TypeOfE(e))
    If target = "dt" AndAlso src <> "dt" Then Return "tdt(" & s & ")"
    If target = "bit" AndAlso src <> "bit" AndAlso src <> "int" Then Return "tbit(" & s & ")"
    Return s
  End Function

  Private Shared Function Flatten(srcs As List(Of TableSrc)) As List(Of TName)
    Dim list As New List(Of TName)
    Dim walk As Action(Of TableSrc) = Nothing
    walk = Sub(x)
             If TypeOf x Is TJoin Then
               walk(DirectCast(x, TJoin).L) : walk(DirectCast(x, TJoin).R)
             ElseIf TypeOf x Is TName Then
               list.Add(DirectCast(x, TName))
             End If
           End Sub
    For Each x In srcs : walk(x) : Next
    Return list
  End Function

  ' the table a DML statement changes, and its alias in the FROM list (Nothing when it is not in it)
  Private Function DmlTarget(target As TName, from As List(Of TableSrc), ByRef aliasInFrom As String) As List(Of String)
    aliasInFrom = Nothing
    If from.Count = 0 Then Return target.Parts
    Dim nm = target.Name
    For Each t In Flatten(from)
      If t.Alias IsNot Nothing AndAlso t.Alias.Equals(nm, StringComparison.OrdinalIgnoreCase) AndAlso target.Parts.Count = 1 Then
        aliasInFrom = t.Alias : Return t.Parts
      End If
    Next
    For Each t In Flatten(from)
      If t.Alias Is Nothing AndAlso t.Name.Equals(nm, StringComparison.OrdinalIgnoreCase) AndAlso t.Args Is Nothing Then
        aliasInFrom = t.Name : Return t.Parts
      End If
    Next
    Return target.Parts
  End Function

  Private Sub RunUpdate(s As SUpdate)
    Dim tr = NewTr()
    Dim al As String = Nothing
    Dim parts = DmlTarget(s.Target, s.From, al)
    Dim tref = tr.TableRef(parts)
    Dim tcols = TableCols(tref)
    If tcols.Count = 0 Then Throw New SqlError(208, "Invalid object name '" & s.Target.Name & "'.")
    Dim scope As New List(Of TableSrc)(s.From)
    If al Is Nothing Then scope.Add(New TName With {.Parts = parts})
    tr.Push(scope)
    Dim sets As New List(Of String)
    Dim ret As New List(Of String), retVars As New List(Of String)
    Dim fromSql = If(s.From.Count > 0, tr.FromSql(s.From), Nothing)
    Dim whereSql = If(s.Where IsNot Nothing, tr.Ex(s.Where), Nothing)
    For Each it In s.Sets
      If it.Col Is Nothing Then
        retVars.Add(it.Var)
        ret.Add(If(TypeOf it.E Is ECol, Translator.Q(DirectCast(it.E, ECol).Name), tr.Ex(it.E)))
        Continue For
      End If
      Dim e = it.E
      If it.Op <> "=" Then e = New EBin With {.Op = it.Op.Substring(0, 1), .L = it.Col, .R = it.E}
      Dim colType = tcols.FirstOrDefault(Function(c) c.Name.Equals(it.Col.Name, StringComparison.OrdinalIgnoreCase))?.TypeName
      Dim v = Coerced(tr, e, colType)
      If al IsNot Nothing Then
        v = "(SELECT " & v & " FROM " & tr.FromSql(s.From) & " WHERE " & If(s.Where IsNot Nothing, "(" & tr.Ex(s.Where) & ") AND ", "") & Translator.Q(al) & ".rowid = ""__u"".rowid LIMIT 1)"
      End If
      sets.Add(Translator.Q(it.Col.Name) & " = " & v)
    Next
    Dim sql As String
    If al IsNot Nothing Then
      sql = "UPDATE " & tref & " AS ""__u"" SET " & String.Join(", ", sets) & " WHERE ""__u"".rowid IN (SELECT " & Translator.Q(al) & ".rowid FROM " & fromSql & If(whereSql IsNot Nothing, " WHERE " & whereSql, "") & If(s.Top IsNot Nothing, " LIMIT " & tr.Ex(s.Top), "") & ")"
    Else
      sql = "UPDATE " & tref & " SET " & String.Join(", ", sets) & If(fromSql IsNot Nothing, " FROM " & fromSql, "") & If(whereSql IsNot Nothing, " WHERE " & whereSql, "")
      If s.Top IsNot Nothing Then sql &= If(whereSql Is Nothing, " WHERE ", " AND ") & "rowid IN (SELECT rowid FROM " & tref & " LIMIT " & tr.Ex(s.Top) & ")"
    End If
    ' An UPDATE whose SET list holds only variable assignments raises error 40000 here, though SQL
    ' Server runs it.
    If sets.Count = 0 Then Throw New SqlError(40000, "UPDATE that only sets variables is not supported by this server.")
    If ret.Count > 0 Then sql &= " RETURNING " & String.Join(", ", ret)
    Dim n = Dml(tref, "UPDATE", Function()
                                  If ret.Count = 0 Then Return Exec(sql, tr.Params)
                                  Dim rs = Query(sql, tr.Params)
                                  If rs.Rows.Count > 0 Then
                                    For i = 0 To retVars.Count - 1 : SetVar(retVars(i), rs.Rows.Last()(i)) : Next
                                  End If
                                  Return rs.Rows.Count
                                End Function)
    Done(n, &HC5)
  End Sub

  Private Sub RunDelete(s As SDelete)
    Dim tr = NewTr()
    Dim al As String = Nothing
    Dim target = s.Target
    If s.From.Count = 0 AndAlso target.Alias IsNot Nothing Then target = New TName With {.Parts = target.Parts}
    Dim parts = DmlTarget(target, s.From, al)
    Dim tref = tr.TableRef(parts)
    If TableCols(tref).Count = 0 Then Throw New SqlError(208, "Invalid object name '" & s.Target.Name & "'.")
    Dim sql As String
    If s.From.Count = 0 Then
      tr.Push(New List(Of TableSrc) From {New TName With {.Parts = parts}})
      Dim w = If(s.Where IsNot Nothing, tr.Ex(s.Where), Nothing)
      If s.Top IsNot Nothing Then
        sql = "DELETE FROM " & tref & " WHERE rowid IN (SELECT rowid FROM " & tref & If(w IsNot Nothing, " WHERE " & w, "") & " LIMIT " & tr.Ex(s.Top) & ")"
      Else
        sql = "DELETE FROM " & tref & If(w IsNot Nothing, " WHERE " & w, "")
      End If
    Else
      Dim from = s.From
      If al Is Nothing Then
        from = New List(Of TableSrc)(s.From)
        from.Insert(0, New TName With {.Parts = parts, .Alias = parts.Last()})
        al = parts.Last()
      End If
      tr.Push(from)
      sql = "DELETE FROM " & tref & " WHERE rowid IN (SELECT " & Translator.Q(al) & ".rowid FROM " & tr.FromSql(from) & If(s.Where IsNot Nothing, " WHERE " & tr.Ex(s.Where), "") & If(s.Top IsNot Nothing, " LIMIT " & tr.Ex(s.Top), "") & ")"
    End If
    Dim n = Dml(tref, "DELETE", Function() Exec(sql, tr.Params))
    Done(n, &HC4)
  End Sub

  ' ---------- triggers: the rows a statement changes are captured into temp tables by SQLite
  ' triggers of this connection, then the T-SQL trigger bodies run with inserted/deleted.
  Private ReadOnly CaptureVersion As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
  Private Function Dml(tref As String, ev As String, run As Func(Of Long)) As Long
    Dim plain = PlainTable(tref)
    If plain Is Nothing Then Return run()
    ' INSTEAD OF triggers are filtered out, so the change is made directly and such a trigger
    ' never runs. SQL Server runs the trigger in place of the statement.
    Dim trigs = Objects().Values.Where(Function(o) o.Type = "TR" AndAlso plain.Equals(o.Parent, StringComparison.OrdinalIgnoreCase)).
      Select(Function(o) LoadModule(o)).Where(Function(m) Not m.InsteadOf AndAlso m.TriggerEvents.Contains(ev)).ToList()
    If trigs.Count = 0 Then Return run()
    Dim ins = Translator.Q("__ins_" & plain), del = Translator.Q("__del_" & plain)
    Dim ver = Srv.Version(Db), had As Integer
    If Not CaptureVersion.TryGetValue(plain, had) OrElse had <> ver OrElse CLng(Scalar("SELECT COUNT(*) FROM sqlite_temp_master WHERE name = @n", {New KeyValuePair(Of String, Object)("@n", "__ins_" & plain)})) = 0 Then
      Dim cols = TableCols(tref).Select(Function(c) Translator.Q(c.Name)).ToList()
      Dim q = Translator.Q(plain)
      Exec("DROP TABLE IF EXISTS temp." & ins & "; DROP TABLE IF EXISTS temp." & del & "; " &
           "CREATE TEMP TABLE " & ins & " AS SELECT * FROM main." & q & " WHERE 0; CREATE TEMP TABLE " & del & " AS SELECT * FROM main." & q & " WHERE 0; " &
           "DROP TRIGGER IF EXISTS temp.""__ti_" & plain & """; DROP TRIGGER IF EXISTS temp.""__tu_" & plain & """; DROP TRIGGER IF EXISTS temp.""__td_" & plain & """; " &
           "CREATE TEMP TRIGGER ""__ti_" & plain & """ AFTER INSERT ON main." & q & " BEGIN INSERT INTO " & ins & " VALUES (" & String.Join(", ", cols.Select(Function(c) "NEW." & c)) & "); END; " &
           "CREATE TEMP TRIGGER ""__tu_" & plain & """ AFTER UPDATE ON main." & q & " BEGIN INSERT INTO " & ins & " VALUES (" & String.Join(", ", cols.Select(Function(c) "NEW." & c)) & "); INSERT INTO " & del & " VALUES (" & String.Join(", ", cols.Select(Function(c) "OLD." & c)) & "); END; " &
           "CREATE TEMP TRIGGER ""__td_" & plain & """ AFTER DELETE ON main." & q & " BEGIN INSERT INTO " & del & " VALUES (" & String.Join(", ", cols.Select(Function(c) "OLD." & c)) & "); END;")
      CaptureVersion(plain) = Srv.Version(Db)
    End If
    Exec("DELETE FROM temp." & ins & "; DELETE FROM temp." & del)
    Dim n = run()
    Dim li = NewTemp("__inserted_"), ld = NewTemp("__deleted_")
    Exec("CREATE TEMP TABLE " & Translator.Q(li) & " AS SELECT * FROM temp." & ins & "; CREATE TEMP TABLE " & Translator.Q(ld) & " AS SELECT * FROM temp." & del)
    Dim keepRows = RowCount
    Try
      For Each m In trigs
        Dim f As New Frame With {.IsModule = True, .Quiet = True, .TriggerTables = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{"inserted", li}, {"deleted", ld}}}
        f.ScopeIdentity = Frame.ScopeIdentity
        Frames.Push(f)
        Try
          RowCount = n
          RunList(m.Body.Body)
        Finally
          PopFrame()
        End Try
      Next
    Finally
      Exec("DROP TABLE IF EXISTS temp." & Translator.Q(li) & "; DROP TABLE IF EXISTS temp." & Translator.Q(ld))
    End Try
    Return n
  End Function

  ' ---------- DECLARE, cursors, EXEC
  Private Sub RunDeclare(s As SDeclare)
    For Each v In s.Vars
      If v.Cursor IsNot Nothing Then
        Cursors(v.Name) = New CursorState With {.Query = v.Cursor, .Owner = Frame}
        Continue For
      End If
      Dim slot As VarSlot = Nothing
      If Not Frame.Vars.TryGetValue(v.Name, slot) Then
        slot = New VarSlot With {.TypeName = v.TypeName}
        Frame.Vars(v.Name) = slot
        If v.Table IsNot Nothing Then
          slot.TableName = NewTemp("@tv_")
          Exec(Catalog.CreateTableSql("temp." & Translator.Q(slot.TableName), v.Table, Nothing, Nothing))
          Changed()
        End If
      End If
      If v.Init IsNot Nothing Then SetVar(v.Name, Eval(v.Init))
    Next
  End Sub

  Private Sub RunCursor(s As SCursorOp)
    Dim c As CursorState = Nothing
    If Not Cursors.TryGetValue(s.Cursor, c) Then Throw New SqlError(16916, "A cursor with the name '" & s.Cursor & "' does not exist.")
    Select Case s.Op
      Case "OPEN"
        ' OPEN on a cursor that is already open re-runs its query and rewinds it here, whereas SQL
        ' Server raises error 16905.
        c.Rows = QueryOf(c.Query).Rows : c.Pos = 0
      Case "FETCH"
        If c.Rows Is Nothing Then Throw New SqlError(16917, "Cursor is not open.")
        If c.Pos < c.Rows.Count Then
          Dim r = c.Rows(c.Pos)
          For i = 0 To Math.Min(r.Length, s.IntoVars.Count) - 1 : SetVar(s.IntoVars(i), r(i)) : Next
          c.Pos += 1 : FetchStatus = 0
        Else
          FetchStatus = -1
        End If
      ' CLOSE does not check that the cursor is open, whereas SQL Server raises error 16917 for a
      ' cursor that is not open.
      Case "CLOSE" : c.Rows = Nothing
      Case "DEALLOCATE" : Cursors.Remove(s.Cursor)
    End Select
  End Sub

  Public Class ArgVal
    Public Name As String
    Public Value As Object
    Public Output As Boolean
    Public IsDefault As Boolean
    Public Result As Object
    Public Param As Param
  End Class

  Private Sub RunExec(s As SExec, unused As Object)
    If s.Dynamic IsNot Nothing Then
      Dim sql = TV.Str(Eval(s.Dynamic))
      RunNested(sql, New List(Of Param))
      Return
    End If
    Dim name = If(s.ProcVar IsNot Nothing, TV.Str(GetVar(s.ProcVar)), s.Proc.Last())
    If s.ProcVar IsNot Nothing Then name = New Parser(name).ParseNameParts().Last()
    Dim args = s.Args.Select(Function(a) New ArgVal With {.Name = a.Name, .Output = a.Output, .IsDefault = a.IsDefault, .Value = If(a.IsDefault, Nothing, Eval(a.E))}).ToList()
    Dim ret As Object = 0L
    Select Case name.ToLowerInvariant()
      Case "sp_executesql"
        Dim sql = TV.Str(args(0).Value)
        Dim prms As New List(Of Param)
        If args.Count > 1 AndAlso args(1).Name Is Nothing OrElse args.Count > 1 AndAlso args(1).Name.Equals("@params", StringComparison.OrdinalIgnoreCase) Then
          Dim decls = ParamDecls(TV.Str(args(1).Value))
          Dim rest = args.Skip(2).ToList()
          For i = 0 To decls.Count - 1
            Dim d = decls(i)
            Dim a = rest.FirstOrDefault(Function(x) d.Name.Equals(x.Name, StringComparison.OrdinalIgnoreCase))
            If a Is Nothing AndAlso i < rest.Count AndAlso rest(i).Name Is Nothing Then a = rest(i)
            prms.Add(New Param With {.Name = d.Name, .TypeName = d.TypeName, .Value = If(a Is Nothing, Nothing, Coerce(a.Value, d.TypeName)), .Output = a IsNot Nothing AndAlso a.Output})
            If a IsNot Nothing Then a.Param = prms.Last()
          Next
        End If
        RunNested(sql, prms)
        For i = 0 To s.Args.Count - 1
          If s.Args(i).Output AndAlso args(i).Param IsNot Nothing AndAlso TypeOf s.Args(i).E Is EVar Then SetVar(DirectCast(s.Args(i).E, EVar).Name, args(i).Param.Value)
        Next
      Case "sp_rename"
        Catalog.Rename(TV.Str(args(0).Value), TV.Str(args(1).Value), If(args.Count > 2, TV.Str(args(2).Value), Nothing))
      ' These names are accepted and do nothing here, and the return status stays 0. SQL Server
      ' would carry out the system procedures among them.
      Case "sp_addextendedproperty", "sp_updateextendedproperty", "sp_dropextendedproperty", "sp_configure", "sp_dboption", "sp_changedbowner", "sp_executesql_noop"
      Case Else
        ret = CallProc(FindProc(name), args)
        For i = 0 To s.Args.Count - 1
          If s.Args(i).Output AndAlso TypeOf s.Args(i).E Is EVar Then SetVar(DirectCast(s.Args(i).E, EVar).Name, args(i).Result)
        Next
    End Select
    If s.ReturnVar IsNot Nothing Then SetVar(s.ReturnVar, ret)
  End Sub

  Public Function ParamDecls(decl As String) As List(Of VarDecl)
    If String.IsNullOrWhiteSpace(decl) Then Return New List(Of VarDecl)
    Dim m = DirectCast(New Parser("CREATE PROCEDURE __p " & decl & " AS RETURN").ParseBatch()(0), SModule)
    Return m.Params
  End Function

  Private Sub RunNested(sql As String, prms As List(Of Param))
    RunInFrame(sql, prms, New Frame With {.Quiet = Frame.Quiet, .TriggerTables = Frame.TriggerTables})
  End Sub

  ' runs sql in frame f holding the parameters as variables; output parameters take their values back
  Private Sub RunInFrame(sql As String, prms As List(Of Param), f As Frame)
    Dim stmts = New Parser(sql).ParseBatch()
    For Each p In prms
      f.Vars(p.Name) = New VarSlot With {.TypeName = p.TypeName, .Value = p.Value}
    Next
    Frames.Push(f)
    Try
      RunList(stmts)
    Finally
      For Each p In prms
        If p.Output Then p.Value = f.Vars(p.Name).Value
      Next
      PopFrame()
    End Try
  End Sub

  Public Function CallProc(o As DbObject, args As List(Of ArgVal)) As Long
    Dim m = LoadModule(o)
    Dim f As New Frame With {.IsModule = True, .Quiet = Frame.Quiet}
    Dim named = args.Any(Function(a) a.Name IsNot Nothing)
    For Each a In args.Where(Function(x) x.Name IsNot Nothing)
      If Not m.Params.Any(Function(p) p.Name.Equals(a.Name, StringComparison.OrdinalIgnoreCase)) Then
        Throw New SqlError(8145, a.Name & " is not a parameter for procedure " & o.Name & ".")
      End If
    Next
    If args.Where(Function(a) a.Name Is Nothing).Count() > m.Params.Count Then Throw New SqlError(8144, "Procedure or function " & o.Name & " has too many arguments specified.")
    Dim bound As New List(Of KeyValuePair(Of VarDecl, ArgVal))
    For i = 0 To m.Params.Count - 1
      Dim p = m.Params(i)
      Dim a = args.FirstOrDefault(Function(x) p.Name.Equals(x.Name, StringComparison.OrdinalIgnoreCase))
      If a Is Nothing AndAlso i < args.Count AndAlso args(i).Name Is Nothing Then a = args(i)
      If a IsNot Nothing AndAlso a.Output AndAlso Not m.Outputs.Contains(p.Name) Then Throw New SqlError(8162, "The formal parameter """ & p.Name & """ was not declared as an OUTPUT parameter, but the actual parameter passed in requested output.")
      Dim v As Object
      If a IsNot Nothing AndAlso Not a.IsDefault Then
        v = a.Value
      ElseIf p.Init IsNot Nothing Then
        v = Eval(p.Init)
      Else
        Throw New SqlError(201, "Procedure or function '" & o.Name & "' expects parameter '" & p.Name & "', which was not supplied.")
      End If
      f.Vars(p.Name) = New VarSlot With {.TypeName = p.TypeName, .Value = Coerce(v, p.TypeName)}
      If a IsNot Nothing Then bound.Add(New KeyValuePair(Of VarDecl, ArgVal)(p, a))
    Next
    Frames.Push(f)
    Dim keepNoCount = NoCount
    Try
      RunList(m.Body.Body)
      For Each pair In bound
        If pair.Value.Output Then pair.Value.Result = f.Vars(pair.Key.Name).Value
      Next
      Return If(f.ReturnValue Is Nothing, 0L, Convert.ToInt64(TV.ConvertTo(f.ReturnValue, "int")))
    Finally
      NoCount = keepNoCount
      PopFrame()
    End Try
  End Function

  ' a scalar user function called from SQL (tudf)
  Public Function CallFunction(name As String, args As Object()) As Object
    Dim o = FindObject(name)
    Dim m = LoadModule(o)
    If m.ReturnType Is Nothing Then Throw New SqlError(4121, "Cannot find either column ""dbo"" or the user-defined function or aggregate ""dbo." & name & """, or the name is ambiguous.")
    Dim f As New Frame With {.IsModule = True, .Quiet = True}
    For i = 0 To m.Params.Count - 1
      Dim p = m.Params(i)
      ' A missing argument takes the parameter default, or null when there is none. SQL Server
      ' raises an error when a scalar function call supplies fewer arguments than parameters,
      ' since DEFAULT must be written explicitly.
      Dim v = If(i < args.Length, args(i), If(p.Init IsNot Nothing, Eval(p.Init), Nothing))
      If TypeOf v Is DBNull Then v = Nothing
      f.Vars(p.Name) = New VarSlot With {.TypeName = p.TypeName, .Value = Coerce(v, p.TypeName)}
    Next
    Frames.Push(f)
    Try
      RunList(m.Body.Body)
      Return Coerce(f.ReturnValue, m.ReturnType)
    Finally
      PopFrame()
    End Try
  End Function

  ' a table-valued function in FROM: fills a temp table and returns its name
  Public Function TableFunction(parts As List(Of String), args As List(Of Object)) As String
    Dim name = parts.Last()
    Dim o = FindObject(name)
    If o Is Nothing OrElse (o.Type <> "IF" AndAlso o.Type <> "TF") Then Throw New SqlError(208, "Invalid object name '" & name & "'.")
    Dim m = LoadModule(o)
    Dim f As New Frame With {.IsModule = True, .Quiet = True}
    For i = 0 To m.Params.Count - 1
      Dim p = m.Params(i)
      ' A missing argument becomes null, and parameter defaults are never evaluated here. SQL
      ' Server raises an error when a table-valued function is called with fewer arguments than
      ' parameters.
      f.Vars(p.Name) = New VarSlot With {.TypeName = p.TypeName, .Value = Coerce(If(i < args.Count, args(i), Nothing), p.TypeName)}
    Next
    Dim tmp = NewTemp("__tvf_")
    Frames.Push(f)
    Try
      If m.InlineQuery IsNot Nothing Then
        Dim rs = QueryOf(m.InlineQuery)
        CreateFromResult(New List(Of String) From {"#" & tmp}, rs)
        tmp = "#" & tmp
      Else
        Exec(Catalog.CreateTableSql("temp." & Translator.Q(tmp), m.ReturnCols, Nothing, Nothing))
        f.Vars(m.ReturnTable) = New VarSlot With {.TypeName = "table", .TableName = tmp}
        RunList(m.Body.Body)
        f.Vars.Remove(m.ReturnTable)
      End If
    Finally
      f.TempTables.Remove(tmp)
      PopFrame()
    End Try
    TvfTables.Add(tmp)
    Changed()
    Return tmp
  End Function

  ' ---------- errors and transactions
  Private Sub RunRaise(s As SRaise)
    If s.IsThrow Then
      If s.Args.Count = 0 Then
        If LastError IsNot Nothing Then Throw LastError
        Throw New SqlError(10704, "To rethrow an error, a THROW statement must be used inside a CATCH block.")
      End If
      Throw New SqlError(CInt(Convert.ToInt64(Eval(s.Args(0)))), TV.Str(Eval(s.Args(1))))
    End If
    Dim msgV = Eval(s.Args(0))
    Dim msg = TV.Str(msgV)
    If TypeOf msgV Is Long Then msg = "Error " & msg
    Dim sev = If(s.Args.Count > 1, CInt(Convert.ToInt64(Eval(s.Args(1)))), 16)
    Dim k = 3
    msg = Text.RegularExpressions.Regex.Replace(msg, "%[-+ 0#]*\d*(\.\d+)?[sdiuxXo]", Function(mm)
                                                                                    If k >= s.Args.Count Then Return mm.Value
                                                                                    Dim v = TV.Str(Eval(s.Args(k)))
                                                                                    k += 1
                                                                                    Return If(v, "(null)")
                                                                                  End Function)
    If sev > 10 Then Throw New SqlError(50000, msg, CByte(Math.Min(sev, 25)))
    Sink.Info(msg)
  End Sub

  Public Sub RunTran(kind As String)
    Select Case kind
      Case "BEGIN"
        If TranCount = 0 Then Exec("BEGIN IMMEDIATE")
        TranCount += 1
      Case "COMMIT"
        If TranCount = 0 Then Throw New SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount -= 1
        If TranCount = 0 Then Exec("COMMIT")
      Case "ROLLBACK"
        If TranCount = 0 Then Throw New SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount = 0
        Exec("ROLLBACK")
        Changed()
    End Select
  End Sub
End Class

' collects the result sets of a procedure for INSERT ... EXEC
Public Class CaptureSink : Implements ISink
  Public ReadOnly Sets As New List(Of ResultSet)
  Private ReadOnly Outer As ISink
  Public Sub New(outer As ISink)
    Me.Outer = outer
  End Sub
  Public Sub Result(rs As ResultSet) Implements ISink.Result
    Sets.Add(rs)
  End Sub
  Public Sub Done(count As Long, hasCount As Boolean, curCmd As Integer) Implements ISink.Done
  End Sub
  Public Sub Info(msg As String) Implements ISink.Info
    Outer.Info(msg)
  End Sub
  Public Sub DbChanged(oldDb As String, newDb As String) Implements ISink.DbChanged
    Outer.DbChanged(oldDb, newDb)
  End Sub
End Class
