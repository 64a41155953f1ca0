Partial Class frm_sys_currency_denomination
    ''' <summary>
    ''' Deletes the denomination (procedure delete_sys_currency_denomination) unless
    ''' check_used_denomination finds it in use, then reloads the grid (which clears the form).
    ''' </summary>
    Sub delete_inv_denomination_master(ByVal id As Integer)
        If check_used_denomination() Then
            MsgBox("Can not delete, this denomination is used", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        Dim cmd As New SqlClient.SqlCommand("delete_sys_currency_denomination", Connect)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@denomination_id", id)
        cmd.ExecuteNonQuery()
        load_denomination_master()
    End Sub
End Class
