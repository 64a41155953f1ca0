''' <summary>
''' The cashier printer the receipt tests print to. Under Mono, PrinterSettings.PrinterName takes
''' only a printer that CUPS knows, and the printer list is read once a process, so the printer is
''' added to CUPS (cupsd is started when it is not running) before the first test and removed after
''' the last. Needs the Debian packages cups-daemon and cups-client. Nothing is sent to it: the
''' report stand-in spools the print itself.
''' </summary>
Public Class CupsPrinter
    Implements IDisposable

    Public ReadOnly Name As String = "solvilor-test-" & Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New()
        If Not Run("lpstat", "-r").Contains("is running") Then
            Run("cupsd", "")
            Dim until = Now.AddSeconds(10)
            Do Until Run("lpstat", "-r").Contains("is running") OrElse Now > until
                Threading.Thread.Sleep(100)
            Loop
        End If
        Run("lpadmin", "-p " & Name & " -E -v ipp://127.0.0.1:631/printers/" & Name)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Run("lpadmin", "-x " & Name)
    End Sub

    Private Shared Function Run(program As String, args As String) As String
        Dim p As Process
        Try
            p = Process.Start(New ProcessStartInfo(program, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Catch ex As ComponentModel.Win32Exception
            Throw New InvalidOperationException(program & " not found: install cups-daemon and cups-client", ex)
        End Try
        Dim out = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
        p.WaitForExit()
        Return out
    End Function
End Class
