Partial Class frm_sys_area_master
    ''' <summary>
    ''' Deletes the area (procedure delete_sys_area_master) unless check_used_area finds it in use, then reloads the list and clears
    ''' the form.
    ''' </summary>
    Sub delete_inv_area_master(ByVal id As Integer)
        If check_used_area() Then
            MsgBox("Can not delete, this area is used", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        Dim cmd As New SqlClient.SqlCommand("delete_sys_area_master", Connect)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@area_id", id)
        cmd.ExecuteNonQuery()
        load_area_master()
        Clear_form()
    End Sub
End Class
