' Stand-in for Windows Installer (msiexec), which these machines lack. It reads no MSI package: it
' writes what it was asked (the action with its package, the properties, the other switches) to the
' log named after /L (any /L*V-style form), when there is one, and exits with Windows Installer's
' code for a package that could not be opened (1619), so each caller goes on as its own code says.
Module MsiExec
    Const ERROR_INSTALL_PACKAGE_OPEN_FAILED As Integer = 1619

    Function Main(args As String()) As Integer
        Dim log As String = Nothing
        Dim lines As New List(Of String)
        Dim i As Integer = 0
        While i < args.Length
            Dim a = args(i)
            If a.StartsWith("/L", StringComparison.OrdinalIgnoreCase) AndAlso i + 1 < args.Length Then
                log = args(i + 1)
                i += 1
            ElseIf {"/i", "/x", "/a", "/f", "/p"}.Contains(a.ToLowerInvariant()) AndAlso i + 1 < args.Length Then
                lines.Add("Action " & a & ": package " & args(i + 1))
                i += 1
            ElseIf a.Contains("=") Then
                lines.Add("Property " & a)
            Else
                lines.Add("Switch " & a)
            End If
            i += 1
        End While
        lines.Add("Package could not be opened: exit code " & ERROR_INSTALL_PACKAGE_OPEN_FAILED)
        If log IsNot Nothing Then File.WriteAllLines(log.Replace("\"c, "/"c), lines)
        Return ERROR_INSTALL_PACKAGE_OPEN_FAILED
    End Function
End Module
