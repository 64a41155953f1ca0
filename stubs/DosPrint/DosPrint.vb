' Stand-in for the Windows command "print /d:<device> <file>", which sends a file as it is to a
' printer; the POS kicks the cash drawer that way (the ESC/POS pulse ESC p written to a file, then
' "print /d: c:\escapes.txt"). Mono has no such command. This one appends the file's bytes to the
' printer's file in the spool folder of the report stand-in: <spool>/<device>.txt, where the spool
' folder is $REPORT_SPOOL, else report-spool in the temp folder, and an empty device is the default
' printer (the name in .default-printer there, else "default"). Put this project's bin/Debug/net48
' on PATH so that Shell("print ...") finds the extensionless copy the build makes.
Module DosPrint
    Function Main(args As String()) As Integer
        Dim device = args.FirstOrDefault(Function(a) a.StartsWith("/d:", StringComparison.OrdinalIgnoreCase))
        Dim files = args.Where(Function(a) Not a.StartsWith("/")).ToList()
        If device Is Nothing OrElse files.Count = 0 Then
            Console.Error.WriteLine("Only print /d:<device> <file> is handled here.")
            Return 1
        End If
        Dim folder = Environment.GetEnvironmentVariable("REPORT_SPOOL")
        If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Path.GetTempPath(), "report-spool")
        Directory.CreateDirectory(folder)
        Dim printer = device.Substring(3).Trim()
        If printer = "" AndAlso File.Exists(Path.Combine(folder, ".default-printer")) Then printer = File.ReadAllText(Path.Combine(folder, ".default-printer")).Trim()
        If printer = "" Then printer = "default"
        ' A Windows path is read the way Mono wrote it: backslashes as slashes, the drive as a folder.
        Dim paths = files.Select(Function(f) f.Replace("\"c, "/"c)).ToList()
        Dim missing = paths.FirstOrDefault(Function(f) Not File.Exists(f))
        If missing IsNot Nothing Then
            Console.Error.WriteLine("Unable to initialize device: no file " & missing)
            Return 1
        End If
        Using out As New FileStream(Path.Combine(folder, printer & ".txt"), FileMode.Append)
            For Each f In paths
                Dim bytes = File.ReadAllBytes(f)
                out.Write(bytes, 0, bytes.Length)
            Next
        End Using
        Return 0
    End Function
End Module
