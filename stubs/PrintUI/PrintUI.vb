' Stand-in for Windows' printer UI entry point, "rundll32 printui.dll,PrintUIEntry", which Mono
' does not have. Only the form the suite runs is handled: /y /n "printer" makes that printer the
' default printer. The default printer of the report stand-in (stubs/CrystalReports) is the name
' in .default-printer in the spool folder ($REPORT_SPOOL, else report-spool in the temp folder),
' so that is where it is written. Put this project's bin/Debug/net48 on PATH so that
' Shell("rundll32 ...") finds the extensionless copy the build makes.
Module PrintUI
    Function Main(args As String()) As Integer
        Dim n = Array.IndexOf(args, "/n")
        If args.Length = 0 OrElse Not args(0).Equals("printui.dll,PrintUIEntry", StringComparison.OrdinalIgnoreCase) _
            OrElse Not args.Contains("/y") OrElse n < 0 OrElse n + 1 >= args.Length Then
            Console.Error.WriteLine("Only printui.dll,PrintUIEntry /y /n ""printer"" is handled here.")
            Return 1
        End If
        Dim folder = Environment.GetEnvironmentVariable("REPORT_SPOOL")
        If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Path.GetTempPath(), "report-spool")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, ".default-printer"), args(n + 1))
        Return 0
    End Function
End Module
