' Stand-in SQL Server (part of stubs/SqlServer): translation of T-SQL queries and expressions
' into SQLite SQL. Variables become bound parameters; built-in functions map to SQLite's or to the
' T-SQL functions registered in Functions.vb; '+' joins strings or adds numbers by the operands'
' types; datetime values compare as text in one canonical form (yyyy-MM-dd HH:mm:ss.fff).

Public Class Translator
  Private ReadOnly S As Session
  Public ReadOnly Params As New List(Of KeyValuePair(Of String, Object))
  ' type scopes: one list of (alias, column types) per nested query
  Private ReadOnly Scopes As New List(Of List(Of KeyValuePair(Of String, Dictionary(Of String, String))))
  Private ReadOnly CteTypes As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
  Public TriggerTables As Dictionary(Of String, String)   ' inserted/deleted → temp table

  Public Sub New(s As Session)
    Me.S = s
  End Sub

  Public Inline As Boolean      ' views and defaults: values written into the SQL text

  Public Function Bind(v As Object) As String
    If Inline Then Return Lit(v)
    Dim n = "@p" & Params.Count
    Params.Add(New KeyValuePair(Of String, Object)(n, v))
    Return n
  End Function

  Public Shared Function Q(name As String) As String
    Return """" & name.Replace("""", """""") & """"
  End Function

  ' ---------- table names
  ' returns SQLite text for a table reference; Nothing when it is no table here
  Public Function TableRef(parts As List(Of String)) As String
    Dim nm = parts.Last()
    If parts.Count = 1 Then
      If TriggerTables IsNot Nothing AndAlso TriggerTables.ContainsKey(nm) Then Return "temp." & Q(TriggerTables(nm))
      If nm.StartsWith("#") Then Return "temp." & Q(nm)
      If nm.StartsWith("@") Then Return "temp." & Q(S.TableVarName(nm))
      If CteTypes.ContainsKey(nm) Then Return Q(nm)
      Select Case nm.ToLowerInvariant()
        Case "sysobjects", "sysdatabases", "syscolumns", "sysfiles"
          Return "temp." & Q(S.Catalog.Materialize(S.Db, "sys", nm))
      End Select
      Return Q(nm)
    End If
    Dim schema = parts(parts.Count - 2)
    Dim db As String = If(parts.Count >= 3, parts(parts.Count - 3), Nothing)
    If schema.Equals("sys", StringComparison.OrdinalIgnoreCase) OrElse schema.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) Then
      Return "temp." & Q(S.Catalog.Materialize(If(db, S.Db), schema, nm))
    End If
    If db IsNot Nothing AndAlso Not db.Equals(S.Db, StringComparison.OrdinalIgnoreCase) AndAlso db <> "" Then
      Return Q(S.AttachDb(db)) & "." & Q(nm)
    End If
    If nm.StartsWith("#") Then Return "temp." & Q(nm)
    Return Q(nm)
  End Function

  Private Function ColumnTypesOf(parts As List(Of String)) As Dictionary(Of String, String)
    If parts.Count = 1 AndAlso CteTypes.ContainsKey(parts(0)) Then Return CteTypes(parts(0))
    Try
      Return S.ColumnTypes(TableRef(parts))
    Catch
      Return New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Try
  End Function

  ' ---------- statements
  Public Function SelectSql(qs As SelectStmt, Optional hints As List(Of String) = Nothing) As String
    Dim sb As New StringBuilder()
    If qs.Ctes.Count > 0 Then
      sb.Append("WITH ")
      For i = 0 To qs.Ctes.Count - 1
        Dim c = qs.Ctes(i)
        If i > 0 Then sb.Append(", ")
        ' a recursive CTE names itself: give it the anchor's types first
        If Not CteTypes.ContainsKey(c.Name) Then CteTypes(c.Name) = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        sb.Append(Q(c.Name))
        If c.Cols IsNot Nothing Then sb.Append("(" & String.Join(", ", c.Cols.Select(Function(x) Q(x))) & ")")
        Dim h As New List(Of String)
        sb.Append(" AS (" & SelectSql(c.Query, h) & ")")
        Dim names = OutputNames(c.Query)
        Dim d = CteTypes(c.Name)
        For k = 0 To Math.Min(names.Count, h.Count) - 1
          Dim nm = If(c.Cols IsNot Nothing AndAlso k < c.Cols.Count, c.Cols(k), names(k))
          If nm IsNot Nothing AndAlso h(k) IsNot Nothing Then d(nm) = h(k)
        Next
      Next
      sb.Append(" ")
    End If
    Dim lim As String = Nothing
    sb.Append(QuerySql(qs.Body, hints, True, lim, qs.OrderBy))
    If qs.OrderBy.Count > 0 Then
      sb.Append(" ORDER BY ")
      sb.Append(String.Join(", ", qs.OrderBy.Select(Function(o) OrderTerm(o, qs.Body))))
    End If
    If qs.Fetch IsNot Nothing Then
      sb.Append(" LIMIT " & Ex(qs.Fetch) & " OFFSET " & Ex(qs.Offset))
    ElseIf qs.Offset IsNot Nothing Then
      sb.Append(" LIMIT -1 OFFSET " & Ex(qs.Offset))
    ElseIf lim IsNot Nothing Then
      sb.Append(" LIMIT " & lim)
    End If
    Return sb.ToString()
  End Function

  Private OrderScope As List(Of KeyValuePair(Of String, Dictionary(Of String, String)))
  Private Function OrderTerm(o As OrderItem, body As QueryExpr) As String
    Dim s As String
    If OrderScope IsNot Nothing Then Scopes.Add(OrderScope)
    Try
      s = Ex(o.E)
      If IsStringy(TypeOfE(o.E)) OrElse TypeOf o.E Is ECol Then s &= " COLLATE TSQL"
    Finally
      If OrderScope IsNot Nothing Then Scopes.RemoveAt(Scopes.Count - 1)
    End Try
    Return s & If(o.Desc, " DESC", "")
  End Function

  ' names of a query's output columns (Nothing where unknown)
  Public Function OutputNames(qs As SelectStmt) As List(Of String)
    Dim b = qs.Body
    While TypeOf b Is QSet : b = DirectCast(b, QSet).L : End While
    If TypeOf b Is QParen Then Return OutputNames(DirectCast(b, QParen).Inner)
    Dim list As New List(Of String)
    For Each it In DirectCast(b, QSpec).Items
      If it.Alias IsNot Nothing Then
        list.Add(it.Alias)
      ElseIf TypeOf it.E Is ECol Then
        list.Add(DirectCast(it.E, ECol).Name)
      Else
        list.Add(Nothing)
      End If
    Next
    Return list
  End Function

  Private Function QuerySql(b As QueryExpr, hints As List(Of String), top As Boolean, ByRef lim As String, orderBy As List(Of OrderItem)) As String
    If TypeOf b Is QParen Then
      Dim inner = DirectCast(b, QParen).Inner
      Return "SELECT * FROM (" & SelectSql(inner, hints) & ")"
    End If
    If TypeOf b Is QSet Then
      Dim st = DirectCast(b, QSet)
      Dim l As String = Nothing, r As String = Nothing
      Dim hr As New List(Of String)
      Dim ls = QuerySql(st.L, hints, False, l, Nothing)
      If l IsNot Nothing Then ls = "SELECT * FROM (" & ls & " LIMIT " & l & ")"
      Dim rs = QuerySql(st.R, hr, False, r, Nothing)
      If r IsNot Nothing Then rs = "SELECT * FROM (" & rs & " LIMIT " & r & ")"
      If hints IsNot Nothing Then
        For i = 0 To Math.Min(hints.Count, hr.Count) - 1
          If hints(i) Is Nothing Then hints(i) = hr(i)
        Next
      End If
      Return ls & " " & st.Op & " " & rs
    End If
    Dim spec = DirectCast(b, QSpec)
    Dim sb As New StringBuilder("SELECT ")
    If spec.Distinct Then sb.Append("DISTINCT ")
    Dim scope = PushFrom(spec.From)
    Dim fromText = FromSql(spec.From)
    Try
      Dim first = True
      For Each it In spec.Items
        If Not first Then sb.Append(", ")
        first = False
        If TypeOf it.E Is EStar Then
          Dim st = DirectCast(it.E, EStar)
          sb.Append(If(st.Qualifier Is Nothing, "*", Q(st.Qualifier) & ".*"))
          If hints IsNot Nothing Then hints.Add("*")
          Continue For
        End If
        sb.Append(Ex(it.E))
        If hints IsNot Nothing Then hints.Add(TypeOfE(it.E))
        If it.Alias IsNot Nothing Then
          sb.Append(" AS " & Q(it.Alias))
        ElseIf it.AssignVar Is Nothing AndAlso Not TypeOf it.E Is ECol Then
          sb.Append(" AS """"")
        ElseIf it.AssignVar Is Nothing Then
          ' A column keeps its own name: through a join nested on the right SQLite names it "x:1".
          sb.Append(" AS " & Q(DirectCast(it.E, ECol).Name))
        End If
      Next
      If spec.From.Count > 0 Then sb.Append(" FROM " & fromText)
      If spec.Where IsNot Nothing Then sb.Append(" WHERE " & Ex(spec.Where))
      If spec.GroupBy.Count > 0 Then sb.Append(" GROUP BY " & String.Join(", ", spec.GroupBy.Select(Function(g) Ex(g))))
      If spec.Having IsNot Nothing Then sb.Append(" HAVING " & Ex(spec.Having))
    Finally
      Scopes.RemoveAt(Scopes.Count - 1)
    End Try
    If top Then OrderScope = scope
    If spec.Top IsNot Nothing AndAlso Not spec.TopPercent Then lim = Ex(spec.Top)
    Return sb.ToString()
  End Function

  Private Function PushFrom(from As List(Of TableSrc)) As List(Of KeyValuePair(Of String, Dictionary(Of String, String)))
    Dim scope As New List(Of KeyValuePair(Of String, Dictionary(Of String, String)))
    For Each f In from : AddScope(scope, f) : Next
    Scopes.Add(scope)
    Return scope
  End Function
  Private Sub AddScope(scope As List(Of KeyValuePair(Of String, Dictionary(Of String, String))), f As TableSrc)
    If TypeOf f Is TJoin Then
      AddScope(scope, DirectCast(f, TJoin).L) : AddScope(scope, DirectCast(f, TJoin).R)
    ElseIf TypeOf f Is TName Then
      Dim t = DirectCast(f, TName)
      If t.Args IsNot Nothing Then
        scope.Add(New KeyValuePair(Of String, Dictionary(Of String, String))(If(t.Alias, t.Name), New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)))
      Else
        scope.Add(New KeyValuePair(Of String, Dictionary(Of String, String))(If(t.Alias, t.Name), ColumnTypesOf(t.Parts)))
      End If
    ElseIf TypeOf f Is TDerived Then
      Dim d = DirectCast(f, TDerived)
      Dim types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
      If d.Query IsNot Nothing Then
        Dim h As New List(Of String)
        Dim tr As New Translator(S) With {.TriggerTables = TriggerTables}
        tr.Scopes.AddRange(Scopes)
        Try
          tr.SelectSql(d.Query, h)
          Dim names = OutputNames(d.Query)
          For k = 0 To Math.Min(names.Count, h.Count) - 1
            If names(k) IsNot Nothing AndAlso h(k) IsNot Nothing Then types(names(k)) = h(k)
          Next
        Catch
        End Try
      End If
      scope.Add(New KeyValuePair(Of String, Dictionary(Of String, String))(If(d.Alias, ""), types))
    End If
  End Sub

  Public Sub Push(from As List(Of TableSrc))
    PushFrom(from)
  End Sub

  Public Function FromSql(from As List(Of TableSrc)) As String
    Return String.Join(", ", from.Select(Function(f) SrcSql(f)))
  End Function

  Private Function SrcSql(f As TableSrc) As String
    If TypeOf f Is TJoin Then
      Dim j = DirectCast(f, TJoin)
      Dim kind = j.Kind
      If kind = "CROSS APPLY" OrElse kind = "OUTER APPLY" Then
        Return SrcSql(j.L) & If(kind = "CROSS APPLY", " CROSS JOIN ", " LEFT JOIN ") & SrcSql(j.R) & If(kind = "OUTER APPLY", " ON 1", "")
      End If
      Dim s = SrcSql(j.L) & " " & If(kind = "CROSS", "CROSS", kind) & " JOIN " & SrcSql(j.R)
      If j.On IsNot Nothing Then s &= " ON " & Ex(j.On)
      Return "(" & s & ")"
    End If
    If TypeOf f Is TDerived Then
      Dim d = DirectCast(f, TDerived)
      Dim inner As String
      If d.Values IsNot Nothing Then
        inner = String.Join(" UNION ALL ", d.Values.Select(Function(row) "SELECT " & String.Join(", ", row.Select(Function(e, k) Ex(e) & If(d.Cols IsNot Nothing AndAlso k < d.Cols.Count, " AS " & Q(d.Cols(k)), "")))))
      Else
        inner = SelectSql(d.Query)
        If d.Cols IsNot Nothing Then
          Dim cte = "__d" & Params.Count & "_" & d.GetHashCode()
          inner = "WITH " & Q(cte) & "(" & String.Join(", ", d.Cols.Select(Function(x) Q(x))) & ") AS (" & inner & ") SELECT * FROM " & Q(cte)
        End If
      End If
      Return "(" & inner & ")" & If(d.Alias IsNot Nothing, " AS " & Q(d.Alias), "")
    End If
    Dim t = DirectCast(f, TName)
    If t.Args IsNot Nothing Then
      Dim tmp = S.TableFunction(t.Parts, t.Args.Select(Function(a) S.Eval(a, TriggerTables)).ToList())
      Return "temp." & Q(tmp) & " AS " & Q(If(t.Alias, t.Name))
    End If
    Dim r = TableRef(t.Parts)
    Dim al = t.Alias
    If al Is Nothing AndAlso (r.StartsWith("temp.") OrElse t.Parts.Count > 1) Then al = t.Name
    Return r & If(al IsNot Nothing, " AS " & Q(al), "")
  End Function

  ' ---------- expressions
  Public Function Ex(e As Expr) As String
    Select Case True
      Case TypeOf e Is ELit
        Return Lit(DirectCast(e, ELit).Value)
      Case TypeOf e Is EVar
        Return Bind(S.GetVar(DirectCast(e, EVar).Name))
      Case TypeOf e Is ECol
        Dim c = DirectCast(e, ECol)
        Select Case c.Parts.Count
          Case 1 : Return Q(c.Parts(0))
          Case Else : Return Q(c.Parts(c.Parts.Count - 2)) & "." & Q(c.Name)
        End Select
      Case TypeOf e Is EStar
        Dim st = DirectCast(e, EStar)
        Return If(st.Qualifier Is Nothing, "*", Q(st.Qualifier) & ".*")
      Case TypeOf e Is EFunc
        Return Func(DirectCast(e, EFunc))
      Case TypeOf e Is EBin
        Return Bin(DirectCast(e, EBin))
      Case TypeOf e Is EUn
        Dim u = DirectCast(e, EUn)
        Return "(" & If(u.Op = "NOT", "NOT ", u.Op) & Ex(u.E) & ")"
      Case TypeOf e Is EIsNull
        Dim n = DirectCast(e, EIsNull)
        Return "(" & Ex(n.E) & If(n.Negate, " IS NOT NULL)", " IS NULL)")
      Case TypeOf e Is EIn
        Dim i = DirectCast(e, EIn)
        Dim tl = TypeOfE(i.E)
        Dim l = Ex(i.E)
        If TypeClass(tl) = "dt" Then l = "tdt(" & l & ")"
        If Not IsNumeric0(tl) Then l &= " COLLATE TSQL"
        Dim r = If(i.Query IsNot Nothing, SelectSql(i.Query), String.Join(", ", i.List.Select(Function(x) If(TypeClass(tl) = "dt", "tdt(" & Ex(x) & ")", Ex(x)))))
        Return "(" & l & If(i.Negate, " NOT IN (", " IN (") & r & "))"
      Case TypeOf e Is EBetween
        Dim b = DirectCast(e, EBetween)
        Dim dt = TypeClass(TypeOfE(b.E)) = "dt"
        Dim lo = Ex(b.Lo), hi = Ex(b.Hi)
        If dt AndAlso TypeClass(TypeOfE(b.Lo)) <> "dt" Then lo = "tdt(" & lo & ")"
        If dt AndAlso TypeClass(TypeOfE(b.Hi)) <> "dt" Then hi = "tdt(" & hi & ")"
        Return "(" & Ex(b.E) & If(b.Negate, " NOT BETWEEN ", " BETWEEN ") & lo & " AND " & hi & ")"
      Case TypeOf e Is ELike
        Dim k = DirectCast(e, ELike)
        Return "(" & Ex(k.E) & If(k.Negate, " NOT LIKE ", " LIKE ") & Ex(k.Pattern) & If(k.Escape IsNot Nothing, " ESCAPE " & Ex(k.Escape), "") & ")"
      Case TypeOf e Is EExists
        Return "EXISTS (" & SubSelect(DirectCast(e, EExists).Query) & ")"
      Case TypeOf e Is ECase
        Dim c = DirectCast(e, ECase)
        Dim sb As New StringBuilder("CASE")
        If c.Operand IsNot Nothing Then sb.Append(" " & Ex(c.Operand) & If(IsStringy(TypeOfE(c.Operand)), " COLLATE TSQL", ""))
        For i = 0 To c.Whens.Count - 1
          sb.Append(" WHEN " & Ex(c.Whens(i)) & " THEN " & Ex(c.Thens(i)))
        Next
        If c.ElseE IsNot Nothing Then sb.Append(" ELSE " & Ex(c.ElseE))
        sb.Append(" END")
        Return sb.ToString()
      Case TypeOf e Is ECast
        Dim c = DirectCast(e, ECast)
        Return "tconvert(" & Ex(c.E) & ", " & Lit(c.TypeName) & If(c.Style IsNot Nothing, ", " & Ex(c.Style), "") & ")"
      Case TypeOf e Is ESub
        Return "(" & SubSelect(DirectCast(e, ESub).Query) & ")"
    End Select
    Throw New SqlError(40000, "Unsupported expression.")
  End Function

  Private Function SubSelect(qs As SelectStmt) As String
    Dim saved = OrderScope
    Dim s = SelectSql(qs)
    OrderScope = saved
    Return s
  End Function

  Public Shared Function Lit(v As Object) As String
    If v Is Nothing OrElse v Is Parser.DefaultMarker Then Return "NULL"
    If TypeOf v Is String Then Return "'" & CStr(v).Replace("'", "''") & "'"
    If TypeOf v Is Byte() Then Return "X'" & Convert.ToHexString(DirectCast(v, Byte())) & "'"
    If TypeOf v Is Double Then Return CDbl(v).ToString("R", Globalization.CultureInfo.InvariantCulture)
    If TypeOf v Is Decimal Then Return CDec(v).ToString(Globalization.CultureInfo.InvariantCulture)
    Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
  End Function

  Private Function Bin(b As EBin) As String
    Dim tl = TypeOfE(b.L), tr = TypeOfE(b.R)
    Dim cl = TypeClass(tl), cr = TypeClass(tr)
    Dim l = Ex(b.L), r = Ex(b.R)
    Select Case b.Op
      Case "+"
        If IsStringy(tl) AndAlso IsStringy(tr) Then Return "(" & l & " || " & r & ")"
        If IsNumeric0(tl) AndAlso IsNumeric0(tr) Then Return "(" & l & " + " & r & ")"
        If cl = "dt" AndAlso IsNumeric0(tr) Then Return "tdateadd('day', " & r & ", " & l & ")"
        Return "tadd(" & l & ", " & r & ")"
      Case "-"
        If cl = "dt" AndAlso IsNumeric0(tr) Then Return "tdateadd('day', -(" & r & "), " & l & ")"
        If cl = "dt" OrElse IsNumeric0(tl) AndAlso IsNumeric0(tr) Then
          ' Here a date-class value minus another becomes tdatediff with 'day'. In SQL Server,
          ' datetime minus datetime yields a datetime.
          If cl = "dt" AndAlso cr = "dt" Then Return "tdatediff('day', " & r & ", " & l & ")"
          Return "(" & l & " - " & r & ")"
        End If
        Return "tsub(" & l & ", " & r & ")"
      Case "*", "/", "%", "&", "|"
        Return "(" & l & " " & b.Op & " " & r & ")"
      Case "^"
        Return "((" & l & " | " & r & ") - (" & l & " & " & r & "))"
      Case "AND", "OR"
        Return "(" & l & " " & b.Op & " " & r & ")"
      Case Else ' comparisons
        If cl = "dt" AndAlso cr <> "dt" Then r = "tdt(" & r & ")"
        If cr = "dt" AndAlso cl <> "dt" Then l = "tdt(" & l & ")"
        If cl = "bit" AndAlso IsStringy(tr) Then r = "tbit(" & r & ")"
        If cr = "bit" AndAlso IsStringy(tl) Then l = "tbit(" & l & ")"
        ' Text against a number literal compares as the number (the text converts), as SQL Server does.
        If IsStringy(tl) AndAlso IsNumeric0(tr) AndAlso cr <> "bit" AndAlso TypeOf b.R Is ELit Then l = "tconvert(" & l & ", '" & tr & "')"
        If IsStringy(tr) AndAlso IsNumeric0(tl) AndAlso cl <> "bit" AndAlso TypeOf b.L Is ELit Then r = "tconvert(" & r & ", '" & tl & "')"
        Dim coll = If(Not IsNumeric0(tl) AndAlso Not IsNumeric0(tr) AndAlso cl <> "dt" AndAlso cr <> "dt", " COLLATE TSQL", "")
        Return "(" & l & " " & b.Op & " " & r & coll & ")"
    End Select
  End Function

  ' ---------- functions
  Private Shared ReadOnly Direct As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
    {"COUNT", "count"}, {"COUNT_BIG", "count"}, {"SUM", "sum"}, {"MIN", "min"}, {"MAX", "max"},
    {"ROW_NUMBER", "row_number"}, {"RANK", "rank"}, {"DENSE_RANK", "dense_rank"}, {"NTILE", "ntile"}, {"LAG", "lag"}, {"LEAD", "lead"},
    {"FIRST_VALUE", "first_value"}, {"LAST_VALUE", "last_value"},
    {"ISNULL", "ifnull"}, {"COALESCE", "coalesce"}, {"NULLIF", "nullif"}, {"ABS", "abs"}, {"SIGN", "sign"},
    {"POWER", "power"}, {"SQRT", "sqrt"}, {"EXP", "exp"}, {"LOG", "ln"}, {"LOG10", "log10"}, {"PI", "pi"},
    {"SIN", "sin"}, {"COS", "cos"}, {"TAN", "tan"}, {"ATAN", "atan"}, {"ASCII", "unicode"}, {"UNICODE", "unicode"},
    {"CHAR", "char"}, {"NCHAR", "char"}, {"LTRIM", "ltrim"}, {"RTRIM", "rtrim"}, {"TRIM", "trim"}, {"STRING_AGG", "group_concat"},
    {"GETDATE", "tgetdate"}, {"SYSDATETIME", "tgetdate"}, {"GETUTCDATE", "tgetutcdate"}, {"SYSUTCDATETIME", "tgetutcdate"}, {"SYSDATETIMEOFFSET", "tgetdate"},
    {"LEN", "tlen"}, {"DATALENGTH", "tdatalength"}, {"LEFT", "tleft"}, {"RIGHT", "tright"}, {"SUBSTRING", "tsubstring"},
    {"CHARINDEX", "tcharindex"}, {"PATINDEX", "tpatindex"}, {"REPLACE", "treplace"}, {"UPPER", "tupper"}, {"LOWER", "tlower"},
    {"ROUND", "tround"}, {"CEILING", "tceiling"}, {"FLOOR", "tfloor"}, {"NEWID", "tnewid"}, {"NEWSEQUENTIALID", "tnewid"},
    {"DATEADD", "tdateadd"}, {"DATEDIFF", "tdatediff"}, {"DATEDIFF_BIG", "tdatediff"}, {"DATEPART", "tdatepart"}, {"DATENAME", "tdatename"},
    {"EOMONTH", "teomonth"}, {"DATEFROMPARTS", "tdatefromparts"}, {"ISDATE", "tisdate"}, {"ISNUMERIC", "tisnumeric"},
    {"CONCAT", "tconcat"}, {"CONCAT_WS", "tconcat_ws"}, {"STR", "tstr"}, {"SPACE", "tspace"}, {"REPLICATE", "treplicate"}, {"REVERSE", "treverse"},
    {"STUFF", "tstuff"}, {"FORMAT", "tformat"}, {"QUOTENAME", "tquotename"},
    {"DB_NAME", "tdbname"}, {"DB_ID", "tdbid"}, {"OBJECT_ID", "tobjectid"}, {"OBJECT_NAME", "tobjectname"}, {"COL_LENGTH", "tcollength"},
    {"IDENT_CURRENT", "tidentcurrent"}, {"SERVERPROPERTY", "tserverproperty"}, {"DATABASEPROPERTYEX", "tdbproperty"}}

  Private Function Func(f As EFunc) As String
    Dim n = f.Name
    If f.Schema IsNot Nothing AndAlso Not f.Schema.Equals("sys", StringComparison.OrdinalIgnoreCase) OrElse (Not Direct.ContainsKey(n) AndAlso S.HasFunction(n)) Then
      If S.HasFunction(n) Then
        Return "tudf(" & Lit(n) & If(f.Args.Count > 0, ", " & String.Join(", ", f.Args.Select(Function(a) Ex(a))), "") & ")"
      End If
      Throw New SqlError(4121, "Cannot find either column """ & f.Schema & """ or the user-defined function or aggregate """ & f.Schema & "." & f.Name & """, or the name is ambiguous.")
    End If
    Dim args = f.Args.Select(Function(a) Ex(a)).ToList()
    Select Case n
      Case "YEAR", "MONTH", "DAY"
        Return "tdatepart('" & n.ToLowerInvariant() & "', " & args(0) & ")"
      Case "AVG"
        Dim a = (If(f.Distinct, "DISTINCT ", "")) & args(0)
        Dim s = "avg(" & a & ")" & OverSql(f.Over)
        If TypeClass(TypeOfE(f.Args(0))) = "int" Then Return "CAST(" & s & " AS INTEGER)"
        Return s
      Case "COUNT"
        If args.Count = 0 Then Return "count(*)" & OverSql(f.Over)
      Case "IIF"
        Return "(CASE WHEN " & args(0) & " THEN " & args(1) & " ELSE " & args(2) & " END)"
      Case "CHOOSE"
        Dim sb As New StringBuilder("(CASE " & args(0))
        For i = 1 To args.Count - 1 : sb.Append(" WHEN " & i & " THEN " & args(i)) : Next
        Return sb.Append(" END)").ToString()
      Case "SQUARE"
        Return "(" & args(0) & " * " & args(0) & ")"
      Case "SCOPE_IDENTITY" : Return Bind(S.ScopeIdentity)
      Case "SUSER_SNAME", "SUSER_NAME", "USER_NAME", "ORIGINAL_LOGIN", "CURRENT_USER" : Return Bind(S.Login)
      Case "HOST_NAME" : Return Bind(S.Host)
      Case "APP_NAME" : Return Bind(S.AppName)
      Case "ERROR_MESSAGE" : Return Bind(S.LastError?.Message)
      Case "ERROR_NUMBER" : Return Bind(If(S.LastError Is Nothing, Nothing, CObj(CLng(S.LastError.Number))))
      Case "ERROR_SEVERITY" : Return Bind(If(S.LastError Is Nothing, Nothing, CObj(CLng(S.LastError.Severity))))
      ' ERROR_STATE and ERROR_LINE are bound as the constant 1 and ERROR_PROCEDURE as NULL
      ' whenever an error is held. SQL Server returns the caught error's own state and line, and
      ' the name of the procedure or trigger that raised it.
      Case "ERROR_STATE" : Return Bind(If(S.LastError Is Nothing, Nothing, CObj(1L)))
      Case "ERROR_LINE" : Return Bind(If(S.LastError Is Nothing, Nothing, CObj(1L)))
      Case "ERROR_PROCEDURE" : Return Bind(Nothing)
      Case "ISJSON" : Return "json_valid(" & args(0) & ")"
    End Select
    Dim name As String = Nothing
    If Not Direct.TryGetValue(n, name) Then Throw New SqlError(195, "'" & f.Name & "' is not a recognized built-in function name.")
    Return name & "(" & If(f.Distinct, "DISTINCT ", "") & String.Join(", ", args) & ")" & OverSql(f.Over)
  End Function

  Private Function OverSql(o As OverClause) As String
    If o Is Nothing Then Return ""
    Dim parts As New List(Of String)
    If o.Partition.Count > 0 Then parts.Add("PARTITION BY " & String.Join(", ", o.Partition.Select(Function(x) Ex(x))))
    If o.OrderBy.Count > 0 Then parts.Add("ORDER BY " & String.Join(", ", o.OrderBy.Select(Function(x) Ex(x.E) & If(x.Desc, " DESC", ""))))
    Return " OVER (" & String.Join(" ", parts) & ")"
  End Function

  ' ---------- static types (T-SQL type names, lower case; Nothing when unknown)
  Public Function TypeOfE(e As Expr) As String
    Select Case True
      Case TypeOf e Is ELit
        Dim v = DirectCast(e, ELit).Value
        If v Is Nothing Then Return Nothing
        If TypeOf v Is String Then Return If(DirectCast(e, ELit).IsUnicode, "nvarchar", "varchar")
        If TypeOf v Is Long Then Return If(Math.Abs(CLng(v)) > Integer.MaxValue, "bigint", "int")
        ' A decimal literal always gets precision 38 here, with the scale counted from the digits
        ' after the point, so 12.50 types as decimal(38,2). SQL Server gives a literal a precision
        ' equal to its own digit count, numeric(4,2) in that case.
        If TypeOf v Is Decimal Then Return "decimal(38," & Math.Max(0, CDec(v).ToString(Globalization.CultureInfo.InvariantCulture).Length - CDec(v).ToString(Globalization.CultureInfo.InvariantCulture).IndexOf("."c) - 1) & ")"
        If TypeOf v Is Double Then Return "float"
        If TypeOf v Is Byte() Then Return "varbinary"
      Case TypeOf e Is EVar
        Return S.VarType(DirectCast(e, EVar).Name)
      Case TypeOf e Is ECol
        Return ColType(DirectCast(e, ECol))
      Case TypeOf e Is ECast
        Return DirectCast(e, ECast).TypeName
      Case TypeOf e Is ESub
        Dim h As New List(Of String)
        Try
          Dim tr As New Translator(S) With {.TriggerTables = TriggerTables}
          tr.Scopes.AddRange(Scopes)
          tr.SelectSql(DirectCast(e, ESub).Query, h)
        Catch
        End Try
        Return If(h.Count > 0, h(0), Nothing)
      Case TypeOf e Is ECase
        Dim c = DirectCast(e, ECase)
        For Each x In c.Thens.Concat({c.ElseE})
          If x Is Nothing Then Continue For
          Dim t = TypeOfE(x)
          If t IsNot Nothing Then Return t
        Next
      Case TypeOf e Is EBin
        Dim b = DirectCast(e, EBin)
        If b.Op = "AND" OrElse b.Op = "OR" OrElse b.Op.Length <= 2 AndAlso "=<>".Contains(b.Op(0)) Then Return "bit"
        Dim tl = TypeOfE(b.L), tr = TypeOfE(b.R)
        If b.Op = "+" AndAlso IsStringy(tl) AndAlso IsStringy(tr) Then Return "nvarchar"
        If TypeClass(tl) = "dt" AndAlso (b.Op = "+" OrElse b.Op = "-") AndAlso TypeClass(tr) <> "dt" Then Return tl
        Return Wider(tl, tr)
      Case TypeOf e Is EUn
        Return TypeOfE(DirectCast(e, EUn).E)
      Case TypeOf e Is EFunc
        Dim f = DirectCast(e, EFunc)
        Select Case f.Name
          Case "COUNT", "ROW_NUMBER", "RANK", "DENSE_RANK", "NTILE", "LEN", "CHARINDEX", "PATINDEX", "DATEPART", "YEAR", "MONTH", "DAY", "DATEDIFF", "DB_ID", "OBJECT_ID", "ISNUMERIC", "ISDATE", "DATALENGTH", "ASCII", "UNICODE", "COL_LENGTH"
            Return "int"
          Case "COUNT_BIG", "DATEDIFF_BIG" : Return "bigint"
          ' GETDATE, SYSDATETIME, SYSUTCDATETIME and DATEADD all type as datetime here. SQL Server
          ' types SYSDATETIME and SYSUTCDATETIME as datetime2 and gives DATEADD the type of its
          ' date argument, so a date stays a date.
          Case "GETDATE", "SYSDATETIME", "GETUTCDATE", "SYSUTCDATETIME", "DATEADD" : Return "datetime"
          Case "EOMONTH", "DATEFROMPARTS" : Return "date"
          Case "NEWID", "NEWSEQUENTIALID" : Return "uniqueidentifier"
          Case "SUM", "MIN", "MAX", "ABS", "ROUND", "CEILING", "FLOOR", "LAG", "LEAD", "FIRST_VALUE", "LAST_VALUE"
            If f.Args.Count = 0 Then Return Nothing
            Dim t = TypeOfE(f.Args(0))
            If f.Name = "SUM" AndAlso TypeClass(t) = "int" AndAlso t <> "bigint" Then Return "int"
            If f.Name = "SUM" AndAlso t = "money" Then Return "money"
            If f.Name = "SUM" AndAlso TypeClass(t) = "dec" Then Return "decimal(38," & Scale(t) & ")"
            Return t
          Case "AVG"
            Dim t = TypeOfE(f.Args(0))
            ' TypeClass puts float, real and money in the dec class, so AVG of any of them types
            ' as decimal(38,6) here. SQL Server keeps float and money for those. For decimal it
            ' uses the larger of the argument's scale and 6.
            If TypeClass(t) = "dec" Then Return "decimal(38,6)"
            Return t
          ' The first argument with a known type decides the type for all four functions here. SQL
          ' Server gives COALESCE and IIF the highest-precedence type among their candidate
          ' values, and only ISNULL and NULLIF take their first argument's type.
          Case "ISNULL", "COALESCE", "NULLIF", "IIF"
            For Each a In If(f.Name = "IIF", f.Args.Skip(1), f.Args)
              Dim t = TypeOfE(a)
              If t IsNot Nothing Then Return t
            Next
            Return Nothing
          Case "POWER", "SQRT", "EXP", "LOG", "LOG10", "PI", "SQUARE", "SIN", "COS", "TAN", "ATAN" : Return "float"
          Case "SCOPE_IDENTITY", "IDENT_CURRENT" : Return "decimal(38,0)"
          Case "LEFT", "RIGHT", "SUBSTRING", "REPLACE", "UPPER", "LOWER", "LTRIM", "RTRIM", "TRIM", "DATENAME", "CONCAT", "CONCAT_WS", "STR", "SPACE",
               "REPLICATE", "REVERSE", "STUFF", "FORMAT", "CHAR", "NCHAR", "DB_NAME", "OBJECT_NAME", "SUSER_SNAME", "HOST_NAME", "APP_NAME", "ERROR_MESSAGE", "STRING_AGG", "QUOTENAME"
            Return "nvarchar"
        End Select
        If S.HasFunction(f.Name) Then Return S.FunctionType(f.Name)
    End Select
    Return Nothing
  End Function

  Private Function ColType(c As ECol) As String
    For i = Scopes.Count - 1 To 0 Step -1
      For Each kv In Scopes(i)
        If c.Parts.Count > 1 AndAlso Not kv.Key.Equals(c.Parts(c.Parts.Count - 2), StringComparison.OrdinalIgnoreCase) Then Continue For
        Dim t As String = Nothing
        If kv.Value.TryGetValue(c.Name, t) Then Return t
      Next
    Next
    Return Nothing
  End Function

  Public Shared Function TypeClass(t As String) As String
    If t Is Nothing Then Return Nothing
    Dim b = BaseType(t)
    Select Case b
      Case "int", "bigint", "smallint", "tinyint", "integer" : Return "int"
      Case "decimal", "numeric", "money", "smallmoney", "float", "real" : Return "dec"
      Case "bit" : Return "bit"
      Case "datetime", "smalldatetime", "datetime2", "date", "datetimeoffset" : Return "dt"
      Case "time" : Return "time"
      Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "xml" : Return "str"
      Case "uniqueidentifier" : Return "guid"
      Case "binary", "varbinary", "image", "timestamp", "rowversion" : Return "bin"
    End Select
    Return Nothing
  End Function
  Public Shared Function BaseType(t As String) As String
    Dim b = t.ToLowerInvariant().Trim()
    If b.StartsWith("real ") Then b = b.Substring(5)
    Dim k = b.IndexOf("("c)
    If k >= 0 Then b = b.Substring(0, k)
    Return b.Trim()
  End Function
  Public Shared Function Scale(t As String) As Integer
    Dim k = t.IndexOf(","c)
    If k < 0 Then Return If(BaseType(t) = "money", 4, 0)
    Return CInt(Val(t.Substring(k + 1)))
  End Function
  Private Shared Function IsStringy(t As String) As Boolean
    Return TypeClass(t) = "str"
  End Function
  Private Shared Function IsNumeric0(t As String) As Boolean
    Dim c = TypeClass(t)
    Return c = "int" OrElse c = "dec" OrElse c = "bit"
  End Function
  Private Shared Function Wider(a As String, b As String) As String
    If a Is Nothing Then Return b
    If b Is Nothing Then Return a
    Dim ca = TypeClass(a), cb = TypeClass(b)
    If BaseType(a) = "float" OrElse BaseType(b) = "float" Then Return "float"
    ' Any two dec-class types combine to the larger of their two scales, whatever the operator.
    ' For decimal(10,2) times decimal(10,3) that gives decimal(38,3). SQL Server works out
    ' precision and scale per operator, adding the scales for multiplication, so the same product
    ' has scale 5 there.
    If ca = "dec" AndAlso cb = "dec" Then Return "decimal(38," & Math.Max(Scale(a), Scale(b)) & ")"
    If ca = "dec" Then Return a
    If cb = "dec" Then Return b
    If BaseType(a) = "bigint" OrElse BaseType(b) = "bigint" Then Return "bigint"
    If ca = "int" OrElse ca = "bit" Then Return If(cb = "int" OrElse cb = "bit", "int", b)
    Return a
  End Function
End Class
