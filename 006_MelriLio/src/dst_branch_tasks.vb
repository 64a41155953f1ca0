''' <summary>
''' The task lists of frm_download_branches and frm_update_branches (the typed DataSets their .xsd
''' files would generate): one table whose columns are, in order, task, checked and id.
''' </summary>
Public Class dst_download_branches
    Inherits DataSet

    Public Sub New()
        Dim t As DataTable = Tables.Add("tasks")
        t.Columns.Add("task", GetType(String))
        t.Columns.Add("checked", GetType(Boolean))
        t.Columns.Add("id", GetType(Integer))
    End Sub
End Class

''' <summary>The same task table, for frm_update_branches.</summary>
Public Class dst_update_branches
    Inherits dst_download_branches
End Class
