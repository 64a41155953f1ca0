' STAND-IN: replacement for the serial-port class that drives the customer pole display. No
' display (and no COM port) is attached here, so port N is a text file: Open creates
' <dir>/COM<N>.txt in the folder named by the environment variable POLE_DISPLAY_DIR (else
' <temp>/poledisplay), and Write appends to it what the display would show.
Namespace Global
    Public Class Rs232
        Public Enum DataParity
            Parity_None = 0
            Parity_Odd = 1
            Parity_Even = 2
            Parity_Mark = 3
        End Enum
        Public Enum DataStopBit
            StopBit_1 = 1
            StopBit_2 = 2
        End Enum

        Public Property Port As Integer = 1
        Public Property BaudRate As Integer = 9600
        Public Property DataBit As Integer = 8
        Public Property StopBit As DataStopBit = DataStopBit.StopBit_1
        Public Property Parity As DataParity = DataParity.Parity_None
        Public Property Timeout As Integer = 70
        Public Property Dtr As Boolean
        Public Property Rts As Boolean

        Private _stream As System.IO.StreamWriter

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return _stream IsNot Nothing
            End Get
        End Property

        Public Shared Function PortFile(ByVal port As Integer) As String
            Dim dir = Environment.GetEnvironmentVariable("POLE_DISPLAY_DIR")
            If String.IsNullOrEmpty(dir) Then dir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "poledisplay")
            System.IO.Directory.CreateDirectory(dir)
            Return System.IO.Path.Combine(dir, "COM" & port & ".txt")
        End Function

        Public Sub Open()
            If _stream IsNot Nothing Then Throw New InvalidOperationException("Port already open")
            If Port <= 0 Then Throw New ArgumentException("Invalid port " & Port)
            _stream = New System.IO.StreamWriter(PortFile(Port), True, System.Text.Encoding.ASCII)
        End Sub

        Public Sub Write(ByVal data As String)
            If _stream Is Nothing Then Throw New InvalidOperationException("Port not open")
            _stream.Write(data)
            _stream.Flush()
        End Sub

        Public Sub Close()
            If _stream IsNot Nothing Then _stream.Dispose()
            _stream = Nothing
        End Sub
    End Class
End Namespace
