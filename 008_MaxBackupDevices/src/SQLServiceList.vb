' The SQL Server instances of this machine. One file, linked into each project that lists
' instances (002, 008, the setup wizard); it has no Namespace, so each project gets its own copy.
' It asks the SQL Browser on this machine only (SSRP over UDP to 127.0.0.1:1434); nothing is
' broadcast and no other address is called.

Friend Class SQLServiceList
    ''' <summary>
    ''' One row per instance that answers with a TCP port, column InstanceName = "127.0.0.1,PORT".
    ''' No answer within about a second gives an empty list.
    ''' </summary>
    Public Function Instances() As System.Data.DataView
        Dim table As New System.Data.DataTable
        table.Columns.Add("InstanceName", GetType(String))
        Using udp As New System.Net.Sockets.UdpClient(New System.Net.IPEndPoint(System.Net.IPAddress.Loopback, 0))
            udp.Client.ReceiveTimeout = 1000
            Try
                ' CLNT_UCAST_EX: one byte 0x03 asks for every instance of the machine.
                udp.Send(New Byte() {3}, 1, New System.Net.IPEndPoint(System.Net.IPAddress.Loopback, 1434))
                Dim from As New System.Net.IPEndPoint(System.Net.IPAddress.Loopback, 0)
                Dim reply As Byte() = udp.Receive(from)
                ' SVR_RESP: 0x05, a two-byte length, then "Key;Value;...;;" for each instance.
                Dim start As Integer = If(reply.Length >= 3 AndAlso reply(0) = 5, 3, 0)
                Dim text As String = System.Text.Encoding.ASCII.GetString(reply, start, reply.Length - start)
                For Each instance As String In text.Split(New String() {";;"}, StringSplitOptions.RemoveEmptyEntries)
                    Dim parts As String() = instance.Split(";"c)
                    For i As Integer = 0 To parts.Length - 2 Step 2
                        If String.Equals(parts(i), "tcp", StringComparison.OrdinalIgnoreCase) Then
                            table.Rows.Add("127.0.0.1," & parts(i + 1))
                        End If
                    Next
                Next
            Catch ex As System.Net.Sockets.SocketException
                ' No SQL Browser answered (timeout or port unreachable): no instances.
            End Try
        End Using
        Return table.DefaultView
    End Function
End Class
