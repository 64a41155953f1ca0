' Stand-in SQL Server (part of stubs/SqlServer): the syntax tree of the T-SQL subset it runs.

Public MustInherit Class Expr
End Class
Public Class ELit : Inherits Expr
  Public Value As Object    ' Nothing = NULL; Long, Double, Decimal, String, Byte()
  Public IsUnicode As Boolean
End Class
Public Class EVar : Inherits Expr
  Public Name As String     ' @x or @@x
End Class
Public Class ECol : Inherits Expr
  Public Parts As List(Of String)
  Public ReadOnly Property Name As String
    Get
      Return Parts(Parts.Count - 1)
    End Get
  End Property
End Class
Public Class EStar : Inherits Expr
  Public Qualifier As String
End Class
Public Class EFunc : Inherits Expr
  Public Name As String       ' upper case, last part
  Public Schema As String     ' dbo for user functions, else Nothing
  Public Args As New List(Of Expr)
  Public Distinct As Boolean
  Public Over As OverClause
End Class
Public Class OverClause
  Public Partition As New List(Of Expr)
  Public OrderBy As New List(Of OrderItem)
End Class
Public Class EBin : Inherits Expr
  Public Op As String
  Public L As Expr, R As Expr
End Class
Public Class EUn : Inherits Expr
  Public Op As String
  Public E As Expr
End Class
Public Class EIsNull : Inherits Expr
  Public E As Expr
  Public Negate As Boolean
End Class
Public Class EIn : Inherits Expr
  Public E As Expr
  Public List As List(Of Expr)
  Public Query As SelectStmt
  Public Negate As Boolean
End Class
Public Class EBetween : Inherits Expr
  Public E As Expr, Lo As Expr, Hi As Expr
  Public Negate As Boolean
End Class
Public Class ELike : Inherits Expr
  Public E As Expr, Pattern As Expr, Escape As Expr
  Public Negate As Boolean
End Class
Public Class EExists : Inherits Expr
  Public Query As SelectStmt
End Class
Public Class ECase : Inherits Expr
  Public Operand As Expr
  Public Whens As New List(Of Expr), Thens As New List(Of Expr)
  Public ElseE As Expr
End Class
Public Class ECast : Inherits Expr
  Public E As Expr
  Public TypeName As String
  Public Style As Expr
End Class
Public Class ESub : Inherits Expr
  Public Query As SelectStmt
End Class

Public Class OrderItem
  Public E As Expr
  Public Desc As Boolean
End Class

' ---- queries
Public MustInherit Class QueryExpr
End Class
Public Class SelItem
  Public E As Expr
  Public [Alias] As String
  Public AssignVar As String  ' SELECT @v = expr
  Public AssignOp As String
End Class
Public Class QSpec : Inherits QueryExpr
  Public Distinct As Boolean
  Public Top As Expr
  Public TopPercent As Boolean
  Public Items As New List(Of SelItem)
  Public Into As List(Of String)
  Public From As New List(Of TableSrc)
  Public Where As Expr
  Public GroupBy As New List(Of Expr)
  Public Having As Expr
End Class
Public Class QSet : Inherits QueryExpr
  Public L As QueryExpr, R As QueryExpr
  Public Op As String   ' UNION, UNION ALL, EXCEPT, INTERSECT
End Class
Public Class QParen : Inherits QueryExpr
  Public Inner As SelectStmt
End Class
Public Class Cte
  Public Name As String
  Public Cols As List(Of String)
  Public Query As SelectStmt
End Class
Public Class SelectStmt
  Public Ctes As New List(Of Cte)
  Public Body As QueryExpr
  Public OrderBy As New List(Of OrderItem)
  Public Offset As Expr, Fetch As Expr
End Class

Public MustInherit Class TableSrc
End Class
Public Class TName : Inherits TableSrc
  Public Parts As List(Of String)
  Public [Alias] As String
  Public Args As List(Of Expr)   ' table-valued function call
  Public ReadOnly Property Name As String
    Get
      Return Parts(Parts.Count - 1)
    End Get
  End Property
End Class
Public Class TDerived : Inherits TableSrc
  Public Query As SelectStmt
  Public [Alias] As String
  Public Cols As List(Of String)
  Public Values As List(Of List(Of Expr))
End Class
Public Class TJoin : Inherits TableSrc
  Public Kind As String  ' INNER, LEFT, RIGHT, FULL, CROSS, CROSS APPLY, OUTER APPLY
  Public L As TableSrc, R As TableSrc
  Public [On] As Expr
End Class

' ---- statements
Public MustInherit Class Stmt
  Public Line As Integer
End Class
Public Class SSelect : Inherits Stmt
  Public Q As SelectStmt
End Class
Public Class SInsert : Inherits Stmt
  Public Target As TName
  Public Cols As List(Of String)
  Public Rows As List(Of List(Of Expr))
  Public Query As SelectStmt
  Public Exec As SExec
  Public Ctes As List(Of Cte)
End Class
Public Class SetItem
  Public Col As ECol       ' column target, or Nothing
  Public Var As String     ' variable target, or Nothing
  Public Op As String      ' =, +=, -=, ...
  Public E As Expr
End Class
Public Class SUpdate : Inherits Stmt
  Public Top As Expr
  Public Target As TName
  Public Sets As New List(Of SetItem)
  Public From As New List(Of TableSrc)
  Public Where As Expr
  Public Ctes As List(Of Cte)
End Class
Public Class SDelete : Inherits Stmt
  Public Top As Expr
  Public Target As TName
  Public From As New List(Of TableSrc)
  Public Where As Expr
  Public Ctes As List(Of Cte)
End Class
Public Class VarDecl
  Public Name As String
  Public TypeName As String
  Public Init As Expr
  Public Table As List(Of ColDef)
  Public Cursor As SelectStmt
End Class
Public Class SDeclare : Inherits Stmt
  Public Vars As New List(Of VarDecl)
End Class
Public Class SSetVar : Inherits Stmt
  Public Var As String
  Public Op As String
  Public E As Expr
  Public Cursor As SelectStmt
End Class
Public Class SSetOption : Inherits Stmt
  Public Words As New List(Of String)
End Class
Public Class SIf : Inherits Stmt
  Public Cond As Expr
  Public ThenS As Stmt, ElseS As Stmt
End Class
Public Class SWhile : Inherits Stmt
  Public Cond As Expr
  Public Body As Stmt
End Class
Public Class SBlock : Inherits Stmt
  Public Body As New List(Of Stmt)
End Class
Public Class SReturn : Inherits Stmt
  Public E As Expr
End Class
Public Class SBreak : Inherits Stmt
  Public IsContinue As Boolean
End Class
Public Class ExecArg
  Public Name As String
  Public E As Expr
  Public Output As Boolean
  Public IsDefault As Boolean
End Class
Public Class SExec : Inherits Stmt
  Public Proc As List(Of String)
  Public ProcVar As String
  Public Args As New List(Of ExecArg)
  Public ReturnVar As String
  Public Dynamic As Expr     ' EXEC (@sql)
End Class
Public Class SPrint : Inherits Stmt
  Public E As Expr
End Class
Public Class SRaise : Inherits Stmt
  Public Args As New List(Of Expr)
  Public IsThrow As Boolean
End Class
Public Class STry : Inherits Stmt
  Public TryS As SBlock, CatchS As SBlock
End Class
Public Class STran : Inherits Stmt
  Public Kind As String  ' BEGIN, COMMIT, ROLLBACK, SAVE
End Class
Public Class SUse : Inherits Stmt
  Public Db As String
End Class
Public Class ColDef
  Public Name As String
  Public TypeName As String
  Public Identity As Boolean
  Public Seed As Long = 1
  Public NotNull As Boolean
  Public PrimaryKey As Boolean
  Public Unique As Boolean
  Public DefaultE As Expr
  Public DefaultSql As String    ' a default already in SQLite form (table rebuilds)
  Public Computed As Expr
End Class
Public Class SCreateTable : Inherits Stmt
  Public Name As List(Of String)
  Public Cols As New List(Of ColDef)
  Public PK As List(Of String)
  Public Uniques As New List(Of List(Of String))
End Class
Public Class SAlterTable : Inherits Stmt
  Public Name As List(Of String)
  Public Action As String      ' ADD, ALTERCOL, DROPCOL, DEFAULT, PK, IGNORE
  Public PK As List(Of String) ' ADD PRIMARY KEY (...): the new key's columns
  Public Cols As New List(Of ColDef)
  Public ColName As String
  Public DefaultE As Expr
  Public DropNames As New List(Of String)
End Class
Public Class SDrop : Inherits Stmt
  Public Kind As String
  Public Names As New List(Of List(Of String))
  Public IfExists As Boolean
End Class
Public Class SModule : Inherits Stmt
  Public Kind As String        ' PROCEDURE, FUNCTION, VIEW, TRIGGER
  Public IsAlter As Boolean
  Public OrAlter As Boolean
  Public Name As List(Of String)
  Public Source As String      ' full CREATE text
  ' parsed parts (a module is re-parsed from Source when it runs)
  Public Params As New List(Of VarDecl)
  Public Outputs As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
  Public Body As SBlock
  Public ViewQuery As SelectStmt
  Public ReturnType As String          ' scalar function
  Public ReturnTable As String         ' @t of a multi-statement table function
  Public ReturnCols As List(Of ColDef)
  Public InlineQuery As SelectStmt     ' inline table function
  Public TriggerTable As List(Of String)
  Public TriggerEvents As New List(Of String)
  Public InsteadOf As Boolean
End Class
Public Class SCreateIndex : Inherits Stmt
  Public Name As String
  Public Table As List(Of String)
  Public Cols As New List(Of String)
  Public Unique As Boolean
End Class
Public Class STruncate : Inherits Stmt
  Public Table As List(Of String)
End Class
Public Class SCursorOp : Inherits Stmt
  Public Op As String        ' OPEN, CLOSE, DEALLOCATE, FETCH
  Public Cursor As String
  Public IntoVars As New List(Of String)
End Class
' Statements read as plain words and handled by the engine: CREATE/ALTER/DROP DATABASE, BACKUP, RESTORE
Public Class SWords : Inherits Stmt
  Public Kind As String
  Public Toks As New List(Of Token)
End Class
Public Class SNoop : Inherits Stmt
End Class
