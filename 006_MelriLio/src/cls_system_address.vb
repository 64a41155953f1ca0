Imports System.Data.SqlClient

''' <summary>
''' Writes the company's system rows on the caller's command, so they join the caller's transaction.
''' </summary>
Public Class cls_system_address
    ''' <summary>Inserts one branch row under its own id (the company screen deletes them all first and rebuilds the list from its grid).</summary>
    Sub Update_branch(ByVal cmd As SqlCommand, ByVal branch_master_id As Integer, ByVal company_master_id As Integer, ByVal branch_master_en_name As String, ByVal branch_master_ar_name As String)
        cmd.Parameters.Clear()
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "SET IDENTITY_INSERT sys_branch_master ON; insert into sys_branch_master (branch_master_id,company_master_id,branch_master_en_name,branch_master_ar_name) values (@branch_master_id,@company_master_id,@branch_master_en_name,@branch_master_ar_name); SET IDENTITY_INSERT sys_branch_master OFF"
        cmd.Parameters.AddWithValue("@branch_master_id", branch_master_id)
        cmd.Parameters.AddWithValue("@company_master_id", company_master_id)
        cmd.Parameters.AddWithValue("@branch_master_en_name", branch_master_en_name)
        cmd.Parameters.AddWithValue("@branch_master_ar_name", branch_master_ar_name)
        cmd.ExecuteNonQuery()
    End Sub
End Class
