' Stand-in SQL Server (part of stubs/SqlServer): the T-SQL parser.
' Reads a batch into statements (see Ast.vb). Statements need no semicolons: each one ends where
' its grammar ends, as in T-SQL.

Public Class SqlError : Inherits Exception
  Public Number As Integer
  Public Severity As Byte = 16
  Public State As Byte = 1
  <ThreadStatic> Public Shared LastThrown As SqlError
  Public Sub New(number As Integer, msg As String, Optional severity As Byte = 16)
    MyBase.New(msg)
    Me.Number = number : Me.Severity = severity
    LastThrown = Me
  End Sub
End Class

Public Class Parser
  Private ReadOnly T As List(Of Token)
  Private P As Integer
  Private ReadOnly Src As String

  Private Shared ReadOnly Reserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
    "ADD", "ALL", "ALTER", "AND", "ANY", "AS", "ASC", "BACKUP", "BEGIN", "BETWEEN", "BREAK", "BY", "CASE", "CATCH", "CHECK", "CLOSE", "COLLATE",
    "COMMIT", "CONSTRAINT", "CONTINUE", "CREATE", "CROSS", "DEALLOCATE", "DECLARE", "DEFAULT", "DELETE", "DESC", "DISTINCT", "DROP",
    "ELSE", "END", "EXCEPT", "EXEC", "EXECUTE", "EXISTS", "FETCH", "FOR", "FOREIGN", "FROM", "FULL", "GO", "GOTO", "GROUP", "HAVING", "IF", "IN",
    "INNER", "INSERT", "INTERSECT", "INTO", "IS", "JOIN", "LEFT", "LIKE", "MERGE", "NOT", "NULL", "OF", "OFFSET", "ON", "OPEN", "OPTION", "OR", "ORDER", "OUTER",
    "OVER", "PIVOT", "PRIMARY", "PRINT", "PROC", "PROCEDURE", "RAISERROR", "REFERENCES", "RESTORE", "RETURN", "RIGHT", "ROLLBACK", "SAVE", "SELECT", "SET",
    "THEN", "THROW", "TOP", "TRAN", "TRANSACTION", "TRUNCATE", "TRY", "UNION", "UNIQUE", "UPDATE", "USE", "VALUES", "WHEN", "WHERE", "WHILE", "WITH", "OUTPUT", "APPLY"}

  Public Sub New(sql As String)
    Src = sql
    T = Lexer.Tokenize(sql)
  End Sub

  ' ---------- token helpers
  Private Function Pk(Optional k As Integer = 0) As Token
    Return T(Math.Min(P + k, T.Count - 1))
  End Function
  Private Function IsW(w As String, Optional k As Integer = 0) As Boolean
    Dim x = Pk(k)
    Return x.Kind = TK.Ident AndAlso String.Equals(x.Text, w, StringComparison.OrdinalIgnoreCase)
  End Function
  Private Function IsOp(o As String, Optional k As Integer = 0) As Boolean
    Dim x = Pk(k)
    Return x.Kind = TK.Op AndAlso x.Text = o
  End Function
  Private Function AcceptW(w As String) As Boolean
    If IsW(w) Then P += 1 : Return True
    Return False
  End Function
  Private Function AcceptOp(o As String) As Boolean
    If IsOp(o) Then P += 1 : Return True
    Return False
  End Function
  Private Function Fail(Optional what As String = Nothing) As SqlError
    Dim x = Pk()
    Dim near As String = If(x.Kind = TK.EOF, "end of batch", x.Text)
    Return New SqlError(102, "Incorrect syntax near '" & near & "'." & If(what Is Nothing, "", " " & what))
  End Function
  Private Sub ExpectW(w As String)
    If Not AcceptW(w) Then Throw Fail("Expected " & w & ".")
  End Sub
  Private Sub ExpectOp(o As String)
    If Not AcceptOp(o) Then Throw Fail("Expected '" & o & "'.")
  End Sub
  Private Function IsName(Optional k As Integer = 0) As Boolean
    Dim x = Pk(k)
    Return x.Kind = TK.QIdent OrElse (x.Kind = TK.Ident AndAlso Not Reserved.Contains(x.Text))
  End Function
  Private Function Name() As String
    Dim x = Pk()
    If x.Kind = TK.QIdent OrElse x.Kind = TK.Ident Then P += 1 : Return x.Text
    Throw Fail()
  End Function
  ' a.b.c with empty parts allowed (db..table)
  Private Function MultiName() As List(Of String)
    Dim parts As New List(Of String) From {Name()}
    While IsOp(".")
      P += 1
      ' An empty middle part is always filled with dbo here. SQL Server resolves an omitted schema
      ' to the caller's default schema, which need not be dbo.
      If IsOp(".") Then parts.Add("dbo") : Continue While
      parts.Add(Name())
    End While
    Return parts
  End Function
  Private Function LineOf(pos As Integer) As Integer
    Dim n As Integer = 1
    For i = 0 To Math.Min(pos, Src.Length) - 1
      If Src(i) = vbLf Then n += 1
    Next
    Return n
  End Function

  Public Function ParseNameParts() As List(Of String)
    Return MultiName()
  End Function

  ' ---------- batch
  Public Function ParseBatch() As List(Of Stmt)
    Dim list As New List(Of Stmt)
    While Pk().Kind <> TK.EOF
      If AcceptOp(";") Then Continue While
      ' GO is dropped here as a separator between statements. SQL Server itself does not know GO,
      ' since client tools split batches on it, and reports it as a syntax error.
      If IsW("GO") Then P += 1 : Continue While
      list.Add(Statement())
    End While
    Return list
  End Function

  Private Function Statement() As Stmt
    Dim start = Pk()
    Dim s = Statement0()
    s.Line = LineOf(start.Pos)
    Return s
  End Function

  Private Function Statement0() As Stmt
    Dim x = Pk()
    If x.Kind = TK.Op AndAlso x.Text = "(" Then Return New SSelect With {.Q = SelectStatement()}
    If x.Kind <> TK.Ident Then Throw Fail()
    ' label "name:" is ignored
    If IsOp(":", 1) Then P += 2 : Return New SNoop()
    Select Case x.Up
      Case "SELECT" : Return New SSelect With {.Q = SelectStatement()}
      Case "WITH"
        Dim ctes = WithClause()
        If IsW("SELECT") OrElse IsOp("(") Then
          Dim q = SelectStatement() : q.Ctes = ctes : Return New SSelect With {.Q = q}
        End If
        Dim s = Statement0()
        If TypeOf s Is SInsert Then DirectCast(s, SInsert).Ctes = ctes
        If TypeOf s Is SUpdate Then DirectCast(s, SUpdate).Ctes = ctes
        If TypeOf s Is SDelete Then DirectCast(s, SDelete).Ctes = ctes
        Return s
      Case "INSERT" : Return InsertStmt()
      Case "UPDATE" : Return UpdateStmt()
      Case "DELETE" : Return DeleteStmt()
      Case "DECLARE" : Return DeclareStmt()
      Case "SET" : Return SetStmt()
      Case "IF"
        P += 1
        Dim s As New SIf With {.Cond = Expression()}
        s.ThenS = Statement()
        While AcceptOp(";") : End While
        If AcceptW("ELSE") Then s.ElseS = Statement()
        Return s
      Case "WHILE"
        P += 1
        Dim s As New SWhile With {.Cond = Expression()}
        s.Body = Statement()
        Return s
      Case "BEGIN"
        If IsW("TRY", 1) Then
          P += 2
          Dim s As New STry With {.TryS = BlockUntil("END")}
          ExpectW("END") : ExpectW("TRY")
          ExpectW("BEGIN") : ExpectW("CATCH")
          s.CatchS = BlockUntil("END")
          ExpectW("END") : ExpectW("CATCH")
          Return s
        End If
        If IsW("TRAN", 1) OrElse IsW("TRANSACTION", 1) OrElse IsW("DISTRIBUTED", 1) Then
          P += 1 : AcceptW("DISTRIBUTED") : P += 1
          If Pk().Kind = TK.Ident AndAlso Not Reserved.Contains(Pk().Text) OrElse Pk().Kind = TK.Var Then P += 1
          Return New STran With {.Kind = "BEGIN"}
        End If
        P += 1
        Dim b = BlockUntil("END")
        ExpectW("END")
        Return b
      Case "COMMIT", "ROLLBACK", "SAVE"
        P += 1
        If Not (AcceptW("TRAN") OrElse AcceptW("TRANSACTION")) Then AcceptW("WORK")
        ' A transaction or savepoint name is consumed and dropped, since STran keeps only Kind. So
        ' ROLLBACK TRAN name cannot be told apart from a full rollback, unlike SQL Server, where a
        ' savepoint name rolls back only to that point.
        If IsName() OrElse Pk().Kind = TK.Var Then P += 1
        Return New STran With {.Kind = x.Up}
      Case "RETURN"
        P += 1
        Dim s As New SReturn
        If StartsExpression() Then s.E = Expression()
        Return s
      Case "BREAK" : P += 1 : Return New SBreak()
      Case "CONTINUE" : P += 1 : Return New SBreak With {.IsContinue = True}
      Case "EXEC", "EXECUTE" : Return ExecStmt()
      Case "PRINT"
        P += 1 : Return New SPrint With {.E = Expression()}
      Case "RAISERROR"
        P += 1
        Dim s As New SRaise
        ExpectOp("(")
        Do : s.Args.Add(Expression()) : Loop While AcceptOp(",")
        ExpectOp(")")
        If AcceptW("WITH") Then
          ' The WITH options such as LOG, NOWAIT and SETERROR are read and discarded, so none of
          ' them reach the statement. SQL Server acts on each of them.
          Do : Name() : Loop While AcceptOp(",")
        End If
        Return s
      Case "THROW"
        P += 1
        Dim s As New SRaise With {.IsThrow = True}
        If StartsExpression() Then
          Do : s.Args.Add(Expression()) : Loop While AcceptOp(",")
        End If
        Return s
      Case "USE"
        P += 1 : Return New SUse With {.Db = Name()}
      Case "CREATE", "ALTER" : Return CreateStmt()
      Case "DROP" : Return DropStmt()
      Case "TRUNCATE"
        P += 1 : ExpectW("TABLE")
        Return New STruncate With {.Table = MultiName()}
      Case "OPEN", "CLOSE", "DEALLOCATE"
        P += 1 : AcceptW("GLOBAL")
        Return New SCursorOp With {.Op = x.Up, .Cursor = Name()}
      Case "FETCH"
        P += 1
        Dim s As New SCursorOp With {.Op = "FETCH"}
        ' The fetch direction word is consumed but not stored, so every FETCH looks alike in the
        ' tree. ABSOLUTE and RELATIVE are not accepted, unlike SQL Server, which supports all of
        ' these.
        If IsW("NEXT") OrElse IsW("PRIOR") OrElse IsW("FIRST") OrElse IsW("LAST") Then P += 1
        AcceptW("FROM") : AcceptW("GLOBAL")
        s.Cursor = Name()
        If AcceptW("INTO") Then
          Do : s.IntoVars.Add(Pk().Text) : P += 1 : Loop While AcceptOp(",")
        End If
        Return s
      Case "BACKUP", "RESTORE", "GRANT", "REVOKE", "DENY", "DBCC", "CHECKPOINT", "WAITFOR", "GOTO", "KILL", "SETUSER", "RECONFIGURE"
        P += 1 : Return WordsStmt(x.Up)
      ' SQL Server supports MERGE. This stub rejects it with error 40000 instead of parsing it.
      Case "MERGE" : Throw New SqlError(40000, "MERGE is not supported by this server.")
    End Select
    Throw Fail()
  End Function

  ' reads the rest of a statement as words (from the current token): up to a ';', or a word that
  ' starts the next statement. ALTER DATABASE keeps its SET and ROLLBACK words.
  Private Function WordsStmt(kind As String) As SWords
    Dim s As New SWords With {.Kind = kind}
    Dim depth As Integer = 0
    While Pk().Kind <> TK.EOF
      If depth = 0 AndAlso IsOp(";") Then Exit While
      If depth = 0 AndAlso Pk().Kind = TK.Ident AndAlso StatementWords.Contains(Pk().Text) Then
        If Not (kind = "ALTER DATABASE" AndAlso (IsW("SET") OrElse IsW("ROLLBACK"))) Then Exit While
      End If
      If IsOp("(") Then depth += 1
      If IsOp(")") Then depth -= 1
      s.Toks.Add(Pk()) : P += 1
    End While
    Return s
  End Function
  Private Shared ReadOnly StatementWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
    "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "ELSE", "WHILE", "BEGIN", "END", "RETURN", "EXEC", "EXECUTE", "PRINT",
    "USE", "CREATE", "ALTER", "DROP", "BACKUP", "RESTORE", "COMMIT", "ROLLBACK", "GO"}

  Private Function BlockUntil(endWord As String) As SBlock
    Dim b As New SBlock
    While Not IsW(endWord) AndAlso Pk().Kind <> TK.EOF
      If AcceptOp(";") Then Continue While
      b.Body.Add(Statement())
    End While
    Return b
  End Function

  Private Function StartsExpression() As Boolean
    Dim x = Pk()
    Select Case x.Kind
      Case TK.EOF : Return False
      Case TK.Op : Return x.Text = "(" OrElse x.Text = "-" OrElse x.Text = "+" OrElse x.Text = "~"
      Case TK.Ident
        If x.Up = "NULL" OrElse x.Up = "CASE" OrElse x.Up = "NOT" OrElse x.Up = "EXISTS" Then Return True
        Return Not Reserved.Contains(x.Text)
    End Select
    Return True
  End Function

  ' ---------- SELECT
  Private Function WithClause() As List(Of Cte)
    ExpectW("WITH")
    Dim list As New List(Of Cte)
    Do
      Dim c As New Cte With {.Name = Name()}
      If AcceptOp("(") Then
        c.Cols = New List(Of String)
        Do : c.Cols.Add(Name()) : Loop While AcceptOp(",")
        ExpectOp(")")
      End If
      ExpectW("AS") : ExpectOp("(")
      c.Query = SelectStatement()
      ExpectOp(")")
      list.Add(c)
    Loop While AcceptOp(",")
    Return list
  End Function

  Public Function SelectStatement() As SelectStmt
    Dim s As New SelectStmt
    If IsW("WITH") Then s.Ctes = WithClause()
    s.Body = QueryTerm()
    While IsW("UNION") OrElse IsW("EXCEPT") OrElse IsW("INTERSECT")
      Dim op = Pk().Up : P += 1
      If op = "UNION" AndAlso AcceptW("ALL") Then op = "UNION ALL"
      s.Body = New QSet With {.L = s.Body, .Op = op, .R = QueryTerm()}
    End While
    If IsW("ORDER") AndAlso IsW("BY", 1) Then
      P += 2 : s.OrderBy = OrderList()
      If AcceptW("OFFSET") Then
        s.Offset = Expression() : If Not AcceptW("ROWS") Then AcceptW("ROW")
        If AcceptW("FETCH") Then
          P += 1 : s.Fetch = Expression() : P += 1 : ExpectW("ONLY")
        End If
      End If
    End If
    If IsW("OPTION") AndAlso IsOp("(", 1) Then
      P += 1 : SkipParens()
    End If
    ' SQL Server supports FOR XML and FOR BROWSE. This stub rejects both with error 40000.
    If IsW("FOR") AndAlso (IsW("XML", 1) OrElse IsW("BROWSE", 1)) Then Throw New SqlError(40000, "FOR XML is not supported by this server.")
    Return s
  End Function

  Private Sub SkipParens()
    ExpectOp("(")
    Dim depth = 1
    While depth > 0 AndAlso Pk().Kind <> TK.EOF
      If IsOp("(") Then depth += 1
      If IsOp(")") Then depth -= 1
      P += 1
    End While
  End Sub

  Private Function OrderList() As List(Of OrderItem)
    Dim list As New List(Of OrderItem)
    Do
      Dim o As New OrderItem With {.E = Expression()}
      If AcceptW("DESC") Then
        o.Desc = True
      Else
        AcceptW("ASC")
      End If
      list.Add(o)
    Loop While AcceptOp(",")
    Return list
  End Function

  Private Function QueryTerm() As QueryExpr
    If IsOp("(") Then
      P += 1
      Dim inner = SelectStatement()
      ExpectOp(")")
      Return New QParen With {.Inner = inner}
    End If
    ExpectW("SELECT")
    Dim q As New QSpec
    If AcceptW("DISTINCT") Then q.Distinct = True Else AcceptW("ALL")
    If AcceptW("TOP") Then
      If AcceptOp("(") Then
        q.Top = Expression() : ExpectOp(")")
      Else
        q.Top = Primary()
      End If
      If AcceptW("PERCENT") Then q.TopPercent = True
      ' WITH TIES is skipped and not recorded, so the query tree cannot include tied rows beyond
      ' the TOP count as SQL Server does.
      If IsW("WITH") AndAlso IsW("TIES", 1) Then P += 2
    End If
    Do
      q.Items.Add(SelectItem())
    Loop While AcceptOp(",")
    If AcceptW("INTO") Then q.Into = MultiName()
    If AcceptW("FROM") Then q.From = FromList()
    If AcceptW("WHERE") Then q.Where = Expression()
    If IsW("GROUP") AndAlso IsW("BY", 1) Then
      P += 2
      Do : q.GroupBy.Add(Expression()) : Loop While AcceptOp(",")
    End If
    If AcceptW("HAVING") Then q.Having = Expression()
    Return q
  End Function

  Private Function SelectItem() As SelItem
    Dim it As New SelItem
    If Pk().Kind = TK.Var AndAlso (IsOp("=", 1) OrElse (Pk(1).Kind = TK.Op AndAlso Pk(1).Text.Length = 2 AndAlso Pk(1).Text(1) = "="c AndAlso "+-*/%&|^".Contains(Pk(1).Text(0)))) Then
      it.AssignVar = Pk().Text : it.AssignOp = Pk(1).Text : P += 2
      it.E = Expression()
      Return it
    End If
    If IsOp("*") Then P += 1 : it.E = New EStar() : Return it
    ' alias = expr
    If (Pk().Kind = TK.QIdent OrElse (Pk().Kind = TK.Ident AndAlso Not Reserved.Contains(Pk().Text)) OrElse Pk().Kind = TK.Str) AndAlso IsOp("=", 1) Then
      it.Alias = Pk().Text : P += 2
      it.E = Expression()
      Return it
    End If
    it.E = Expression()
    If AcceptW("AS") Then
      it.Alias = Pk().Text : P += 1
    ElseIf IsName() OrElse Pk().Kind = TK.Str Then
      it.Alias = Pk().Text : P += 1
    End If
    Return it
  End Function

  Private Function FromList() As List(Of TableSrc)
    Dim list As New List(Of TableSrc)
    Do
      list.Add(JoinedTable())
    Loop While AcceptOp(",")
    Return list
  End Function

  Private Function JoinedTable() As TableSrc
    Dim left = TableSource()
    Do
      Dim kind As String = Nothing
      If IsW("JOIN") Then
        P += 1 : kind = "INNER"
      ElseIf IsW("INNER") Then
        P += 1 : ExpectW("JOIN") : kind = "INNER"
      ElseIf IsW("LEFT") OrElse IsW("RIGHT") OrElse IsW("FULL") Then
        kind = Pk().Up : P += 1 : AcceptW("OUTER") : ExpectW("JOIN")
      ElseIf IsW("CROSS") AndAlso IsW("JOIN", 1) Then
        P += 2 : kind = "CROSS"
      ElseIf IsW("CROSS") AndAlso IsW("APPLY", 1) Then
        P += 2 : kind = "CROSS APPLY"
      ElseIf IsW("OUTER") AndAlso IsW("APPLY", 1) Then
        P += 2 : kind = "OUTER APPLY"
      Else
        Exit Do
      End If
      Dim j As New TJoin With {.Kind = kind, .L = left, .R = If(kind.EndsWith("APPLY"), TableSource(), JoinedTable())}
      If kind <> "CROSS" AndAlso Not kind.EndsWith("APPLY") Then
        ExpectW("ON") : j.On = Expression()
      End If
      left = j
    Loop
    Return left
  End Function

  Private Function TableSource() As TableSrc
    If IsOp("(") Then
      P += 1
      If IsW("SELECT") OrElse IsW("WITH") OrElse IsOp("(") Then
        Dim d As New TDerived With {.Query = SelectStatement()}
        ExpectOp(")")
        TableAlias(d)
        Return d
      End If
      If IsW("VALUES") Then
        P += 1
        Dim d As New TDerived With {.Values = ValuesRows()}
        ExpectOp(")")
        TableAlias(d)
        Return d
      End If
      Dim inner = JoinedTable()
      ExpectOp(")")
      Return inner
    End If
    Dim t As New TName
    If Pk().Kind = TK.Var Then
      t.Parts = New List(Of String) From {Pk().Text} : P += 1
    Else
      t.Parts = MultiName()
    End If
    If IsOp("(") Then
      P += 1
      t.Args = New List(Of Expr)
      If Not IsOp(")") Then
        Do : t.Args.Add(Expression()) : Loop While AcceptOp(",")
      End If
      ExpectOp(")")
    End If
    If AcceptW("AS") Then
      t.Alias = Name()
    ElseIf IsName() Then
      t.Alias = Name()
    End If
    ' table hints: WITH (NOLOCK) or (NOLOCK)
    If IsW("WITH") AndAlso IsOp("(", 1) Then
      P += 1 : SkipParens()
    ElseIf IsOp("(") AndAlso Pk(1).Kind = TK.Ident AndAlso (Pk(1).Up = "NOLOCK" OrElse Pk(1).Up = "READUNCOMMITTED" OrElse Pk(1).Up = "UPDLOCK" OrElse Pk(1).Up = "ROWLOCK") Then
      SkipParens()
    End If
    Return t
  End Function

  Private Sub TableAlias(d As TDerived)
    AcceptW("AS")
    If IsName() Then d.Alias = Name()
    If IsOp("(") AndAlso d.Alias IsNot Nothing Then
      P += 1 : d.Cols = New List(Of String)
      Do : d.Cols.Add(Name()) : Loop While AcceptOp(",")
      ExpectOp(")")
    End If
  End Sub

  Private Function ValuesRows() As List(Of List(Of Expr))
    Dim rows As New List(Of List(Of Expr))
    Do
      ExpectOp("(")
      Dim r As New List(Of Expr)
      Do : r.Add(If(AcceptW("DEFAULT"), New ELit With {.Value = DefaultMarker}, Expression())) : Loop While AcceptOp(",")
      ExpectOp(")")
      rows.Add(r)
    Loop While AcceptOp(",")
    Return rows
  End Function
  Public Shared ReadOnly DefaultMarker As New Object()

  ' ---------- DML
  Private Function InsertStmt() As Stmt
    P += 1 : AcceptW("INTO")
    Dim s As New SInsert With {.Target = New TName With {.Parts = If(Pk().Kind = TK.Var, New List(Of String) From {Name0()}, MultiName())}}
    If IsW("WITH") AndAlso IsOp("(", 1) Then P += 1 : SkipParens()
    If IsOp("(") AndAlso Not (IsW("SELECT", 1) OrElse IsW("WITH", 1)) Then
      P += 1 : s.Cols = New List(Of String)
      Do : s.Cols.Add(MultiName().Last()) : Loop While AcceptOp(",")
      ExpectOp(")")
    End If
    ' SQL Server accepts OUTPUT clauses on INSERT, UPDATE and DELETE. This stub rejects them in
    ' all three statements.
    If IsW("OUTPUT") Then Throw New SqlError(40000, "OUTPUT clauses are not supported by this server.")
    If AcceptW("VALUES") Then
      s.Rows = ValuesRows()
    ElseIf IsW("DEFAULT") Then
      P += 1 : ExpectW("VALUES") : s.Rows = New List(Of List(Of Expr)) From {New List(Of Expr)}
    ElseIf IsW("EXEC") OrElse IsW("EXECUTE") Then
      s.Exec = DirectCast(ExecStmt(), SExec)
    Else
      s.Query = SelectStatement()
    End If
    Return s
  End Function
  Private Function Name0() As String
    Dim x = Pk() : P += 1 : Return x.Text
  End Function

  Private Function UpdateStmt() As Stmt
    P += 1
    Dim s As New SUpdate
    If AcceptW("TOP") Then
      ExpectOp("(") : s.Top = Expression() : ExpectOp(")")
    End If
    s.Target = New TName With {.Parts = If(Pk().Kind = TK.Var, New List(Of String) From {Name0()}, MultiName())}
    If IsW("WITH") AndAlso IsOp("(", 1) Then P += 1 : SkipParens()
    ExpectW("SET")
    Do
      Dim it As New SetItem
      If Pk().Kind = TK.Var Then
        it.Var = Name0()
        it.Op = Pk().Text : P += 1
        ' SET @v = col = expr
        If (Pk().Kind = TK.Ident OrElse Pk().Kind = TK.QIdent) AndAlso IsOp("=", 1) Then
          Dim colIt As New SetItem With {.Col = New ECol With {.Parts = New List(Of String) From {Name()}}, .Op = "="}
          P += 1
          colIt.E = Expression()
          it.E = colIt.Col
          s.Sets.Add(colIt)
        Else
          it.E = Expression()
        End If
      Else
        it.Col = New ECol With {.Parts = MultiName()}
        it.Op = Pk().Text : P += 1
        If Not it.Op.EndsWith("=") Then Throw Fail()
        ' DEFAULT becomes the same null literal that NULL yields at the NULL case in Primary. The
        ' tree therefore cannot ask for the column's default value, as SQL Server's SET col =
        ' DEFAULT does.
        it.E = If(AcceptW("DEFAULT"), New ELit With {.Value = Nothing}, Expression())
      End If
      s.Sets.Add(it)
    Loop While AcceptOp(",")
    If IsW("OUTPUT") Then Throw New SqlError(40000, "OUTPUT clauses are not supported by this server.")
    If AcceptW("FROM") Then s.From = FromList()
    If AcceptW("WHERE") Then s.Where = WhereOrCursor()
    If IsW("OPTION") AndAlso IsOp("(", 1) Then P += 1 : SkipParens()
    Return s
  End Function

  Private Function WhereOrCursor() As Expr
    ' SQL Server supports positioned updates and deletes through WHERE CURRENT OF a cursor. This
    ' stub rejects them.
    If IsW("CURRENT") AndAlso IsW("OF", 1) Then Throw New SqlError(40000, "WHERE CURRENT OF is not supported by this server.")
    Return Expression()
  End Function

  Private Function DeleteStmt() As Stmt
    P += 1
    Dim s As New SDelete
    If AcceptW("TOP") Then
      ExpectOp("(") : s.Top = Expression() : ExpectOp(")")
    End If
    AcceptW("FROM")
    s.Target = New TName With {.Parts = If(Pk().Kind = TK.Var, New List(Of String) From {Name0()}, MultiName())}
    If IsName() AndAlso Not IsW("FROM") AndAlso Not IsW("WHERE") Then s.Target.Alias = Name()
    If IsOp("(") Then SkipParens()
    If IsW("OUTPUT") Then Throw New SqlError(40000, "OUTPUT clauses are not supported by this server.")
    If AcceptW("FROM") Then s.From = FromList()
    If AcceptW("WHERE") Then s.Where = WhereOrCursor()
    Return s
  End Function

  ' ---------- DECLARE / SET / EXEC
  Private Function DeclareStmt() As Stmt
    P += 1
    Dim s As New SDeclare
    Do
      Dim v As New VarDecl With {.Name = Pk().Text}
      If Pk().Kind = TK.Ident AndAlso (IsW("CURSOR", 1) OrElse IsW("INSENSITIVE", 1) OrElse IsW("SCROLL", 1)) Then
        P += 1
        While Not IsW("FOR") : P += 1 : End While
        P += 1
        v.TypeName = "cursor" : v.Cursor = SelectStatement()
        If IsW("FOR") AndAlso IsW("READ", 1) Then P += 3
        If IsW("FOR") AndAlso IsW("UPDATE", 1) Then P += 2
        s.Vars.Add(v) : Continue Do
      End If
      P += 1
      AcceptW("AS")
      If IsW("CURSOR") Then
        P += 1
        While Not IsW("FOR") : P += 1 : End While
        P += 1
        v.TypeName = "cursor" : v.Cursor = SelectStatement()
      ElseIf AcceptW("TABLE") Then
        v.TypeName = "table"
        v.Table = TableBody(Nothing)
      Else
        v.TypeName = TypeName()
        If AcceptOp("=") Then v.Init = Expression()
      End If
      s.Vars.Add(v)
    Loop While AcceptOp(",")
    Return s
  End Function

  Public Function TypeName() As String
    Dim parts = MultiName()
    Dim nm = parts.Last().ToLowerInvariant()
    If nm = "double" AndAlso IsW("PRECISION") Then P += 1 : nm = "float"
    If AcceptOp("(") Then
      Dim args As New List(Of String)
      Do
        args.Add(Pk().Text.ToLowerInvariant()) : P += 1
      Loop While AcceptOp(",")
      ExpectOp(")")
      nm &= "(" & String.Join(",", args) & ")"
    End If
    Return nm
  End Function

  Private Function SetStmt() As Stmt
    P += 1
    If Pk().Kind = TK.Var Then
      Dim s As New SSetVar With {.Var = Name0()}
      s.Op = Pk().Text : P += 1
      If Not s.Op.EndsWith("=") Then Throw Fail()
      If IsW("CURSOR") Then
        P += 1
        While Not IsW("FOR") : P += 1 : End While
        P += 1 : s.Cursor = SelectStatement()
        Return s
      End If
      s.E = Expression()
      Return s
    End If
    Dim o As New SSetOption
    ' SET option [,option] ON|OFF|value
    While Pk().Kind <> TK.EOF AndAlso Not IsOp(";")
      If Pk().Kind = TK.Ident AndAlso StatementWords.Contains(Pk().Text) AndAlso o.Words.Count > 0 Then Exit While
      o.Words.Add(Pk().Up) : P += 1
      If o.Words.Last() = "ON" OrElse o.Words.Last() = "OFF" Then Exit While
      If o.Words.Count >= 2 AndAlso (o.Words(0) = "DATEFORMAT" OrElse o.Words(0) = "DATEFIRST" OrElse o.Words(0) = "LANGUAGE" OrElse o.Words(0) = "ROWCOUNT" OrElse o.Words(0) = "LOCK_TIMEOUT" OrElse o.Words(0) = "DEADLOCK_PRIORITY") Then Exit While
      If o.Words.Count >= 4 AndAlso o.Words(0) = "TRANSACTION" Then
        If o.Words(3) = "READ" OrElse o.Words(3) = "REPEATABLE" Then o.Words.Add(Pk().Up) : P += 1
        Exit While
      End If
    End While
    Return o
  End Function

  Private Function ExecStmt() As Stmt
    P += 1
    Dim s As New SExec
    If IsOp("(") Then
      P += 1 : s.Dynamic = Expression() : ExpectOp(")")
      Return s
    End If
    If Pk().Kind = TK.Var AndAlso IsOp("=", 1) Then
      s.ReturnVar = Name0() : P += 1
    End If
    If Pk().Kind = TK.Var Then
      s.ProcVar = Name0()
    Else
      s.Proc = MultiName()
    End If
    If Not (Pk().Kind = TK.EOF OrElse IsOp(";") OrElse (Pk().Kind = TK.Ident AndAlso Reserved.Contains(Pk().Text) AndAlso Not IsW("DEFAULT") AndAlso Not IsW("NULL"))) Then
      Do
        Dim a As New ExecArg
        If Pk().Kind = TK.Var AndAlso IsOp("=", 1) Then
          a.Name = Name0() : P += 1
        End If
        If AcceptW("DEFAULT") Then
          a.IsDefault = True
        Else
          a.E = Expression()
        End If
        If AcceptW("OUTPUT") OrElse AcceptW("OUT") Then a.Output = True
        s.Args.Add(a)
      Loop While AcceptOp(",")
    End If
    If IsW("WITH") AndAlso IsW("RECOMPILE", 1) Then P += 2
    Return s
  End Function

  ' ---------- DDL
  Private Function CreateStmt() As Stmt
    Dim startTok = Pk()
    Dim isAlter = Pk().Up = "ALTER"
    P += 1
    Dim orAlter As Boolean = False
    If IsW("OR") AndAlso IsW("ALTER", 1) Then P += 2 : orAlter = True
    Dim kind = Pk().Up
    Select Case kind
      ' Nothing here checks where in the batch these appear. SQL Server requires CREATE PROCEDURE,
      ' FUNCTION, VIEW and TRIGGER to be the first statement in their batch.
      Case "PROC", "PROCEDURE", "FUNCTION", "VIEW", "TRIGGER"
        P += 1
        Dim m As New SModule With {.Kind = If(kind = "PROC", "PROCEDURE", kind), .IsAlter = isAlter, .OrAlter = orAlter}
        m.Name = MultiName()
        m.Source = Src.Substring(startTok.Pos)
        ParseModule(m)
        Return m
      Case "TABLE"
        P += 1
        If isAlter Then Return AlterTable()
        Dim s As New SCreateTable With {.Name = MultiName()}
        s.Cols = TableBody(s)
        SkipStorage()
        Return s
      Case "UNIQUE", "NONCLUSTERED", "CLUSTERED", "INDEX"
        Dim s As New SCreateIndex
        While Not IsW("INDEX")
          If IsW("UNIQUE") Then s.Unique = True
          P += 1
        End While
        P += 1
        s.Name = Name()
        ExpectW("ON")
        s.Table = MultiName()
        ExpectOp("(")
        Do
          s.Cols.Add(Name())
          If Not AcceptW("ASC") Then AcceptW("DESC")
        Loop While AcceptOp(",")
        ExpectOp(")")
        If AcceptW("INCLUDE") Then SkipParens()
        ' The filter predicate is parsed and thrown away, and SCreateIndex has no place for it. A
        ' filtered index therefore loses its WHERE, unlike in SQL Server.
        If AcceptW("WHERE") Then Expression()
        SkipStorage()
        Return s
      Case "DATABASE", "LOGIN", "USER", "SCHEMA", "ROLE", "STATISTICS", "TYPE", "SYNONYM", "SEQUENCE"
        P += 1 : Return WordsStmt(If(isAlter, "ALTER ", "CREATE ") & kind)
    End Select
    Throw Fail()
  End Function

  Private Sub SkipStorage()
    Do
      If IsW("WITH") AndAlso IsOp("(", 1) Then
        P += 1 : SkipParens()
      ElseIf IsW("ON") AndAlso (Pk(1).Kind = TK.QIdent OrElse Pk(1).Kind = TK.Ident) Then
        P += 2
        If IsOp("(") Then SkipParens()
      ElseIf IsW("TEXTIMAGE_ON") OrElse IsW("FILESTREAM_ON") Then
        P += 2
      Else
        Exit Do
      End If
    Loop
  End Sub

  ' ( column definitions and table constraints )
  Private Function TableBody(owner As SCreateTable) As List(Of ColDef)
    Dim cols As New List(Of ColDef)
    ExpectOp("(")
    Do
      If IsOp(")") Then Exit Do
      If IsW("CONSTRAINT") OrElse IsW("PRIMARY") OrElse IsW("UNIQUE") OrElse IsW("FOREIGN") OrElse IsW("CHECK") OrElse IsW("INDEX") Then
        TableConstraint(owner)
      Else
        cols.Add(ColumnDef(owner))
      End If
    Loop While AcceptOp(",")
    ExpectOp(")")
    Return cols
  End Function

  Private Sub TableConstraint(owner As SCreateTable, Optional alter As SAlterTable = Nothing)
    If AcceptW("CONSTRAINT") Then Name()
    If IsW("PRIMARY") OrElse IsW("UNIQUE") Then
      Dim pk = IsW("PRIMARY")
      P += 1 : AcceptW("KEY")
      If Not AcceptW("CLUSTERED") Then AcceptW("NONCLUSTERED")
      Dim cols As New List(Of String)
      ExpectOp("(")
      Do
        cols.Add(Name())
        If Not AcceptW("ASC") Then AcceptW("DESC")
      Loop While AcceptOp(",")
      ExpectOp(")")
      SkipStorage()
      If owner IsNot Nothing Then
        If pk Then owner.PK = cols Else owner.Uniques.Add(cols)
      End If
      If alter IsNot Nothing AndAlso pk Then alter.Action = "PK" : alter.PK = cols
    ElseIf AcceptW("FOREIGN") Then
      ' The foreign key is parsed but leaves no trace in the statement or its owner, whereas SQL
      ' Server stores and enforces it. The same holds for column-level REFERENCES in ColumnDef.
      ExpectW("KEY") : SkipParens()
      ExpectW("REFERENCES") : MultiName()
      If IsOp("(") Then SkipParens()
      While IsW("ON") AndAlso (IsW("DELETE", 1) OrElse IsW("UPDATE", 1))
        P += 2
        If AcceptW("NO") Then ExpectW("ACTION") Else If AcceptW("SET") Then P += 1 Else P += 1
      End While
      If IsW("NOT") AndAlso IsW("FOR", 1) Then P += 3
    ElseIf AcceptW("CHECK") Then
      If IsW("NOT") Then P += 1
      If IsW("FOR") Then P += 2
      SkipParens()
    ElseIf AcceptW("DEFAULT") Then
      Dim e = Expression()
      ExpectW("FOR")
      Dim col = Name()
      If alter IsNot Nothing Then
        alter.Action = "DEFAULT" : alter.ColName = col : alter.DefaultE = e
      End If
      AcceptW("WITH") : AcceptW("VALUES")
    ElseIf AcceptW("INDEX") Then
      Name()
      If Not AcceptW("CLUSTERED") Then AcceptW("NONCLUSTERED")
      SkipParens()
    Else
      Throw Fail()
    End If
  End Sub

  Private Function ColumnDef(owner As SCreateTable) As ColDef
    Dim c As New ColDef With {.Name = Name()}
    If AcceptW("AS") Then
      c.Computed = Expression()
      AcceptW("PERSISTED")
      c.TypeName = ""
    Else
      c.TypeName = TypeName()
    End If
    Do
      If AcceptW("IDENTITY") Then
        c.Identity = True
        If AcceptOp("(") Then
          c.Seed = CLng(Val(If(AcceptOp("-"), "-", "") & Pk().Text)) : P += 1
          ' Only the seed is kept: the increment, and any minus sign before it, is skipped. SQL
          ' Server steps identity values by that increment.
          If AcceptOp(",") Then AcceptOp("-") : P += 1
          ExpectOp(")")
        End If
      ElseIf IsW("NOT") AndAlso IsW("NULL", 1) Then
        P += 2 : c.NotNull = True
      ElseIf IsW("NOT") AndAlso IsW("FOR", 1) Then
        P += 3
      ElseIf AcceptW("NULL") Then
      ElseIf AcceptW("CONSTRAINT") Then
        Name()
      ElseIf AcceptW("DEFAULT") Then
        c.DefaultE = Expression()
      ElseIf IsW("PRIMARY") Then
        P += 2 : c.PrimaryKey = True
        If Not AcceptW("CLUSTERED") Then AcceptW("NONCLUSTERED")
        SkipStorage()
      ElseIf AcceptW("UNIQUE") Then
        c.Unique = True
        If Not AcceptW("CLUSTERED") Then AcceptW("NONCLUSTERED")
      ElseIf AcceptW("COLLATE") Then
        Name()
      ElseIf AcceptW("CHECK") Then
        ' The check condition is skipped without being stored, so the stub's tree carries no CHECK
        ' rule that SQL Server would enforce. The same holds for table-level CHECK in
        ' TableConstraint.
        SkipParens()
      ElseIf AcceptW("REFERENCES") Then
        MultiName()
        If IsOp("(") Then SkipParens()
        While IsW("ON") AndAlso (IsW("DELETE", 1) OrElse IsW("UPDATE", 1))
          P += 2
          If AcceptW("NO") Then ExpectW("ACTION") Else If AcceptW("SET") Then P += 1 Else P += 1
        End While
      ElseIf AcceptW("ROWGUIDCOL") OrElse AcceptW("SPARSE") OrElse AcceptW("PERSISTED") OrElse AcceptW("FILESTREAM") Then
      Else
        Exit Do
      End If
    Loop
    Return c
  End Function

  Private Function AlterTable() As Stmt
    Dim s As New SAlterTable With {.Name = MultiName(), .Action = "IGNORE"}
    If IsW("WITH") AndAlso (IsW("CHECK", 1) OrElse IsW("NOCHECK", 1)) Then P += 2
    If AcceptW("ADD") Then
      If IsW("CONSTRAINT") OrElse IsW("PRIMARY") OrElse IsW("UNIQUE") OrElse IsW("FOREIGN") OrElse IsW("CHECK") OrElse IsW("DEFAULT") Then
        TableConstraint(Nothing, s)
        While AcceptOp(",") : TableConstraint(Nothing, s) : End While
      Else
        s.Action = "ADD"
        Do : s.Cols.Add(ColumnDef(Nothing)) : Loop While AcceptOp(",")
      End If
    ElseIf IsW("ALTER") AndAlso IsW("COLUMN", 1) Then
      P += 2 : s.Action = "ALTERCOL"
      s.Cols.Add(ColumnDef(Nothing))
    ElseIf AcceptW("DROP") Then
      If AcceptW("COLUMN") Then
        s.Action = "DROPCOL"
        If IsW("IF") Then P += 2
        Do : s.DropNames.Add(Name()) : Loop While AcceptOp(",")
      Else
        AcceptW("CONSTRAINT")
        If IsW("IF") Then P += 2
        Do : s.DropNames.Add(Name()) : Loop While AcceptOp(",")
        s.Action = "DROPCONSTRAINT"
      End If
    Else
      ' CHECK CONSTRAINT x, NOCHECK, ENABLE/DISABLE TRIGGER, SET (...)
      While Pk().Kind <> TK.EOF AndAlso Not IsOp(";") AndAlso Not (Pk().Kind = TK.Ident AndAlso StatementWords.Contains(Pk().Text))
        P += 1
      End While
    End If
    Return s
  End Function

  Private Function DropStmt() As Stmt
    P += 1
    Dim kind = Pk().Up : P += 1
    If kind = "PROC" Then kind = "PROCEDURE"
    If kind = "DATABASE" Then Return WordsStmt("DROP DATABASE")
    Dim s As New SDrop With {.Kind = kind}
    If IsW("IF") AndAlso IsW("EXISTS", 1) Then P += 2 : s.IfExists = True
    Do
      s.Names.Add(MultiName())
      If kind = "INDEX" AndAlso AcceptW("ON") Then s.Names(s.Names.Count - 1) = MultiName()
    Loop While AcceptOp(",")
    Return s
  End Function

  Private Sub ParseModule(m As SModule)
    Select Case m.Kind
      Case "VIEW"
        If AcceptOp("(") Then
          Do : Name() : Loop While AcceptOp(",")
          ExpectOp(")")
        End If
        If IsW("WITH") Then P += 2
        ExpectW("AS")
        m.ViewQuery = SelectStatement()
        If IsW("WITH") AndAlso IsW("CHECK", 1) Then P += 3
      Case "TRIGGER"
        ExpectW("ON")
        m.TriggerTable = MultiName()
        If IsW("WITH") Then P += 2
        If AcceptW("INSTEAD") Then
          ExpectW("OF") : m.InsteadOf = True
        ElseIf Not AcceptW("FOR") Then
          ExpectW("AFTER")
        End If
        Do : m.TriggerEvents.Add(Pk().Up) : P += 1 : Loop While AcceptOp(",")
        If IsW("NOT") Then P += 3
        ExpectW("AS")
        m.Body = BlockUntil("GO")
      Case "PROCEDURE"
        If Pk().Kind = TK.Op AndAlso Pk().Text = ";" Then P += 2
        Dim paren = AcceptOp("(")
        While Pk().Kind = TK.Var
          m.Params.Add(ParamDecl(m))
          If Not AcceptOp(",") Then Exit While
        End While
        If paren Then ExpectOp(")")
        ModuleOptions()
        ExpectW("AS")
        ' The body ends at a GO word rather than at the end of the text, so statements after GO
        ' parse as separate ones. In SQL Server a procedure body takes the rest of its batch.
        m.Body = BlockUntil("GO")
      Case "FUNCTION"
        ExpectOp("(")
        While Pk().Kind = TK.Var
          m.Params.Add(ParamDecl(m))
          If Not AcceptOp(",") Then Exit While
        End While
        ExpectOp(")")
        ExpectW("RETURNS")
        If AcceptW("TABLE") Then
          ModuleOptions()
          AcceptW("AS")
          ExpectW("RETURN")
          Dim paren = AcceptOp("(")
          m.InlineQuery = SelectStatement()
          If paren Then ExpectOp(")")
        ElseIf Pk().Kind = TK.Var Then
          m.ReturnTable = Name0()
          ExpectW("TABLE")
          m.ReturnCols = TableBody(Nothing)
          ModuleOptions()
          AcceptW("AS")
          m.Body = BlockUntil("GO")
        Else
          m.ReturnType = TypeName()
          ModuleOptions()
          AcceptW("AS")
          m.Body = BlockUntil("GO")
        End If
    End Select
  End Sub

  Private Sub ModuleOptions()
    If AcceptW("WITH") Then
      Do
        If AcceptW("EXECUTE") OrElse AcceptW("EXEC") Then
          ExpectW("AS") : P += 1
        Else
          P += 1
          If IsW("ON") AndAlso IsW("NULL", 1) Then P += 4 ' RETURNS NULL ON NULL INPUT
        End If
      Loop While AcceptOp(",")
    End If
    If IsW("FOR") AndAlso IsW("REPLICATION", 1) Then P += 2
  End Sub

  Private Function ParamDecl(m As SModule) As VarDecl
    Dim v As New VarDecl With {.Name = Name0()}
    AcceptW("AS")
    v.TypeName = TypeName()
    If AcceptW("READONLY") Then
    End If
    If AcceptOp("=") Then v.Init = Expression()
    If AcceptW("OUTPUT") OrElse AcceptW("OUT") Then m.Outputs.Add(v.Name)
    AcceptW("READONLY")
    Return v
  End Function

  ' ---------- expressions
  Public Function Expression() As Expr
    Dim l = AndExpr()
    While AcceptW("OR")
      l = New EBin With {.Op = "OR", .L = l, .R = AndExpr()}
    End While
    Return l
  End Function
  Private Function AndExpr() As Expr
    Dim l = NotExpr()
    While AcceptW("AND")
      l = New EBin With {.Op = "AND", .L = l, .R = NotExpr()}
    End While
    Return l
  End Function
  Private Function NotExpr() As Expr
    If AcceptW("NOT") Then Return New EUn With {.Op = "NOT", .E = NotExpr()}
    Return Predicate()
  End Function
  Private Shared ReadOnly CmpOps As New HashSet(Of String) From {"=", "<>", "!=", "<", ">", "<=", ">=", "!<", "!>"}
  Private Function Predicate() As Expr
    If IsW("EXISTS") Then
      P += 1 : ExpectOp("(")
      Dim q = SelectStatement()
      ExpectOp(")")
      Return New EExists With {.Query = q}
    End If
    Dim l = AddExpr()
    Do
      Dim x = Pk()
      If x.Kind = TK.Op AndAlso CmpOps.Contains(x.Text) Then
        P += 1
        Dim op = x.Text
        If op = "!=" Then op = "<>"
        If op = "!<" Then op = ">="
        If op = "!>" Then op = "<="
        ' SQL Server supports comparisons against ALL, ANY and SOME subqueries. This stub rejects
        ' them with error 40000.
        If IsW("ALL") OrElse IsW("ANY") OrElse IsW("SOME") Then Throw New SqlError(40000, "ALL/ANY comparisons are not supported by this server.")
        l = New EBin With {.Op = op, .L = l, .R = AddExpr()}
        Continue Do
      End If
      If IsW("IS") Then
        P += 1
        Dim neg = AcceptW("NOT")
        ExpectW("NULL")
        l = New EIsNull With {.E = l, .Negate = neg}
        Continue Do
      End If
      Dim negate As Boolean = False
      If IsW("NOT") AndAlso (IsW("IN", 1) OrElse IsW("LIKE", 1) OrElse IsW("BETWEEN", 1)) Then P += 1 : negate = True
      If AcceptW("IN") Then
        ExpectOp("(")
        Dim e As New EIn With {.E = l, .Negate = negate}
        If IsW("SELECT") OrElse IsW("WITH") Then
          e.Query = SelectStatement()
        Else
          e.List = New List(Of Expr)
          Do : e.List.Add(Expression()) : Loop While AcceptOp(",")
        End If
        ExpectOp(")")
        l = e : Continue Do
      End If
      If AcceptW("LIKE") Then
        Dim e As New ELike With {.E = l, .Pattern = AddExpr(), .Negate = negate}
        If AcceptW("ESCAPE") Then e.Escape = AddExpr()
        l = e : Continue Do
      End If
      If AcceptW("BETWEEN") Then
        Dim e As New EBetween With {.E = l, .Lo = AddExpr(), .Negate = negate}
        ExpectW("AND")
        e.Hi = AddExpr()
        l = e : Continue Do
      End If
      Exit Do
    Loop
    Return l
  End Function
  Private Function AddExpr() As Expr
    Dim l = MulExpr()
    Do
      Dim x = Pk()
      If x.Kind = TK.Op AndAlso (x.Text = "+" OrElse x.Text = "-" OrElse x.Text = "&" OrElse x.Text = "|" OrElse x.Text = "^") Then
        P += 1
        l = New EBin With {.Op = x.Text, .L = l, .R = MulExpr()}
      Else
        Exit Do
      End If
    Loop
    Return l
  End Function
  Private Function MulExpr() As Expr
    Dim l = Unary()
    Do
      Dim x = Pk()
      If x.Kind = TK.Op AndAlso (x.Text = "*" OrElse x.Text = "/" OrElse x.Text = "%") Then
        P += 1
        l = New EBin With {.Op = x.Text, .L = l, .R = Unary()}
      Else
        Exit Do
      End If
    Loop
    Return l
  End Function
  Private Function Unary() As Expr
    If IsOp("-") OrElse IsOp("+") OrElse IsOp("~") Then
      Dim op = Pk().Text : P += 1
      Dim e = Unary()
      If op = "+" Then Return e
      If op = "-" AndAlso TypeOf e Is ELit AndAlso DirectCast(e, ELit).Value IsNot Nothing AndAlso Not TypeOf DirectCast(e, ELit).Value Is String Then
        Dim v = DirectCast(e, ELit).Value
        If TypeOf v Is Long Then Return New ELit With {.Value = -CLng(v)}
        If TypeOf v Is Decimal Then Return New ELit With {.Value = -CDec(v)}
        If TypeOf v Is Double Then Return New ELit With {.Value = -CDbl(v)}
      End If
      Return New EUn With {.Op = op, .E = e}
    End If
    Dim p0 = Primary()
    ' The collation name is read and dropped, so comparisons are not affected by COLLATE as they
    ' are in SQL Server.
    If AcceptW("COLLATE") Then Name()
    Return p0
  End Function

  Private Function Primary() As Expr
    Dim x = Pk()
    Select Case x.Kind
      Case TK.Num
        P += 1
        If x.Text.Contains("e") OrElse x.Text.Contains("E") Then Return New ELit With {.Value = Double.Parse(x.Text, Globalization.CultureInfo.InvariantCulture)}
        If x.Text.Contains(".") Then Return New ELit With {.Value = Decimal.Parse(x.Text, Globalization.CultureInfo.InvariantCulture)}
        Dim l As Long
        If Long.TryParse(x.Text, l) Then Return New ELit With {.Value = l}
        Return New ELit With {.Value = Decimal.Parse(x.Text, Globalization.CultureInfo.InvariantCulture)}
      Case TK.Str
        P += 1 : Return New ELit With {.Value = x.Text, .IsUnicode = x.IsUnicode}
      Case TK.Bin
        P += 1
        Dim h = x.Text
        If h.Length Mod 2 = 1 Then h = "0" & h
        Return New ELit With {.Value = Convert.FromHexString(h)}
      Case TK.Var, TK.SysVar
        P += 1 : Return New EVar With {.Name = x.Text}
      Case TK.Op
        If x.Text = "(" Then
          P += 1
          If IsW("SELECT") OrElse IsW("WITH") Then
            Dim q = SelectStatement()
            ExpectOp(")")
            Return New ESub With {.Query = q}
          End If
          Dim e = Expression()
          ExpectOp(")")
          Return e
        End If
        If x.Text = "$" Then
          P += 1 : Return Primary()
        End If
        Throw Fail()
      Case TK.Ident, TK.QIdent
        If x.Kind = TK.Ident Then
          Select Case x.Up
            Case "NULL" : P += 1 : Return New ELit With {.Value = Nothing}
            Case "CASE" : Return CaseExpr()
            Case "CAST", "TRY_CAST"
              If IsOp("(", 1) Then
                P += 2
                Dim c As New ECast With {.E = Expression()}
                ExpectW("AS")
                c.TypeName = TypeName()
                ExpectOp(")")
                Return c
              End If
            Case "CONVERT", "TRY_CONVERT"
              If IsOp("(", 1) Then
                P += 2
                Dim c As New ECast With {.TypeName = TypeName()}
                ExpectOp(",")
                c.E = Expression()
                If AcceptOp(",") Then c.Style = Expression()
                ExpectOp(")")
                Return c
              End If
            Case "CURRENT_TIMESTAMP"
              P += 1 : Return New EFunc With {.Name = "GETDATE"}
            ' All four names map to SUSER_SNAME, the login name. In SQL Server only SYSTEM_USER
            ' gives the login, while CURRENT_USER, SESSION_USER and USER give the database user
            ' name.
            Case "CURRENT_USER", "SYSTEM_USER", "SESSION_USER", "USER"
              If Not IsOp("(", 1) Then P += 1 : Return New EFunc With {.Name = "SUSER_SNAME"}
          End Select
          If Reserved.Contains(x.Text) AndAlso Not (IsOp("(", 1) AndAlso (x.Up = "LEFT" OrElse x.Up = "RIGHT")) Then Throw Fail()
        End If
        Dim parts As New List(Of String) From {Name()}
        While IsOp(".")
          P += 1
          If IsOp("*") Then
            P += 1 : Return New EStar With {.Qualifier = parts.Last()}
          End If
          If IsOp(".") Then parts.Add("dbo") : Continue While
          parts.Add(Name())
        End While
        If IsOp("(") Then
          P += 1
          Dim f As New EFunc With {.Name = parts.Last().ToUpperInvariant()}
          If parts.Count > 1 Then f.Schema = parts(parts.Count - 2)
          If f.Name = "DATEADD" OrElse f.Name = "DATEDIFF" OrElse f.Name = "DATEPART" OrElse f.Name = "DATENAME" OrElse f.Name = "DATEDIFF_BIG" Then
            If Pk().Kind = TK.Ident OrElse Pk().Kind = TK.QIdent Then
              f.Args.Add(New ELit With {.Value = Pk().Text.ToLowerInvariant()}) : P += 1
              If Not IsOp(")") Then ExpectOp(",")
            End If
          End If
          If IsOp("*") Then
            P += 1
          ElseIf Not IsOp(")") Then
            If AcceptW("DISTINCT") Then f.Distinct = True Else AcceptW("ALL")
            Do : f.Args.Add(Expression()) : Loop While AcceptOp(",")
          End If
          ExpectOp(")")
          ' WITHIN GROUP (ORDER BY …) is skipped, so for example STRING_AGG gets no ordering,
          ' unlike in SQL Server.
          If IsW("WITHIN") Then P += 2 : SkipParens()
          If AcceptW("OVER") Then
            ExpectOp("(")
            f.Over = New OverClause
            If IsW("PARTITION") Then
              P += 2
              Do : f.Over.Partition.Add(Expression()) : Loop While AcceptOp(",")
            End If
            If IsW("ORDER") Then P += 2 : f.Over.OrderBy = OrderList()
            If IsW("ROWS") OrElse IsW("RANGE") Then
              ' A ROWS or RANGE frame is skipped without being stored, so OverClause cannot carry
              ' the window frame that SQL Server applies.
              While Not IsOp(")") : P += 1 : End While
            End If
            ExpectOp(")")
          End If
          Return f
        End If
        Return New ECol With {.Parts = parts}
    End Select
    Throw Fail()
  End Function

  Private Function CaseExpr() As Expr
    P += 1
    Dim c As New ECase
    If Not IsW("WHEN") Then c.Operand = Expression()
    While AcceptW("WHEN")
      c.Whens.Add(Expression())
      ExpectW("THEN")
      c.Thens.Add(Expression())
    End While
    If AcceptW("ELSE") Then c.ElseE = Expression()
    ExpectW("END")
    Return c
  End Function
End Class
