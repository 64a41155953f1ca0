' Stand-in SQL Server (part of stubs/SqlServer): the TDS 7.4 protocol as SqlClient speaks it.
' PRELOGIN (no encryption), LOGIN7 (any SQL login), SQL batches, RPC (procedures by name,
' sp_executesql, output parameters, return status), transaction-manager requests, and result
' sets, row counts and errors as tokens.

Imports System.Net.Sockets
Imports System.Numerics

Public Enum TdsKind
  TinyInt
  SmallInt
  Int
  BigInt
  Bit
  Float
  Money
  Dec
  DateTime
  [Date]
  Time
  NVarChar
  VarBinary
  Guid
End Enum

Public Class TdsCol
  Public Kind As TdsKind
  Public Scale As Integer
  Public IsMax As Boolean
  Public SqlName As String
End Class

' decides the wire type of a column from its T-SQL type (when known) and its values
Public Module Typing
  Private Function Col(k As TdsKind, name As String, Optional scale As Integer = 0) As TdsCol
    Return New TdsCol With {.Kind = k, .SqlName = name, .Scale = scale}
  End Function

  Public Function Resolve(typeName As String, rows As List(Of Object()), idx As Integer) As TdsCol
    Dim vals = rows.Select(Function(r) r(idx)).Where(Function(v) v IsNot Nothing).ToList()
    Dim c = FromType(typeName, vals)
    If c Is Nothing Then c = FromValues(vals)
    If c.Kind = TdsKind.NVarChar AndAlso vals.Any(Function(v) TV.Str(v).Length > 4000) Then c.IsMax = True
    Return c
  End Function

  Private Function FromType(t As String, vals As List(Of Object)) As TdsCol
    If t Is Nothing Then Return Nothing
    Dim b = Translator.BaseType(t)
    Select Case Translator.TypeClass(t)
      Case "int"
        If Not vals.All(Function(v) TypeOf v Is Long OrElse (TypeOf v Is Double AndAlso CDbl(v) = Math.Floor(CDbl(v)) AndAlso Math.Abs(CDbl(v)) < 9.0E+18) OrElse (TypeOf v Is String AndAlso Long.TryParse(CStr(v), Nothing))) Then Return Nothing
        Dim big = vals.Any(Function(v) Math.Abs(Convert.ToDouble(v, TV.Inv)) > Integer.MaxValue)
        If b = "bigint" OrElse big Then Return Col(TdsKind.BigInt, "bigint")
        If b = "smallint" Then Return Col(TdsKind.SmallInt, "smallint")
        If b = "tinyint" Then Return Col(TdsKind.TinyInt, "tinyint")
        Return Col(TdsKind.Int, "int")
      Case "bit"
        If Not vals.All(Function(v) TV.ToDbl(v).HasValue OrElse TV.Str(v).Trim().ToLowerInvariant() = "true" OrElse TV.Str(v).Trim().ToLowerInvariant() = "false") Then Return Nothing
        Return Col(TdsKind.Bit, "bit")
      Case "dec"
        If Not vals.All(Function(v) TV.ToDbl(v).HasValue) Then Return Nothing
        ' Both real and float columns go out as the 8-byte float type, and smallmoney as 8-byte
        ' money, whereas SQL Server sends real as a 4-byte float and smallmoney as 4-byte money.
        If b = "float" OrElse b = "real" Then Return Col(TdsKind.Float, "float")
        If b = "money" OrElse b = "smallmoney" Then Return Col(TdsKind.Money, "money", 4)
        Dim sc As Integer
        If t.Contains(",") Then
          sc = Translator.Scale(t)
        Else
          sc = 0
          For Each v In vals
            Dim d = CDec(TV.ToDbl(v).Value)
            sc = Math.Max(sc, Math.Min(10, CInt((Decimal.GetBits(d)(3) >> 16) And &HFF)))
          Next
        End If
        ' Decimal columns always report precision 38 here. Without a declared scale, the scale is
        ' the largest one found in the values, capped at 10. SQL Server reports each column's
        ' declared precision and scale.
        Return Col(TdsKind.Dec, "decimal(38," & sc & ")", sc)
      Case "dt"
        If Not vals.All(Function(v) TV.ToDt(v).HasValue) Then Return Nothing
        If b = "date" Then Return Col(TdsKind.Date, "date")
        ' Every date-and-time type other than date goes out as the 8-byte datetime type, including
        ' smalldatetime, datetime2 and datetimeoffset, so finer fractions and any offset do not
        ' reach the client. SQL Server sends datetime2 and datetimeoffset with their own wire
        ' types, and smalldatetime in 4 bytes.
        Return Col(TdsKind.DateTime, "datetime")
      Case "time"
        If Not vals.All(Function(v) TV.ToDt(v).HasValue) Then Return Nothing
        ' Time columns always go out with scale 7 here, whereas SQL Server sends the column's
        ' declared fractional-second scale.
        Return Col(TdsKind.Time, "time")
      Case "guid"
        If Not vals.All(Function(v) TypeOf v Is Byte() AndAlso DirectCast(v, Byte()).Length = 16 OrElse Guid.TryParse(TV.Str(v), Nothing)) Then Return Nothing
        Return Col(TdsKind.Guid, "uniqueidentifier")
      Case "bin"
        Return New TdsCol With {.Kind = TdsKind.VarBinary, .IsMax = True, .SqlName = "varbinary(max)"}
      Case "str"
        ' Every string type, char, varchar and text included, goes out as nvarchar. It is marked
        ' max only when Resolve finds a value longer than 4000 characters. SQL Server sends
        ' non-Unicode columns as varchar and gives each column its declared length.
        Return Col(TdsKind.NVarChar, "nvarchar(max)")
    End Select
    Return Nothing
  End Function

  Private Function FromValues(vals As List(Of Object)) As TdsCol
    If vals.Count = 0 Then Return Col(TdsKind.NVarChar, "nvarchar(max)")
    If vals.All(Function(v) TypeOf v Is Long) Then
      If vals.Any(Function(v) Math.Abs(CLng(v)) > Integer.MaxValue) Then Return Col(TdsKind.BigInt, "bigint")
      Return Col(TdsKind.Int, "int")
    End If
    If vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then Return Col(TdsKind.Float, "float")
    If vals.All(Function(v) TypeOf v Is Byte()) Then Return New TdsCol With {.Kind = TdsKind.VarBinary, .IsMax = True, .SqlName = "varbinary(max)"}
    If vals.All(Function(v) TypeOf v Is String AndAlso TV.IsCanonDt(CStr(v))) Then Return Col(TdsKind.DateTime, "datetime")
    Return Col(TdsKind.NVarChar, "nvarchar(max)")
  End Function
End Module

Public Class TdsWriter
  Public ReadOnly Ms As New MemoryStream()
  Private ReadOnly W As BinaryWriter
  Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
  Public Sub New()
    W = New BinaryWriter(Ms, Encoding.Unicode)
  End Sub
  Public Sub B(x As Byte)
    W.Write(x)
  End Sub
  Public Sub U16(x As Integer)
    W.Write(CUShort(x And &HFFFF))
  End Sub
  Public Sub I32(x As Integer)
    W.Write(x)
  End Sub
  Public Sub I64(x As Long)
    W.Write(x)
  End Sub
  Public Sub Bytes(x As Byte())
    W.Write(x)
  End Sub
  Public Sub BVarChar(s As String)
    s = If(s, "")
    B(CByte(Math.Min(255, s.Length)))
    Bytes(Encoding.Unicode.GetBytes(If(s.Length > 255, s.Substring(0, 255), s)))
  End Sub
  Public Sub UsVarChar(s As String)
    s = If(s, "")
    U16(s.Length)
    Bytes(Encoding.Unicode.GetBytes(s))
  End Sub
  ' a token with a 2-byte length written after its body is built
  Public Sub Sized(token As Byte, body As Action(Of TdsWriter))
    Dim t As New TdsWriter()
    body(t)
    B(token) : U16(CInt(t.Ms.Length)) : Bytes(t.Ms.ToArray())
  End Sub

  Public Sub EnvChange(type As Byte, newV As String, oldV As String)
    Sized(&HE3, Sub(t)
                  t.B(type) : t.BVarChar(newV) : t.BVarChar(oldV)
                End Sub)
  End Sub
  Public Sub EnvBytes(type As Byte, newV As Byte(), oldV As Byte())
    Sized(&HE3, Sub(t)
                  t.B(type)
                  t.B(CByte(newV.Length)) : t.Bytes(newV)
                  t.B(CByte(oldV.Length)) : t.Bytes(oldV)
                End Sub)
  End Sub
  Public Sub Message(isError As Boolean, number As Integer, state As Byte, cls As Byte, msg As String, line As Integer)
    Sized(If(isError, CByte(&HAA), CByte(&HAB)), Sub(t)
                                                   t.I32(number) : t.B(state) : t.B(cls)
                                                   t.UsVarChar(msg) : t.BVarChar(Environment.MachineName) : t.BVarChar("") : t.I32(line)
                                                 End Sub)
  End Sub
  Public Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
    B(token) : U16(status) : U16(curCmd) : I64(count)
  End Sub

  Public Sub TypeInfo(c As TdsCol)
    Select Case c.Kind
      Case TdsKind.TinyInt : B(&H26) : B(1)
      Case TdsKind.SmallInt : B(&H26) : B(2)
      Case TdsKind.Int : B(&H26) : B(4)
      Case TdsKind.BigInt : B(&H26) : B(8)
      Case TdsKind.Bit : B(&H68) : B(1)
      Case TdsKind.Float : B(&H6D) : B(8)
      Case TdsKind.Money : B(&H6E) : B(8)
      Case TdsKind.Dec : B(&H6A) : B(17) : B(38) : B(CByte(c.Scale))
      Case TdsKind.DateTime : B(&H6F) : B(8)
      Case TdsKind.Date : B(&H28)
      Case TdsKind.Time : B(&H29) : B(7)
      Case TdsKind.NVarChar : B(&HE7) : U16(If(c.IsMax, &HFFFF, 8000)) : Bytes(Collation)
      Case TdsKind.VarBinary : B(&HA5) : U16(&HFFFF)
      Case TdsKind.Guid : B(&H24) : B(16)
    End Select
  End Sub

  Public Sub Value(c As TdsCol, v As Object)
    Dim isNull = v Is Nothing
    Select Case c.Kind
      Case TdsKind.TinyInt, TdsKind.SmallInt, TdsKind.Int, TdsKind.BigInt
        If isNull Then B(0) : Return
        Dim l = Convert.ToInt64(If(TypeOf v Is Double, Math.Truncate(CDbl(v)), v), TV.Inv)
        Select Case c.Kind
          Case TdsKind.TinyInt : B(1) : B(CByte(l And &HFF))
          Case TdsKind.SmallInt : B(2) : W.Write(CShort(l))
          Case TdsKind.Int : B(4) : W.Write(CInt(l))
          Case Else : B(8) : W.Write(l)
        End Select
      Case TdsKind.Bit
        If isNull Then B(0) : Return
        B(1) : B(CByte(If(CLng(TV.ConvertTo(v, "bit")) <> 0, 1, 0)))
      Case TdsKind.Float
        If isNull Then B(0) : Return
        B(8) : W.Write(TV.ToDbl(v).Value)
      Case TdsKind.Money
        If isNull Then B(0) : Return
        Dim m = CLng(Math.Round(CDec(TV.ToDbl(v).Value) * 10000D, MidpointRounding.AwayFromZero))
        B(8) : W.Write(CInt(m >> 32)) : W.Write(CUInt(m And &HFFFFFFFFL))
      Case TdsKind.Dec
        If isNull Then B(0) : Return
        Dim d = If(TypeOf v Is Decimal, CDec(v), CDec(TV.ToDbl(v).Value))
        Dim scaled = New BigInteger(Math.Round(d * CDec(Math.Pow(10, c.Scale)), MidpointRounding.AwayFromZero))
        B(17) : B(CByte(If(scaled.Sign < 0, 0, 1)))
        Dim mag = BigInteger.Abs(scaled).ToByteArray()
        Dim buf(15) As Byte
        Array.Copy(mag, buf, Math.Min(16, mag.Length))
        Bytes(buf)
      Case TdsKind.DateTime
        If isNull Then B(0) : Return
        Dim d = TV.ToDt(v).Value
        Dim days = CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays)
        Dim ticks = CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
        B(8) : W.Write(days) : W.Write(ticks)
      Case TdsKind.Date
        If isNull Then B(0) : Return
        Dim days = CInt((TV.ToDt(v).Value.Date - DateTime.MinValue).TotalDays)
        B(3) : B(CByte(days And &HFF)) : B(CByte((days >> 8) And &HFF)) : B(CByte((days >> 16) And &HFF))
      Case TdsKind.Time
        If isNull Then B(0) : Return
        Dim t = TV.ToDt(v).Value.TimeOfDay.Ticks
        B(5)
        For i = 0 To 4 : B(CByte((t >> (8 * i)) And &HFF)) : Next
      Case TdsKind.Guid
        If isNull Then B(0) : Return
        Dim g = If(TypeOf v Is Byte(), New Guid(DirectCast(v, Byte())), Guid.Parse(TV.Str(v)))
        B(16) : Bytes(g.ToByteArray())
      Case TdsKind.NVarChar
        If isNull Then
          If c.IsMax Then I64(-1) Else U16(&HFFFF)
          Return
        End If
        Dim data = Encoding.Unicode.GetBytes(TV.Str(v))
        If c.IsMax Then Plp(data) Else U16(data.Length) : Bytes(data)
      Case TdsKind.VarBinary
        If isNull Then I64(-1) : Return
        Plp(If(TypeOf v Is Byte(), DirectCast(v, Byte()), Encoding.UTF8.GetBytes(TV.Str(v))))
    End Select
  End Sub

  Private Sub Plp(data As Byte())
    I64(data.Length)
    If data.Length > 0 Then I32(data.Length) : Bytes(data)
    I32(0)
  End Sub

  Public Sub ResultSet(rs As ResultSet)
    Dim cols = rs.Cols.Select(Function(c, i) Typing.Resolve(c.TypeName, rs.Rows, i)).ToList()
    B(&H81) : U16(cols.Count)
    For i = 0 To cols.Count - 1
      I32(0) : U16(&H9)
      TypeInfo(cols(i))
      BVarChar(rs.Cols(i).Name)
    Next
    For Each r In rs.Rows
      B(&HD1)
      For i = 0 To cols.Count - 1 : Value(cols(i), r(i)) : Next
    Next
  End Sub
End Class

' writes what a session sends back into the response buffer
Public Class TdsSink : Implements ISink
  Public W As New TdsWriter()
  Public InProc As Boolean
  Public Sub Result(rs As ResultSet) Implements ISink.Result
    W.ResultSet(rs)
  End Sub
  Public Sub Done(count As Long, hasCount As Boolean, curCmd As Integer) Implements ISink.Done
    W.Done(If(InProc, CByte(&HFF), CByte(&HFD)), 1 Or If(hasCount, &H10, 0), curCmd, count)
  End Sub
  Public Sub Info(msg As String) Implements ISink.Info
    W.Message(False, 0, 1, 0, msg, 1)
  End Sub
  Public Sub DbChanged(oldDb As String, newDb As String) Implements ISink.DbChanged
    W.EnvChange(1, newDb, oldDb)
    W.Message(False, 5701, 2, 0, "Changed database context to '" & newDb & "'.", 1)
  End Sub
End Class

' one client connection
Public Class TdsConnection
  Private ReadOnly Client As TcpClient
  Private ReadOnly Net As NetworkStream
  Private ReadOnly S As Session
  Private PacketSize As Integer = 4096
  Private Shared Spids As Integer = 51
  Private ReadOnly Spid As Integer

  Public Sub New(client As TcpClient, srv As DbServer)
    Me.Client = client
    Net = client.GetStream()
    S = New Session(srv)
    Spid = Threading.Interlocked.Increment(Spids)
  End Sub

  Private Function ReadExact(n As Integer) As Byte()
    Dim buf(n - 1) As Byte
    Dim got = 0
    While got < n
      Dim k = Net.Read(buf, got, n - got)
      If k <= 0 Then Throw New EndOfStreamException()
      got += k
    End While
    Return buf
  End Function

  ' reads one message (all its packets); returns type, status of the first packet, payload
  Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
    Dim ms As New MemoryStream()
    Dim first = True
    Do
      Dim h = ReadExact(8)
      If first Then type = h(0) : status = h(1) : first = False
      Dim len = (CInt(h(2)) << 8) Or h(3)
      ms.Write(ReadExact(len - 8), 0, len - 8)
      If (h(1) And 1) = 1 Then Exit Do
    Loop
    Return ms.ToArray()
  End Function

  Private Sub Send(type As Byte, data As Byte())
    Dim max = PacketSize - 8
    Dim off = 0, id As Byte = 1
    Do
      Dim n = Math.Min(max, data.Length - off)
      Dim last = off + n >= data.Length
      Dim pkt(n + 7) As Byte
      pkt(0) = type : pkt(1) = If(last, CByte(1), CByte(0))
      pkt(2) = CByte((n + 8) >> 8) : pkt(3) = CByte((n + 8) And &HFF)
      pkt(4) = CByte(Spid >> 8) : pkt(5) = CByte(Spid And &HFF) : pkt(6) = id : pkt(7) = 0
      Array.Copy(data, off, pkt, 8, n)
      Net.Write(pkt, 0, pkt.Length)
      off += n : id = CByte((id + 1) And &HFF)
      If last Then Exit Do
    Loop
  End Sub

  Public Sub Run()
    Try
      Dim type As Byte, status As Byte
      Dim payload = ReadMessage(type, status)
      If type = &H12 Then
        Send(4, Prelogin())
        payload = ReadMessage(type, status)
      End If
      If type <> &H10 Then Return
      If Not Login(payload) Then Return
      Do
        payload = ReadMessage(type, status)
        If (status And &H18) <> 0 Then S.Reset()
        Dim sink As New TdsSink()
        S.Sink = sink
        Select Case type
          Case &H1 : Batch(payload, sink)
          Case &H3 : Rpc(payload, sink)
          Case &HE : TransMgr(payload, sink)
          Case &H6 : sink.W.Done(&HFD, &H20, 0, 0)
          Case Else : Exit Do
        End Select
        Send(4, sink.W.Ms.ToArray())
      Loop
    Catch ex As EndOfStreamException
    Catch ex As IOException
    Catch ex As Exception
      Console.Error.WriteLine("connection error: " & ex.ToString())
    Finally
      S.Close()
      Client.Close()
    End Try
  End Sub

  Private Function Prelogin() As Byte()
    ' VERSION, ENCRYPTION (NOT_SUP), INSTOPT, THREADID, MARS, terminator
    Dim opts As New List(Of Byte())
    Dim data As Byte()() = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
    Dim tokens As Byte() = {0, 1, 2, 3, 4}
    Dim off = tokens.Length * 5 + 1
    Dim ms As New MemoryStream()
    For i = 0 To tokens.Length - 1
      ms.WriteByte(tokens(i))
      ms.WriteByte(CByte(off >> 8)) : ms.WriteByte(CByte(off And &HFF))
      ms.WriteByte(0) : ms.WriteByte(CByte(data(i).Length))
      off += data(i).Length
    Next
    ms.WriteByte(&HFF)
    For Each d In data : ms.Write(d, 0, d.Length) : Next
    Return ms.ToArray()
  End Function

  Private Shared Function LoginStr(p As Byte(), at As Integer) As String
    Dim off = BitConverter.ToUInt16(p, at), len = BitConverter.ToUInt16(p, at + 2)
    If len = 0 OrElse off + len * 2 > p.Length Then Return ""
    Return Encoding.Unicode.GetString(p, off, len * 2)
  End Function

  Private Function Login(p As Byte()) As Boolean
    Dim requested = BitConverter.ToInt32(p, 8)
    S.Host = LoginStr(p, 36)
    S.Login = LoginStr(p, 40)
    S.AppName = LoginStr(p, 48)
    Dim db = LoginStr(p, 68)
    If db = "" Then db = "master"
    Dim w As New TdsWriter()
    Try
      S.LoginDb = db
      S.UseDb(db)
      S.LoginDb = S.Db
    Catch ex As SqlError
      w.Message(True, 4060, 1, 11, "Cannot open database """ & db & """ requested by the login. The login failed.", 1)
      w.Message(True, 18456, 1, 14, "Login failed for user '" & S.Login & "'.", 1)
      w.Done(&HFD, 2, 0, 0)
      Send(4, w.Ms.ToArray())
      Return False
    End Try
    If requested >= 512 AndAlso requested <= 32767 Then PacketSize = requested
    w.EnvChange(1, S.Db, "master")
    w.Message(False, 5701, 2, 0, "Changed database context to '" & S.Db & "'.", 1)
    w.EnvBytes(7, TdsWriter.Collation, New Byte() {})
    w.EnvChange(2, "us_english", "")
    w.Message(False, 5703, 1, 0, "Changed language setting to us_english.", 1)
    w.Sized(&HAD, Sub(t)
                    t.B(1) : t.B(&H74) : t.B(0) : t.B(0) : t.B(4)
                    t.BVarChar("Microsoft SQL Server")
                    t.B(15) : t.B(0) : t.B(7) : t.B(&HD0)
                  End Sub)
    w.EnvChange(4, PacketSize.ToString(), "4096")
    w.Done(&HFD, 0, 0, 0)
    Send(4, w.Ms.ToArray())
    Return True
  End Function

  Private Shared Function SkipHeaders(p As Byte()) As Integer
    If p.Length < 4 Then Return 0
    Dim total = BitConverter.ToInt32(p, 0)
    If total >= 4 AndAlso total <= p.Length AndAlso total < 1024 Then Return total
    Return 0
  End Function

  Private Sub Fail(sink As TdsSink, ex As SqlError, token As Byte)
    sink.W.Message(True, ex.Number, ex.State, ex.Severity, ex.Message, S.CurrentLine)
    sink.W.Done(token, &H2 Or &H1, 0, 0)
  End Sub

  Private Sub Batch(p As Byte(), sink As TdsSink)
    Dim off = SkipHeaders(p)
    Dim sql = Encoding.Unicode.GetString(p, off, p.Length - off)
    Try
      S.RunBatch(sql, New List(Of Param))
    Catch ex As SqlError
      Fail(sink, ex, &HFD)
    Catch ex As Exception
      Fail(sink, New SqlError(50000, ex.Message), &HFD)
    End Try
    sink.W.Done(&HFD, 0, 0, 0)
  End Sub

  Private Sub TransMgr(p As Byte(), sink As TdsSink)
    Dim off = SkipHeaders(p)
    Dim req = BitConverter.ToUInt16(p, off)
    Dim desc = BitConverter.GetBytes(CLng(Spid) << 16 Or 1)
    Try
      Select Case req
        Case 5
          S.RunTran("BEGIN")
          sink.W.EnvBytes(8, desc, New Byte() {})
        Case 7
          If S.TranCount > 0 Then S.TranCount = 1 : S.RunTran("COMMIT")
          sink.W.EnvBytes(9, New Byte() {}, desc)
        Case 8
          If S.TranCount > 0 Then S.RunTran("ROLLBACK")
          sink.W.EnvBytes(10, New Byte() {}, desc)
      End Select
      sink.W.Done(&HFD, 0, 0, 0)
    Catch ex As SqlError
      Fail(sink, ex, &HFD)
      sink.W.Done(&HFD, 0, 0, 0)
    End Try
  End Sub

  ' ---------- RPC
  Private Class TypeInfo
    Public Type As Byte
    Public Len As Integer
    Public Prec As Byte, Scale As Byte
    Public Plp As Boolean
  End Class

  Private Sub Rpc(p As Byte(), sink As TdsSink)
    sink.InProc = True
    Dim r As New BinaryReader(New MemoryStream(p), Encoding.Unicode)
    r.BaseStream.Position = SkipHeaders(p)
    Dim nameLen = r.ReadUInt16()
    Dim name As String
    If nameLen = &HFFFF Then
      Dim id = r.ReadUInt16()
      ' Only procedure ID 10 is taken as sp_executesql. Any other ID becomes the name sp_id_
      ' followed by the number and goes to RunProc under that name. SQL Server runs sp_prepare,
      ' sp_execute and its other numbered system procedures from their IDs.
      name = If(id = 10, "sp_executesql", "sp_id_" & id)
    Else
      name = Encoding.Unicode.GetString(r.ReadBytes(nameLen * 2))
    End If
    r.ReadUInt16()
    Dim prms As New List(Of Param)
    Try
      While r.BaseStream.Position < r.BaseStream.Length
        Dim pn = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
        Dim flags = r.ReadByte()
        Dim ti = ReadTypeInfo(r)
        Dim v = ReadValue(r, ti)
        prms.Add(New Param With {.Name = If(pn = "", Nothing, pn), .Output = (flags And 1) = 1, .TypeName = TypeNameOf(ti), .Value = Session.ToStore(v), .Tag = ti})
      End While
    Catch ex As SqlError
      Fail(sink, ex, &HFE)
      sink.W.Done(&HFE, 0, 0, 0)
      Return
    End Try
    Dim ret As Long = 0
    Try
      If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
        Dim sql = TV.Str(prms(0).Value)
        Dim rest = prms.Skip(If(prms.Count > 1 AndAlso (prms(1).Name Is Nothing OrElse prms(1).Name.Equals("@params", StringComparison.OrdinalIgnoreCase)), 2, 1)).ToList()
        If prms.Count > 1 AndAlso rest.Count > 0 Then
          Dim decls = S.ParamDecls(TV.Str(prms(1).Value))
          For Each d In decls
            Dim x = rest.FirstOrDefault(Function(q) d.Name.Equals(q.Name, StringComparison.OrdinalIgnoreCase))
            If x IsNot Nothing Then x.TypeName = d.TypeName : x.Value = Session.Coerce(x.Value, d.TypeName)
          Next
        End If
        S.RunBatch(sql, rest)
      Else
        ret = S.RunProc(name, prms)
      End If
    Catch ex As SqlError
      Fail(sink, ex, &HFE)
      sink.W.Done(&HFE, 0, 0, 0)
      Return
    Catch ex As Exception
      Fail(sink, New SqlError(50000, ex.Message), &HFE)
      sink.W.Done(&HFE, 0, 0, 0)
      Return
    End Try
    sink.W.B(&H79) : sink.W.I32(CInt(ret))
    Dim ord = 0
    For Each x In prms
      If x.Output Then
        Dim c = Typing.Resolve(x.TypeName, New List(Of Object()) From {New Object() {x.Value}}, 0)
        If c.Kind = TdsKind.NVarChar Then c.IsMax = DirectCast(x.Tag, TypeInfo).Plp
        sink.W.B(&HAC) : sink.W.U16(ord) : sink.W.BVarChar(x.Name) : sink.W.B(1) : sink.W.I32(0) : sink.W.U16(&H9)
        sink.W.TypeInfo(c) : sink.W.Value(c, x.Value)
      End If
      ord += 1
    Next
    sink.W.Done(&HFE, 0, &HE0, 0)
  End Sub

  Private Shared Function ReadTypeInfo(r As BinaryReader) As TypeInfo
    Dim t As New TypeInfo With {.Type = r.ReadByte()}
    Select Case t.Type
      Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : t.Len = r.ReadByte()
      Case &H6A, &H6C, &H37, &H3F : t.Len = r.ReadByte() : t.Prec = r.ReadByte() : t.Scale = r.ReadByte()
      Case &H28
      Case &H29, &H2A, &H2B : t.Scale = r.ReadByte()
      Case &HE7, &HEF, &HA7, &HAF
        t.Len = r.ReadUInt16() : r.ReadBytes(5)
        t.Plp = t.Len = &HFFFF
      Case &HA5, &HAD
        t.Len = r.ReadUInt16()
        t.Plp = t.Len = &HFFFF
      Case &H63, &H23
        t.Len = r.ReadInt32() : r.ReadBytes(5)
      Case &H22 : t.Len = r.ReadInt32()
      Case &HF1
        If r.ReadByte() <> 0 Then
          r.ReadBytes(r.ReadByte() * 2) : r.ReadBytes(r.ReadByte() * 2) : r.ReadBytes(r.ReadUInt16() * 2)
        End If
        t.Plp = True
      Case &H30, &H32, &H34, &H38, &H3A, &H3B, &H3C, &H3D, &H3E, &H7A, &H7F, &H1F
      Case Else
        Throw New SqlError(8016, "The incoming RPC has a parameter of a type this server does not read (0x" & t.Type.ToString("X2") & ").")
    End Select
    Return t
  End Function

  Private Shared Function TypeNameOf(t As TypeInfo) As String
    Select Case t.Type
      Case &H26 : Return If(t.Len = 1, "tinyint", If(t.Len = 2, "smallint", If(t.Len = 8, "bigint", "int")))
      Case &H30 : Return "tinyint"
      Case &H34 : Return "smallint"
      Case &H38 : Return "int"
      Case &H7F : Return "bigint"
      Case &H68, &H32 : Return "bit"
      Case &H6D : Return If(t.Len = 4, "real", "float")
      Case &H3B : Return "real"
      Case &H3E : Return "float"
      Case &H6E, &H3C, &H7A : Return "money"
      Case &H6A, &H6C, &H37, &H3F : Return "decimal(" & t.Prec & "," & t.Scale & ")"
      Case &H6F, &H3D : Return If(t.Len = 4, "smalldatetime", "datetime")
      Case &H3A : Return "smalldatetime"
      Case &H28 : Return "date"
      Case &H29 : Return "time"
      Case &H2A, &H2B : Return "datetime"
      Case &H24 : Return "uniqueidentifier"
      Case &HE7 : Return If(t.Plp, "nvarchar(max)", "nvarchar(" & t.Len \ 2 & ")")
      Case &HEF : Return "nchar(" & t.Len \ 2 & ")"
      Case &HA7 : Return If(t.Plp, "varchar(max)", "varchar(" & t.Len & ")")
      Case &HAF : Return "char(" & t.Len & ")"
      Case &HA5, &HAD, &H22 : Return "varbinary(max)"
      Case &H63 : Return "ntext"
      Case &H23 : Return "text"
      Case &HF1 : Return "xml"
    End Select
    Return Nothing
  End Function

  Private Shared Function ReadPlp(r As BinaryReader) As Byte()
    Dim total = r.ReadUInt64()
    If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
    Dim ms As New MemoryStream()
    Do
      Dim n = r.ReadInt32()
      If n = 0 Then Exit Do
      ms.Write(r.ReadBytes(n), 0, n)
    Loop
    Return ms.ToArray()
  End Function

  Private Shared Function Days(b As Byte()) As DateTime
    Return DateTime.MinValue.AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16))
  End Function
  Private Shared Function TimeOf(b As Byte(), scale As Integer) As TimeSpan
    Dim v As Long = 0
    For i = b.Length - 1 To 0 Step -1 : v = (v << 8) Or b(i) : Next
    Return TimeSpan.FromTicks(CLng(v * Math.Pow(10, 7 - scale)))
  End Function

  Private Shared Function ReadValue(r As BinaryReader, t As TypeInfo) As Object
    Select Case t.Type
      Case &H1F : Return Nothing
      Case &H30 : Return CLng(r.ReadByte())
      Case &H32 : Return r.ReadByte() <> 0
      Case &H34 : Return CLng(r.ReadInt16())
      Case &H38 : Return CLng(r.ReadInt32())
      Case &H7F : Return r.ReadInt64()
      Case &H3B : Return CDbl(r.ReadSingle())
      Case &H3E : Return r.ReadDouble()
      Case &H3C : Return CDec((CLng(r.ReadInt32()) << 32) Or r.ReadUInt32()) / 10000D
      Case &H7A : Return CDec(r.ReadInt32()) / 10000D
      Case &H3D : Return New DateTime(1900, 1, 1).AddDays(r.ReadInt32()).AddMilliseconds(r.ReadUInt32() / 0.3)
      Case &H3A : Return New DateTime(1900, 1, 1).AddDays(r.ReadUInt16()).AddMinutes(r.ReadUInt16())
    End Select
    If t.Plp Then
      Dim b = ReadPlp(r)
      If b Is Nothing Then Return Nothing
      Select Case t.Type
        Case &HE7, &HEF, &HF1 : Return Encoding.Unicode.GetString(b)
        Case &HA7, &HAF : Return Encoding.Latin1.GetString(b)
      End Select
      Return b
    End If
    Select Case t.Type
      Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD
        Dim n = r.ReadUInt16()
        If n = &HFFFF Then Return Nothing
        Dim b = r.ReadBytes(n)
        If t.Type = &HE7 OrElse t.Type = &HEF Then Return Encoding.Unicode.GetString(b)
        If t.Type = &HA7 OrElse t.Type = &HAF Then Return Encoding.Latin1.GetString(b)
        Return b
      Case &H63, &H23, &H22
        Dim n = r.ReadInt32()
        If n = -1 Then Return Nothing
        Dim b = r.ReadBytes(n)
        If t.Type = &H63 Then Return Encoding.Unicode.GetString(b)
        If t.Type = &H23 Then Return Encoding.Latin1.GetString(b)
        Return b
    End Select
    Dim len = r.ReadByte()
    If len = 0 Then Return Nothing
    Dim d = r.ReadBytes(len)
    Select Case t.Type
      Case &H26
        Select Case len
          Case 1 : Return CLng(d(0))
          Case 2 : Return CLng(BitConverter.ToInt16(d, 0))
          Case 4 : Return CLng(BitConverter.ToInt32(d, 0))
          Case Else : Return BitConverter.ToInt64(d, 0)
        End Select
      Case &H68 : Return d(0) <> 0
      Case &H6D : Return If(len = 4, CDbl(BitConverter.ToSingle(d, 0)), BitConverter.ToDouble(d, 0))
      Case &H6E
        If len = 4 Then Return CDec(BitConverter.ToInt32(d, 0)) / 10000D
        Return CDec((CLng(BitConverter.ToInt32(d, 0)) << 32) Or BitConverter.ToUInt32(d, 4)) / 10000D
      Case &H6A, &H6C, &H37, &H3F
        Dim mag(len - 1) As Byte
        Array.Copy(d, 1, mag, 0, len - 1)
        Dim bi As New BigInteger(mag, isUnsigned:=True)
        Dim v = CDec(bi) / CDec(Math.Pow(10, t.Scale))
        Return If(d(0) = 0, -v, v)
      Case &H6F
        If len = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, 0)).AddMinutes(BitConverter.ToUInt16(d, 2))
        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(d, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, 4) / 0.3))
      Case &H28 : Return Days(d)
      Case &H29 : Return TimeOf(d, t.Scale)
      Case &H2A
        Dim tl = len - 3
        Return Days(d.Skip(tl).Take(3).ToArray()).Add(TimeOf(d.Take(tl).ToArray(), t.Scale))
      Case &H2B
        Dim tl = len - 5
        Dim utc = Days(d.Skip(tl).Take(3).ToArray()).Add(TimeOf(d.Take(tl).ToArray(), t.Scale))
        ' The offset minutes are added into the time and then dropped, and TypeNameOf names the
        ' parameter datetime. A SQL Server datetimeoffset parameter keeps its offset.
        Return utc.AddMinutes(BitConverter.ToInt16(d, len - 2))
      Case &H24 : Return New Guid(d)
    End Select
    Return d
  End Function
End Class
