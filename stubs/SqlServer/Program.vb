' Stand-in SQL Server (stubs/SqlServer): a small TDS server for this suite's programs and tests.
' No SQL Server runs on these machines; this answers SqlClient on loopback, keeps each database
' as a SQLite file and runs the T-SQL the programs send on it. It also answers the SQL Browser
' (SSRP) on UDP so that the instance list can find it.
'   dotnet SqlServer.dll [--port 1433] [--data DIR] [--browser-port 1434]   (browser port 0 = off)

Imports System.Net
Imports System.Net.Sockets

Module Program
  Sub Main(args As String())
    Dim port = 1433, browserPort = 1434
    Dim data = Path.Combine(Environment.CurrentDirectory, "sqldata")
    For i = 0 To args.Length - 2
      Select Case args(i).ToLowerInvariant()
        Case "--port" : port = CInt(args(i + 1))
        Case "--data" : data = args(i + 1)
        Case "--browser-port" : browserPort = CInt(args(i + 1))
      End Select
    Next
    Directory.CreateDirectory(data)
    Dim srv As New DbServer(data, port)
    Dim listener As New TcpListener(IPAddress.Loopback, port)
    listener.Start()
    If browserPort > 0 Then
      Dim t As New Threading.Thread(Sub() Browser(browserPort, port)) With {.IsBackground = True}
      t.Start()
    End If
    Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & port & " (data " & srv.DataDir & ")")
    Do
      Dim client = listener.AcceptTcpClient()
      client.NoDelay = True
      Dim c As New TdsConnection(client, srv)
      Dim th As New Threading.Thread(AddressOf c.Run) With {.IsBackground = True}
      th.Start()
    Loop
  End Sub

  ' SSRP: CLNT_BCAST_EX (2), CLNT_UCAST_EX (3) and CLNT_UCAST_INST (4) get SVR_RESP naming one
  ' instance, MSSQLSERVER, on this TCP port
  Private Sub Browser(udpPort As Integer, tcpPort As Integer)
    Try
      Using udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, udpPort))
        Do
          Dim from As New IPEndPoint(IPAddress.Any, 0)
          Dim req = udp.Receive(from)
          If req.Length = 0 Then Continue Do
          If req(0) = 4 Then
            Dim inst = Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd(ChrW(0))
            If Not inst.Equals("MSSQLSERVER", StringComparison.OrdinalIgnoreCase) Then Continue Do
          ElseIf req(0) <> 2 AndAlso req(0) <> 3 Then
            Continue Do
          End If
          Dim text = "ServerName;" & Environment.MachineName & ";InstanceName;MSSQLSERVER;IsClustered;No;Version;15.0.2000.5;tcp;" & tcpPort & ";;"
          Dim body = Encoding.ASCII.GetBytes(text)
          Dim resp(body.Length + 2) As Byte
          resp(0) = 5 : resp(1) = CByte(body.Length And &HFF) : resp(2) = CByte(body.Length >> 8)
          Array.Copy(body, 0, resp, 3, body.Length)
          udp.Send(resp, resp.Length, from)
        Loop
      End Using
    Catch ex As Exception
      Console.Error.WriteLine("SQL Browser responder stopped: " & ex.Message)
    End Try
  End Sub
End Module
