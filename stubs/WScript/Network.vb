' Stand-in for the WScript.Network COM object (Windows Script Host), which Mono does not have.
' CreateObject("WScript.Network") finds this class by its ProgId. Only the member the POS calls is
' here: SetDefaultPrinter, before it prints a shift or day report. The default printer of the
' report stand-in (stubs/CrystalReports) is the name in .default-printer in the spool folder
' ($REPORT_SPOOL, else report-spool in the temp folder), so that is where it is written.
<ProgId("WScript.Network")>
Public Class Network
    Public Sub SetDefaultPrinter(ByVal Printer As String)
        Dim folder = Environment.GetEnvironmentVariable("REPORT_SPOOL")
        If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Path.GetTempPath(), "report-spool")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, ".default-printer"), If(Printer, ""))
    End Sub
End Class
