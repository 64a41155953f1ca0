' Test helper (linked into the test projects that save connection profiles): a run that was stopped
' halfway leaves its profiles in Mono's registry, sometimes as a key with no values, which the
' connection manager and the POS start then fail on. The profiles the tests make are removed by
' their names before a test makes its own: the setup wizard's "Northwind Suite" and "*-test-*".
Module TestProfiles
    Sub RemoveTestProfiles()
        Dim key = New SelreFen.MyRegistery().Get_Connection_Registery_Key()
        If key Is Nothing Then Return
        For Each name In key.GetSubKeyNames().Where(Function(n) n.Equals("Northwind Suite", StringComparison.OrdinalIgnoreCase) OrElse n.Contains("-test-"))
            key.DeleteSubKeyTree(name, False)
        Next
    End Sub
End Module
