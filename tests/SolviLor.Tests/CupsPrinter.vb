''' <summary>
''' The cashier printer the receipt tests print to. Under Mono, PrinterSettings.PrinterName takes
''' only a printer that CUPS knows, and the printer list is read again only when the installed
''' printers are read, so the printer is added to CUPS (cupsd is started when it is not running)
''' before the first test and removed after the last. Mono keeps as its default printer, for the
''' whole process, the CUPS default, else the first queue it read, and New PrinterSettings() fails
''' once that queue is gone: so, where CUPS has no default, the queue solvilor-test-default is made
''' the default once and left (later runs find it). Needs the Debian packages cups-daemon and
''' cups-client. Nothing is sent to it: the report stand-in spools the print itself.
''' </summary>
Public Class CupsPrinter
    Implements IDisposable

    Public ReadOnly Name As String = "solvilor-test-" & Guid.NewGuid().ToString("N").Substring(0, 8)

    Shared Sub New()
        If Not Run("lpstat", "-r").Contains("is running") Then
            Run("cupsd", "")
            Dim until = Now.AddSeconds(10)
            Do Until Run("lpstat", "-r").Contains("is running") OrElse Now > until
                Threading.Thread.Sleep(100)
            Loop
        End If
        If Run("lpstat", "-d").Contains("no system default") Then
            Add("solvilor-test-default")
            Run("lpadmin", "-d solvilor-test-default")
        End If
    End Sub

    Public Sub New()
        Add(Name)
    End Sub

    Private Shared Sub Add(queue As String)
        Run("lpadmin", "-p " & queue & " -E -v ipp://127.0.0.1:631/printers/" & queue)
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
