' Stand-in SQL Server (part of stubs/SqlServer): T-SQL built-in functions, value conversion and
' the TSQL collation (case-insensitive, trailing spaces ignored), registered on each SQLite
' connection. Dates travel as text in one canonical form, yyyy-MM-dd HH:mm:ss.fff, so that they
' sort and compare correctly in SQLite.

Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>
''' Emulates T-SQL scalar functions inside SQLite. Register adds the collation and the functions to
''' one connection. Arguments are read through the shared converters ToDt, ToDbl and Str, and
''' CONVERT/CAST goes through ConvertTo, which picks its case from the type class and base type that
''' Translator reports. Date results are written back through DtText, so IsCanonDt recognizes a date
''' passed from one function to the next. Conversion failures raise SqlError with SQL Server's error
''' number.
''' </summary>
Public Module TV
  Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
  Public Const DtFmt As String = "yyyy-MM-dd HH:mm:ss.fff"
  Private ReadOnly Base1900 As New DateTime(1900, 1, 1)

  Public Function IsNull(v As Object) As Boolean
    Return v Is Nothing OrElse TypeOf v Is DBNull
  End Function

  Public Function DtText(d As DateTime) As String
    Return d.ToString(DtFmt, Inv)
  End Function

  Private ReadOnly Canon As New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$", RegexOptions.Compiled)
  Public Function IsCanonDt(s As String) As Boolean
    Return s IsNot Nothing AndAlso s.Length = 23 AndAlso Canon.IsMatch(s)
  End Function

  ' reads a date from text (T-SQL formats, month first where ambiguous) or a number of days since 1900
  Public Function ToDt(v As Object, Optional style As Integer = 0) As DateTime?
    If IsNull(v) Then Return Nothing
    If TypeOf v Is DateTime Then Return CDate(v)
    If TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal Then
      Return Base1900.AddDays(Convert.ToDouble(v))
    End If
    Dim s = Convert.ToString(v, Inv).Trim()
    If s = "" Then Return Base1900
    Dim d As DateTime
    If IsCanonDt(s) AndAlso DateTime.TryParseExact(s, DtFmt, Inv, DateTimeStyles.None, d) Then Return d
    Dim fmts As String() = Nothing
    Select Case style
      Case 103, 3 : fmts = {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yy", "dd/MM/yyyy HH:mm:ss", "d/M/yyyy H:mm:ss", "dd/MM/yyyy HH:mm"}
      Case 104, 4 : fmts = {"dd.MM.yyyy", "d.M.yyyy", "dd.MM.yy"}
      Case 105, 5 : fmts = {"dd-MM-yyyy", "d-M-yyyy", "dd-MM-yy"}
      Case 112 : fmts = {"yyyyMMdd"}
      Case 111 : fmts = {"yyyy/MM/dd"}
    End Select
    If fmts IsNot Nothing AndAlso DateTime.TryParseExact(s, fmts, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
    Dim iso As String() = {"yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss.ff", "yyyy-MM-dd HH:mm:ss.f", "yyyy-MM-dd HH:mm",
                           "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-ddTHH:mm:ss.fffffff", "yyyy-MM-dd HH:mm:ss.fffffff", "yyyyMMdd", "yyyyMMdd HH:mm:ss",
                           "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss", "dd MMM yyyy", "dd MMM yyyy HH:mm:ss", "MMM dd yyyy", "MMM d yyyy h:mmtt", "MMM dd yyyy h:mmtt", "MMM d yyyy hh:mmtt", "HH:mm:ss", "HH:mm", "HH:mm:ss.fff"}
    If DateTime.TryParseExact(s, iso, Inv, DateTimeStyles.AllowWhiteSpaces Or DateTimeStyles.NoCurrentDateDefault, d) Then
      If d.Year = 1 Then d = Base1900.Add(d.TimeOfDay)
      Return d
    End If
    If DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
    Return Nothing
  End Function

  Public Function ToDbl(v As Object) As Double?
    If IsNull(v) Then Return Nothing
    If TypeOf v Is Long Then Return CLng(v)
    If TypeOf v Is Double Then Return CDbl(v)
    If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
    If TypeOf v Is Byte() Then Return Nothing
    Dim s = Convert.ToString(v, Inv).Trim()
    Dim d As Double
    If Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, Inv, d) Then Return d
    If s.StartsWith("$") AndAlso Double.TryParse(s.Substring(1), NumberStyles.Float, Inv, d) Then Return d
    Return Nothing
  End Function

  Public Function Str(v As Object) As String
    If IsNull(v) Then Return Nothing
    If TypeOf v Is Double Then
      Dim d = CDbl(v)
      If Math.Abs(d) < 1.0E+15 Then Return CDec(d).ToString(Inv)
      Return d.ToString("R", Inv)
    End If
    If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(v, Byte()))
    Return Convert.ToString(v, Inv)
  End Function

  Private Function Num(d As Double) As Object
    If d = Math.Floor(d) AndAlso Math.Abs(d) < 9.0E+18 Then Return CLng(d)
    Return d
  End Function

  ' CONVERT / CAST to a T-SQL type
  Public Function ConvertTo(v As Object, typeName As String, Optional style As Integer = 0) As Object
    If IsNull(v) Then Return Nothing
    Dim cls = Translator.TypeClass(typeName)
    Dim b = Translator.BaseType(typeName)
    Select Case cls
      Case "int"
        If TypeOf v Is Long Then Return v
        If TypeOf v Is Double Then Return CLng(Math.Truncate(CDbl(v)))
        Dim s = Str(v).Trim()
        If s = "" Then Return 0L ' as SQL Server: CONVERT(int, '') is 0
        Dim l As Long
        If Long.TryParse(s, NumberStyles.AllowLeadingSign Or NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite, Inv, l) Then Return l
        Dim dd = ToDbl(s)
        If dd.HasValue AndAlso Not s.Contains(".") AndAlso Not s.ToLower().Contains("e") Then Return CLng(dd.Value)
        ' A date string is turned into a floored day count here. SQL Server rounds when it
        ' converts a datetime to int, so a time after noon gives the next day there.
        If IsCanonDt(s) Then Return CLng(Math.Floor((ToDt(s).Value - Base1900).TotalDays))
        If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
        If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0L
        Throw New SqlError(245, "Conversion failed when converting the varchar value '" & s & "' to data type " & b & ".")
      Case "bit"
        Dim s = Str(v).Trim()
        If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
        If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0L
        Dim d = ToDbl(v)
        If Not d.HasValue Then Throw New SqlError(245, "Conversion failed when converting the varchar value '" & s & "' to data type bit.")
        Return If(d.Value <> 0, 1L, 0L)
      Case "dec"
        Dim d = ToDbl(v)
        If Not d.HasValue Then
          If IsCanonDt(Str(v)) Then Return (ToDt(v).Value - Base1900).TotalDays
          Throw New SqlError(8114, "Error converting data type varchar to " & b & ".")
        End If
        If b = "float" OrElse b = "real" Then Return d.Value
        Dim sc = Translator.Scale(typeName)
        If b = "money" OrElse b = "smallmoney" Then sc = 4
        Dim r = Math.Round(CDec(d.Value), sc, MidpointRounding.AwayFromZero)
        If sc = 0 Then Return CLng(r)
        Return CDbl(r)
      Case "dt"
        Dim d = ToDt(v, style)
        If Not d.HasValue Then Throw New SqlError(241, "Conversion failed when converting date and/or time from character string.")
        If b = "date" Then Return DtText(d.Value.Date)
        If b = "smalldatetime" Then Return DtText(New DateTime(d.Value.Year, d.Value.Month, d.Value.Day, d.Value.Hour, d.Value.Minute, 0).AddMinutes(If(d.Value.Second >= 30, 1, 0)))
        Return DtText(d.Value)
      Case "time"
        Dim d = ToDt(v, style)
        If Not d.HasValue Then Throw New SqlError(241, "Conversion failed when converting date and/or time from character string.")
        Return d.Value.ToString("HH:mm:ss.fff", Inv)
      Case "str"
        Dim s As String
        Dim txt = Str(v)
        If (IsCanonDt(txt) OrElse TypeOf v Is DateTime) AndAlso (style <> 0 OrElse True) Then
          s = FormatDt(ToDt(v).Value, style)
        Else
          s = txt
        End If
        Dim len = Length(typeName)
        ' A char or nchar target with no length gets 1 here. SQL Server's CAST and CONVERT default
        ' a missing length to 30 for char as well, and keep 1 only for declarations.
        If len = 0 AndAlso Not typeName.Contains("(") Then len = If(b = "char" OrElse b = "nchar", 1, 30)
        If len > 0 AndAlso s.Length > len Then s = s.Substring(0, len)
        If (b = "char" OrElse b = "nchar") AndAlso len > 0 AndAlso s.Length < len Then s = s.PadRight(len)
        Return s
      Case "guid"
        Dim g As Guid
        If TypeOf v Is Byte() AndAlso DirectCast(v, Byte()).Length = 16 Then Return New Guid(DirectCast(v, Byte())).ToString().ToUpperInvariant()
        If Guid.TryParse(Str(v), g) Then Return g.ToString().ToUpperInvariant()
        Throw New SqlError(8169, "Conversion failed when converting from a character string to uniqueidentifier.")
      Case "bin"
        If TypeOf v Is Byte() Then Return v
        If TypeOf v Is Long Then Return BitConverter.GetBytes(CInt(v)).Reverse().ToArray()
        ' Text becomes UTF-8 bytes whatever its source type. SQL Server converts nvarchar text to
        ' binary as UTF-16 bytes.
        Return Encoding.UTF8.GetBytes(Str(v))
    End Select
    Return v
  End Function

  Public Function Length(typeName As String) As Integer
    Dim k = typeName.IndexOf("("c)
    If k < 0 Then Return 0
    Dim inner = typeName.Substring(k + 1).TrimEnd(")"c)
    If inner.StartsWith("max") Then Return -1
    Return CInt(Val(inner))
  End Function

  Private ReadOnly Mon As String() = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
  Public Function FormatDt(d As DateTime, style As Integer) As String
    Dim ampm = d.ToString("h:mmtt", Inv)
    Select Case style
      Case 0, 100 : Return Mon(d.Month - 1) & " " & d.Day.ToString().PadLeft(2) & " " & d.Year & " " & ampm.PadLeft(7)
      Case 1 : Return d.ToString("MM/dd/yy", Inv)
      Case 101 : Return d.ToString("MM/dd/yyyy", Inv)
      Case 2 : Return d.ToString("yy.MM.dd", Inv)
      Case 102 : Return d.ToString("yyyy.MM.dd", Inv)
      Case 3 : Return d.ToString("dd/MM/yy", Inv)
      Case 103 : Return d.ToString("dd/MM/yyyy", Inv)
      Case 4 : Return d.ToString("dd.MM.yy", Inv)
      Case 104 : Return d.ToString("dd.MM.yyyy", Inv)
      Case 5 : Return d.ToString("dd-MM-yy", Inv)
      Case 105 : Return d.ToString("dd-MM-yyyy", Inv)
      Case 6 : Return d.ToString("dd ", Inv) & Mon(d.Month - 1) & d.ToString(" yy", Inv)
      Case 106 : Return d.ToString("dd ", Inv) & Mon(d.Month - 1) & d.ToString(" yyyy", Inv)
      Case 7 : Return Mon(d.Month - 1) & d.ToString(" dd, yy", Inv)
      Case 107 : Return Mon(d.Month - 1) & d.ToString(" dd, yyyy", Inv)
      Case 8, 108, 24 : Return d.ToString("HH:mm:ss", Inv)
      Case 9, 109 : Return Mon(d.Month - 1) & " " & d.Day.ToString().PadLeft(2) & " " & d.Year & " " & d.ToString("h:mm:ss.ffftt", Inv).PadLeft(14)
      Case 10 : Return d.ToString("MM-dd-yy", Inv)
      Case 110 : Return d.ToString("MM-dd-yyyy", Inv)
      Case 11 : Return d.ToString("yy/MM/dd", Inv)
      Case 111 : Return d.ToString("yyyy/MM/dd", Inv)
      Case 12 : Return d.ToString("yyMMdd", Inv)
      Case 112 : Return d.ToString("yyyyMMdd", Inv)
      Case 13, 113 : Return d.ToString("dd ", Inv) & Mon(d.Month - 1) & d.ToString(" yyyy HH:mm:ss.fff", Inv)
      Case 14, 114 : Return d.ToString("HH:mm:ss.fff", Inv)
      Case 20, 120 : Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
      Case 21, 121, 25 : Return d.ToString(DtFmt, Inv)
      Case 23 : Return d.ToString("yyyy-MM-dd", Inv)
      Case 126, 127 : Return d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv)
      Case 130, 131 : Return d.ToString("dd/MM/yyyy HH:mm:ss.ffftt", Inv)
    End Select
    Return d.ToString(DtFmt, Inv)
  End Function

  ' ---------- date parts
  Private Function Part(p As String) As String
    Select Case p.ToLowerInvariant()
      Case "year", "yy", "yyyy" : Return "year"
      Case "quarter", "qq", "q" : Return "quarter"
      Case "month", "mm", "m" : Return "month"
      Case "dayofyear", "dy", "y" : Return "dayofyear"
      Case "day", "dd", "d" : Return "day"
      Case "week", "wk", "ww" : Return "week"
      Case "weekday", "dw", "w" : Return "weekday"
      Case "hour", "hh" : Return "hour"
      Case "minute", "mi", "n" : Return "minute"
      Case "second", "ss", "s" : Return "second"
      Case "millisecond", "ms" : Return "millisecond"
      Case "iso_week", "isowk", "isoww" : Return "iso_week"
    End Select
    Throw New SqlError(155, "'" & p & "' is not a recognized datepart option.")
  End Function

  Public Function DateAdd(p As String, n As Double, d As DateTime) As DateTime
    Dim k = CInt(Math.Truncate(n))
    Select Case Part(p)
      Case "year" : Return d.AddYears(k)
      Case "quarter" : Return d.AddMonths(3 * k)
      Case "month" : Return d.AddMonths(k)
      Case "day", "dayofyear", "weekday" : Return d.AddDays(k)
      Case "week" : Return d.AddDays(7 * k)
      Case "hour" : Return d.AddHours(k)
      Case "minute" : Return d.AddMinutes(k)
      Case "second" : Return d.AddSeconds(k)
      Case Else : Return d.AddMilliseconds(k)
    End Select
  End Function

  Public Function DateDiff(p As String, a As DateTime, b As DateTime) As Long
    Select Case Part(p)
      Case "year" : Return b.Year - a.Year
      Case "quarter" : Return (b.Year - a.Year) * 4 + (b.Month - 1) \ 3 - (a.Month - 1) \ 3
      Case "month" : Return (b.Year - a.Year) * 12 + b.Month - a.Month
      Case "day", "dayofyear", "weekday" : Return CLng((b.Date - a.Date).TotalDays)
      Case "week" : Return CLng((b.Date.AddDays(-CInt(b.DayOfWeek)) - a.Date.AddDays(-CInt(a.DayOfWeek))).TotalDays) \ 7
      Case "hour" : Return CLng((Trunc(b, TimeSpan.TicksPerHour) - Trunc(a, TimeSpan.TicksPerHour)).TotalHours)
      Case "minute" : Return CLng((Trunc(b, TimeSpan.TicksPerMinute) - Trunc(a, TimeSpan.TicksPerMinute)).TotalMinutes)
      Case "second" : Return CLng((Trunc(b, TimeSpan.TicksPerSecond) - Trunc(a, TimeSpan.TicksPerSecond)).TotalSeconds)
      Case Else : Return CLng((b - a).TotalMilliseconds)
    End Select
  End Function
  Private Function Trunc(d As DateTime, ticks As Long) As DateTime
    Return New DateTime(d.Ticks - d.Ticks Mod ticks)
  End Function

  Public Function DatePart(p As String, d As DateTime) As Long
    Select Case Part(p)
      Case "year" : Return d.Year
      Case "quarter" : Return (d.Month - 1) \ 3 + 1
      Case "month" : Return d.Month
      Case "dayofyear" : Return d.DayOfYear
      Case "day" : Return d.Day
      Case "week"
        Dim jan1 As New DateTime(d.Year, 1, 1)
        Return (d.DayOfYear - 1 + CInt(jan1.DayOfWeek)) \ 7 + 1
      Case "iso_week" : Return ISOWeek.GetWeekOfYear(d)
      Case "weekday" : Return CInt(d.DayOfWeek) + 1
      Case "hour" : Return d.Hour
      Case "minute" : Return d.Minute
      Case "second" : Return d.Second
      Case Else : Return d.Millisecond
    End Select
  End Function

  ' ---------- LIKE with T-SQL patterns (% _ [abc] [^abc]), case-insensitive
  Private ReadOnly LikeCache As New Concurrent.ConcurrentDictionary(Of String, Regex)
  Public Function LikeRegex(pattern As String, esc As String) As Regex
    Return LikeCache.GetOrAdd(pattern & ChrW(0) & esc, Function(k)
      Dim sb As New StringBuilder("^")
      Dim i = 0
      While i < pattern.Length
        Dim c = pattern(i)
        If esc IsNot Nothing AndAlso esc.Length > 0 AndAlso c = esc(0) AndAlso i + 1 < pattern.Length Then
          sb.Append(Regex.Escape(pattern(i + 1).ToString())) : i += 2 : Continue While
        End If
        Select Case c
          Case "%"c : sb.Append(".*")
          Case "_"c : sb.Append(".")
          Case "["c
            Dim j = pattern.IndexOf("]"c, i + 1)
            If j < 0 Then
              sb.Append("\[")
            Else
              Dim body = pattern.Substring(i + 1, j - i - 1)
              Dim neg = body.StartsWith("^")
              If neg Then body = body.Substring(1)
              sb.Append("[" & If(neg, "^", "") & body.Replace("\", "\\").Replace("[", "\[") & "]")
              i = j
            End If
          Case Else : sb.Append(Regex.Escape(c.ToString()))
        End Select
        i += 1
      End While
      sb.Append("$")
      Return New Regex(sb.ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
    End Function)
  End Function

  Public Function CompareT(a As String, b As String) As Integer
    Return String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase)
  End Function

  Private Function Dt(v As Object) As DateTime?
    Dim d = ToDt(v)
    If Not d.HasValue AndAlso Not IsNull(v) Then Throw New SqlError(241, "Conversion failed when converting date and/or time from character string.")
    Return d
  End Function
  Private Function I(v As Object) As Integer
    Return CInt(Math.Truncate(ToDbl(v).GetValueOrDefault()))
  End Function

  ' ---------- registration on a connection
  Public Sub Register(c As SqliteConnection)
    c.CreateCollation("TSQL", Function(a As String, b As String) CompareT(a, b))
    c.CreateFunction("like", Function(p As Object, v As Object) As Object
                               If IsNull(p) OrElse IsNull(v) Then Return Nothing
                               Return If(LikeRegex(Str(p), Nothing).IsMatch(Str(v)), 1L, 0L)
                             End Function, True)
    c.CreateFunction("like", Function(p As Object, v As Object, e As Object) As Object
                               If IsNull(p) OrElse IsNull(v) Then Return Nothing
                               Return If(LikeRegex(Str(p), Str(e)).IsMatch(Str(v)), 1L, 0L)
                             End Function, True)
    c.CreateFunction("tadd", Function(a As Object, b As Object) As Object
                               If IsNull(a) OrElse IsNull(b) Then Return Nothing
                               Dim sa = TypeOf a Is String, sb = TypeOf b Is String
                               If sa AndAlso sb Then Return CStr(a) & CStr(b)
                               If sa AndAlso IsCanonDt(CStr(a)) Then Return DtText(ToDt(a).Value.AddDays(ToDbl(b).GetValueOrDefault()))
                               If sb AndAlso IsCanonDt(CStr(b)) Then Return DtText(ToDt(b).Value.AddDays(ToDbl(a).GetValueOrDefault()))
                               Dim da = ToDbl(a), db = ToDbl(b)
                               If Not da.HasValue OrElse Not db.HasValue Then Return Str(a) & Str(b)
                               If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
                               If (TypeOf a Is Long OrElse TypeOf b Is Long) AndAlso (sa OrElse sb) Then Return Num(da.Value + db.Value)
                               Return da.Value + db.Value
                             End Function, True)
    c.CreateFunction("tsub", Function(a As Object, b As Object) As Object
                               If IsNull(a) OrElse IsNull(b) Then Return Nothing
                               If TypeOf a Is String AndAlso IsCanonDt(CStr(a)) Then
                                 If TypeOf b Is String AndAlso IsCanonDt(CStr(b)) Then Return (ToDt(a).Value - ToDt(b).Value).TotalDays
                                 Return DtText(ToDt(a).Value.AddDays(-ToDbl(b).GetValueOrDefault()))
                               End If
                               If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) - CLng(b)
                               Return ToDbl(a).GetValueOrDefault() - ToDbl(b).GetValueOrDefault()
                             End Function, True)
    c.CreateFunction("tdt", Function(v As Object) As Object
                              If IsNull(v) Then Return Nothing
                              If TypeOf v Is String AndAlso IsCanonDt(CStr(v)) Then Return v
                              Dim d = ToDt(v)
                              Return If(d.HasValue, CObj(DtText(d.Value)), v)
                            End Function, True)
    c.CreateFunction("tbit", Function(v As Object) As Object
                               If IsNull(v) Then Return Nothing
                               If TypeOf v Is String Then
                                 If CStr(v).Trim().Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
                                 If CStr(v).Trim().Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0L
                               End If
                               Return v
                             End Function, True)
    c.CreateFunction("tconvert", Function(v As Object, t As String) ConvertTo(v, t), True)
    c.CreateFunction("tconvert", Function(v As Object, t As String, st As Object) ConvertTo(v, t, I(st)), True)
    ' The time keeps whole milliseconds. SQL Server's datetime rounds to increments of .000, .003
    ' or .007 seconds.
    c.CreateFunction("tgetdate", Function() DtText(DateTime.Now), False)
    c.CreateFunction("tgetutcdate", Function() DtText(DateTime.UtcNow), False)
    c.CreateFunction("tnewid", Function() Guid.NewGuid().ToString().ToUpperInvariant(), False)
    c.CreateFunction("tlen", Function(v As Object) As Object
                               If IsNull(v) Then Return Nothing
                               Return CLng(Str(v).TrimEnd(" "c).Length)
                             End Function, True)
    c.CreateFunction("tdatalength", Function(v As Object) As Object
                                      If IsNull(v) Then Return Nothing
                                      If TypeOf v Is Byte() Then Return CLng(DirectCast(v, Byte()).Length)
                                      ' Every integer reports 4 bytes, as an int does in SQL
                                      ' Server, which reports 8 for a bigint.
                                      If TypeOf v Is Long Then Return 4L
                                      If TypeOf v Is Double Then Return 8L
                                      ' Text reports its character count. SQL Server reports two
                                      ' bytes per character for nvarchar values.
                                      Return CLng(Str(v).Length)
                                    End Function, True)
    c.CreateFunction("tleft", Function(v As Object, n As Object) As Object
                                If IsNull(v) OrElse IsNull(n) Then Return Nothing
                                Dim s = Str(v)
                                Return s.Substring(0, Math.Max(0, Math.Min(I(n), s.Length)))
                              End Function, True)
    c.CreateFunction("tright", Function(v As Object, n As Object) As Object
                                 If IsNull(v) OrElse IsNull(n) Then Return Nothing
                                 Dim s = Str(v)
                                 Dim k = Math.Max(0, Math.Min(I(n), s.Length))
                                 Return s.Substring(s.Length - k)
                               End Function, True)
    c.CreateFunction("tsubstring", Function(v As Object, st As Object, n As Object) As Object
                                     If IsNull(v) OrElse IsNull(st) OrElse IsNull(n) Then Return Nothing
                                     If TypeOf v Is Byte() Then
                                       Return DirectCast(v, Byte()).Skip(Math.Max(0, I(st) - 1)).Take(I(n)).ToArray()
                                     End If
                                     Dim s = Str(v)
                                     Dim a = I(st), e = a + I(n)
                                     a = Math.Max(a, 1) : e = Math.Min(e, s.Length + 1)
                                     If e <= a OrElse a > s.Length Then Return ""
                                     Return s.Substring(a - 1, e - a)
                                   End Function, True)
    Dim charindex = Function(f As Object, v As Object, st As Object) As Object
                      If IsNull(f) OrElse IsNull(v) Then Return Nothing
                      Dim s = Str(v), x = Str(f)
                      Dim from = Math.Max(0, If(IsNull(st), 0, I(st) - 1))
                      If from > s.Length Then Return 0L
                      If x = "" Then Return 0L
                      Return CLng(s.IndexOf(x, from, StringComparison.OrdinalIgnoreCase) + 1)
                    End Function
    c.CreateFunction("tcharindex", Function(f As Object, v As Object) charindex(f, v, Nothing), True)
    c.CreateFunction("tcharindex", charindex, True)
    c.CreateFunction("tpatindex", Function(p As Object, v As Object) As Object
                                    If IsNull(p) OrElse IsNull(v) Then Return Nothing
                                    Dim pat = Str(p)
                                    ' This stub strips % from both ends and lets the match start
                                    ' anywhere, so a pattern such as 'b_' matches inside 'abc'.
                                    ' SQL Server anchors a pattern that lacks a leading or
                                    ' trailing % at that end of the string. The rebuilt regex also
                                    ' drops Singleline, so _ and % do not match a newline here,
                                    ' while in SQL Server they match any character.
                                    Dim rx = LikeRegex(pat.TrimStart("%"c).TrimEnd("%"c), Nothing)
                                    Dim inner = New Regex(rx.ToString().TrimStart("^"c).TrimEnd("$"c), RegexOptions.IgnoreCase)
                                    Dim m = inner.Match(Str(v))
                                    Return If(m.Success, CLng(m.Index + 1), 0L)
                                  End Function, True)
    c.CreateFunction("treplace", Function(v As Object, a As Object, b As Object) As Object
                                   If IsNull(v) OrElse IsNull(a) OrElse IsNull(b) Then Return Nothing
                                   If Str(a) = "" Then Return Str(v)
                                   Return Str(v).Replace(Str(a), Str(b), StringComparison.OrdinalIgnoreCase)
                                 End Function, True)
    c.CreateFunction("tupper", Function(v As Object) If(IsNull(v), Nothing, Str(v).ToUpperInvariant()), True)
    c.CreateFunction("tlower", Function(v As Object) If(IsNull(v), Nothing, Str(v).ToLowerInvariant()), True)
    Dim round = Function(v As Object, n As Object, f As Object) As Object
                  If IsNull(v) OrElse IsNull(n) Then Return Nothing
                  Dim d = ToDbl(v)
                  If Not d.HasValue Then Return Nothing
                  Dim k = I(n)
                  Dim m = CDec(d.Value)
                  Dim p = CDec(Math.Pow(10, k))
                  Dim r As Decimal
                  If Not IsNull(f) AndAlso I(f) <> 0 Then
                    r = Math.Truncate(m * p) / p
                  Else
                    r = Math.Round(m * p, MidpointRounding.AwayFromZero) / p
                  End If
                  If TypeOf v Is Long Then Return CLng(r)
                  Return CDbl(r)
                End Function
    c.CreateFunction("tround", Function(v As Object, n As Object) round(v, n, Nothing), True)
    c.CreateFunction("tround", round, True)
    c.CreateFunction("tceiling", Function(v As Object) As Object
                                   If IsNull(v) Then Return Nothing
                                   If TypeOf v Is Long Then Return v
                                   Return Num(Math.Ceiling(ToDbl(v).GetValueOrDefault()))
                                 End Function, True)
    c.CreateFunction("tfloor", Function(v As Object) As Object
                                 If IsNull(v) Then Return Nothing
                                 If TypeOf v Is Long Then Return v
                                 Return Num(Math.Floor(ToDbl(v).GetValueOrDefault()))
                               End Function, True)
    c.CreateFunction("tdateadd", Function(p As String, n As Object, d As Object) As Object
                                   If IsNull(n) OrElse IsNull(d) Then Return Nothing
                                   Return DtText(DateAdd(p, ToDbl(n).GetValueOrDefault(), Dt(d).Value))
                                 End Function, True)
    c.CreateFunction("tdatediff", Function(p As String, a As Object, b As Object) As Object
                                    If IsNull(a) OrElse IsNull(b) Then Return Nothing
                                    Return DateDiff(p, Dt(a).Value, Dt(b).Value)
                                  End Function, True)
    c.CreateFunction("tdatepart", Function(p As String, d As Object) As Object
                                    If IsNull(d) Then Return Nothing
                                    Return DatePart(p, Dt(d).Value)
                                  End Function, True)
    c.CreateFunction("tdatename", Function(p As String, d As Object) As Object
                                    If IsNull(d) Then Return Nothing
                                    Dim x = Dt(d).Value
                                    Select Case Part(p)
                                      Case "month" : Return x.ToString("MMMM", Inv)
                                      Case "weekday" : Return x.ToString("dddd", Inv)
                                    End Select
                                    Return DatePart(p, x).ToString(Inv)
                                  End Function, True)
    c.CreateFunction("teomonth", Function(d As Object) As Object
                                   If IsNull(d) Then Return Nothing
                                   Dim x = Dt(d).Value
                                   Return DtText(New DateTime(x.Year, x.Month, DateTime.DaysInMonth(x.Year, x.Month)))
                                 End Function, True)
    c.CreateFunction("tdatefromparts", Function(y As Object, m As Object, d As Object) As Object
                                         If IsNull(y) OrElse IsNull(m) OrElse IsNull(d) Then Return Nothing
                                         Return DtText(New DateTime(I(y), I(m), I(d)))
                                       End Function, True)
    c.CreateFunction("tisdate", Function(v As Object) If(Not IsNull(v) AndAlso TypeOf v Is String AndAlso ToDt(v).HasValue, 1L, 0L), True)
    c.CreateFunction("tisnumeric", Function(v As Object) If(Not IsNull(v) AndAlso ToDbl(v).HasValue, 1L, 0L), True)
    c.CreateFunction("tconcat", Function(args As Object()) String.Concat(args.Select(Function(a) If(IsNull(a), "", Str(a)))), True)
    c.CreateFunction("tconcat_ws", Function(args As Object()) String.Join(Str(args(0)), args.Skip(1).Where(Function(a) Not IsNull(a)).Select(Function(a) Str(a))), True)
    c.CreateFunction("tstr", Function(args As Object()) As Object
                               If IsNull(args(0)) Then Return Nothing
                               Dim len = If(args.Length > 1, I(args(1)), 10)
                               Dim dec = If(args.Length > 2, I(args(2)), 0)
                               Dim s = Math.Round(ToDbl(args(0)).GetValueOrDefault(), dec, MidpointRounding.AwayFromZero).ToString("F" & dec, Inv)
                               If s.Length > len Then Return New String("*"c, len)
                               Return s.PadLeft(len)
                             End Function, True)
    c.CreateFunction("tspace", Function(n As Object) If(IsNull(n), Nothing, New String(" "c, Math.Max(0, I(n)))), True)
    c.CreateFunction("treplicate", Function(v As Object, n As Object) As Object
                                     If IsNull(v) OrElse IsNull(n) Then Return Nothing
                                     Return String.Concat(Enumerable.Repeat(Str(v), Math.Max(0, I(n))))
                                   End Function, True)
    c.CreateFunction("treverse", Function(v As Object) If(IsNull(v), Nothing, New String(Str(v).Reverse().ToArray())), True)
    c.CreateFunction("tstuff", Function(v As Object, st As Object, n As Object, ins As Object) As Object
                                 If IsNull(v) OrElse IsNull(st) OrElse IsNull(n) Then Return Nothing
                                 Dim s = Str(v)
                                 Dim a = I(st)
                                 If a < 1 OrElse a > s.Length Then Return Nothing
                                 Dim k = Math.Min(I(n), s.Length - a + 1)
                                 Return s.Substring(0, a - 1) & If(IsNull(ins), "", Str(ins)) & s.Substring(a - 1 + k)
                               End Function, True)
    ' This stub brackets input of any length. SQL Server's QUOTENAME returns NULL for input longer
    ' than 128 characters.
    c.CreateFunction("tquotename", Function(v As Object) If(IsNull(v), Nothing, "[" & Str(v).Replace("]", "]]") & "]"), True)
    Dim fmt = Function(v As Object, f As Object, cul As Object) As Object
                If IsNull(v) OrElse IsNull(f) Then Return Nothing
                ' A missing culture means en-US here. SQL Server's FORMAT uses the language of the
                ' current session instead.
                Dim ci = If(IsNull(cul), CultureInfo.GetCultureInfo("en-US"), CultureInfo.GetCultureInfo(Str(cul)))
                If TypeOf v Is String AndAlso IsCanonDt(CStr(v)) Then Return ToDt(v).Value.ToString(Str(f), ci)
                If TypeOf v Is Long Then Return CLng(v).ToString(Str(f), ci)
                Dim d = ToDbl(v)
                If d.HasValue Then Return CDec(d.Value).ToString(Str(f), ci)
                Return Str(v)
              End Function
    c.CreateFunction("tformat", Function(v As Object, f As Object) fmt(v, f, Nothing), True)
    c.CreateFunction("tformat", fmt, True)
  End Sub
End Module
