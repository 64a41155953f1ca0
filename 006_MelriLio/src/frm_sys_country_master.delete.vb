Partial Class frm_sys_country_master
    ''' <summary>
    ''' Deletes the country (procedure delete_sys_country_master) unless check_used_country finds it in use, then reloads the list and clears
    ''' the form.
    ''' </summary>
    Sub delete_inv_country_master(ByVal id As Integer)
        If check_used_country() Then
            MsgBox("Can not delete, this country is used", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        Dim cmd As New SqlClient.SqlCommand("delete_sys_country_master", Connect)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@country_id", id)
        cmd.ExecuteNonQuery()
        load_country_master()
        Clear_form()
    End Sub
End Class
