Partial Class frm_sys_payment_type_master
    ''' <summary>
    ''' Deletes the payment type (procedure delete_sys_payment_type_master) unless
    ''' check_used_sys_payment_type_master finds it or one of its children in use, then reloads the tree.
    ''' </summary>
    Sub delete_sys_payment_type_master(ByVal id As Integer)
        If check_used_sys_payment_type_master(id) Then
            MsgBox("Can not delete, this payment type is used", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        Dim cmd As New SqlClient.SqlCommand("delete_sys_payment_type_master", Connect)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@payment_type_id", id)
        cmd.ExecuteNonQuery()
        load_specific_tree()
        Clear_form()
    End Sub
End Class
