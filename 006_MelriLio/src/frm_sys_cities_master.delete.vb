Partial Class frm_sys_cities_master
    ''' <summary>
    ''' Deletes the city (procedure delete_sys_city_master) unless check_used_city finds it in use, then reloads the list and clears
    ''' the form.
    ''' </summary>
    Sub delete_inv_city_master(ByVal id As Integer)
        If check_used_city() Then
            MsgBox("Can not delete, this city is used", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        Dim cmd As New SqlClient.SqlCommand("delete_sys_city_master", Connect)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@city_id", id)
        cmd.ExecuteNonQuery()
        load_city_master()
        Clear_form()
    End Sub
End Class
