Namespace AIT.SQLDocumentor
    ''' <summary>
    ''' Lists the SQL Server instances that frmloadservers offers. It looks on this machine only,
    ''' through SQLServiceList (SQL Browser over loopback); nothing is broadcast.
    ''' </summary>
    Friend Class SQLInfoEnumerator
        Public Function EnumerateSQLServers() As String()
            Return (From row As DataRowView In New SQLServiceList().Instances() Select CStr(row("InstanceName"))).ToArray()
        End Function
    End Class
End Namespace
