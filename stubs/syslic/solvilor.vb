' STAND-IN: replacement for the licence library syslic (class solvilor), which no package
' registry serves. It offers only the members the POS calls. There is no licence server here,
' so every check and every registration is refused: no key is made and nothing passes.
' Get_Device_ID gives this machine's own identifier (a hash of its name and network addresses).
Public Class solvilor
    Private ReadOnly _connection As SelreFen.MyRegistery.SolviLorConnection
    Private ReadOnly _licenseType As String
    Private _remainingDays As Integer

    Public Sub New(ByVal connection As SelreFen.MyRegistery.SolviLorConnection, ByVal licenseType As String)
        _connection = connection
        _licenseType = licenseType
    End Sub

    ''' <summary>A stable identifier of this machine: SHA-1 of its name and MAC addresses.</summary>
    Public Function Get_Device_ID() As String
        Dim parts As New System.Text.StringBuilder(Environment.MachineName)
        Try
            For Each nic In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                Dim mac = nic.GetPhysicalAddress().ToString()
                If mac <> "" AndAlso mac.Trim("0"c) <> "" Then parts.Append("|").Append(mac)
            Next
        Catch
        End Try
        Using sha = System.Security.Cryptography.SHA1.Create()
            Dim hash = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(parts.ToString()))
            Return BitConverter.ToString(hash).Replace("-", "")
        End Using
    End Function

    ''' <summary>Always refused: there is no licence server to confirm the reference. The answer
    ''' comes on another thread, as a server's would, so the caller's window goes on painting.</summary>
    Public Function Is_Licened_DeviceAsync(ByVal licenseRef As String) As Task(Of Boolean)
        _remainingDays = 0
        Return Task.Run(Function() False)
    End Function

    ''' <summary>Always refused: no registration can be made without the licence server.</summary>
    Public Function Register_New() As Task(Of Boolean)
        _remainingDays = 0
        Return Task.FromResult(False)
    End Function

    ''' <summary>Days left on the licence: none, since no licence was ever granted.</summary>
    Public Function Remaining_Day() As Integer
        Return _remainingDays
    End Function
End Class
