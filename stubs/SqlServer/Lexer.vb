' Stand-in SQL Server (part of stubs/SqlServer): the T-SQL tokenizer.
' Splits a batch into identifiers, [quoted] names, @variables, strings, numbers and operators.

Public Enum TK
  Ident      ' plain word (keyword or name)
  QIdent     ' [name] or "name"
  Var        ' @name
  SysVar     ' @@name
  Str        ' 'text' or N'text'
  Num        ' 12, 1.5, 1e3
  Bin        ' 0x0A0B
  Op         ' punctuation and operators
  EOF
End Enum

Public Class Token
  Public Kind As TK
  Public Text As String   ' the value: name without brackets, string without quotes
  Public Pos As Integer   ' offset in the batch text
  Public EndPos As Integer
  Public IsUnicode As Boolean
  Public ReadOnly Property Up As String
    Get
      Return Text.ToUpperInvariant()
    End Get
  End Property
  Public Overrides Function ToString() As String
    Return Kind.ToString() & ":" & Text
  End Function
End Class

Public Module Lexer
  Private ReadOnly Ops As String() = {"<>", "!=", "<=", ">=", "!<", "!>", "+=", "-=", "*=", "/=", "%=", "&=", "|=", "^=", "::"}

  Public Function Tokenize(sql As String) As List(Of Token)
    Dim list As New List(Of Token)
    Dim i As Integer = 0, n As Integer = sql.Length
    While i < n
      Dim c As Char = sql(i)
      If Char.IsWhiteSpace(c) Then
        i += 1 : Continue While
      End If
      If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
        While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
        Continue While
      End If
      If c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
        Dim depth As Integer = 1 : i += 2
        While i < n AndAlso depth > 0
          If sql(i) = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
            depth += 1 : i += 2
          ElseIf sql(i) = "*"c AndAlso i + 1 < n AndAlso sql(i + 1) = "/"c Then
            depth -= 1 : i += 2
          Else
            i += 1
          End If
        End While
        Continue While
      End If
      Dim t As New Token With {.Pos = i}
      If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c Then
        i += 1 : t.IsUnicode = True : c = "'"c
      End If
      ' An unclosed quote is not an error in this stub: the string simply runs to the end of the
      ' batch. SQL Server rejects such a batch with an unclosed quotation mark error. The [ and "
      ' branches below behave the same way.
      If c = "'"c Then
        Dim sb As New StringBuilder() : i += 1
        While i < n
          If sql(i) = "'"c Then
            If i + 1 < n AndAlso sql(i + 1) = "'"c Then
              sb.Append("'"c) : i += 2 : Continue While
            End If
            Exit While
          End If
          sb.Append(sql(i)) : i += 1
        End While
        i += 1
        t.Kind = TK.Str : t.Text = sb.ToString()
      ElseIf c = "["c Then
        Dim sb As New StringBuilder() : i += 1
        While i < n
          If sql(i) = "]"c Then
            If i + 1 < n AndAlso sql(i + 1) = "]"c Then
              sb.Append("]"c) : i += 2 : Continue While
            End If
            Exit While
          End If
          sb.Append(sql(i)) : i += 1
        End While
        i += 1
        t.Kind = TK.QIdent : t.Text = sb.ToString()
      ElseIf c = """"c Then
        Dim sb As New StringBuilder() : i += 1
        While i < n
          If sql(i) = """"c Then
            If i + 1 < n AndAlso sql(i + 1) = """"c Then
              sb.Append(""""c) : i += 2 : Continue While
            End If
            Exit While
          End If
          sb.Append(sql(i)) : i += 1
        End While
        i += 1
        t.Kind = TK.QIdent : t.Text = sb.ToString()
      ElseIf c = "0"c AndAlso i + 1 < n AndAlso (sql(i + 1) = "x"c OrElse sql(i + 1) = "X"c) Then
        Dim s As Integer = i + 2 : i += 2
        While i < n AndAlso Uri.IsHexDigit(sql(i)) : i += 1 : End While
        t.Kind = TK.Bin : t.Text = sql.Substring(s, i - s)
      ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
        Dim s As Integer = i
        While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
        If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(sql(i + 1)) OrElse ((sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) AndAlso i + 2 < n AndAlso Char.IsDigit(sql(i + 2)))) Then
          i += 2
          While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
        End If
        t.Kind = TK.Num : t.Text = sql.Substring(s, i - s)
      ElseIf c = "@"c OrElse c = "#"c OrElse c = "_"c OrElse Char.IsLetter(c) Then
        Dim s As Integer = i
        Dim sys As Boolean = c = "@"c AndAlso i + 1 < n AndAlso sql(i + 1) = "@"c
        i += If(sys, 2, 1)
        While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c OrElse sql(i) = "@"c OrElse sql(i) = "#"c OrElse sql(i) = "$"c)
          i += 1
        End While
        t.Text = sql.Substring(s, i - s)
        t.Kind = If(sys, TK.SysVar, If(c = "@"c, TK.Var, TK.Ident))
      Else
        t.Kind = TK.Op
        Dim two As String = If(i + 1 < n, sql.Substring(i, 2), "")
        If Ops.Contains(two) Then
          t.Text = two : i += 2
        Else
          t.Text = c.ToString() : i += 1
        End If
      End If
      t.EndPos = i
      list.Add(t)
    End While
    list.Add(New Token With {.Kind = TK.EOF, .Text = "", .Pos = n, .EndPos = n})
    Return list
  End Function
End Module
