' Stock updates run on a SqlCommand supplied by the caller, so they share its connection and any
' transaction already set on it. Each non-empty routine clears parameters, sets its SQL and
' executes it. On error it shows the message and rethrows.
Imports System.Data.SqlClient
Module mdl_stock
    Sub Minus_stock(ByVal cmd As SqlClient.SqlCommand)

    End Sub
    ''' <summary>
    ''' Runs on the caller's command, so it joins any connection and transaction already set on cmd.
    ''' Errors are shown to the user, then rethrown.
    ''' </summary>
    Sub pos_minus_stock(cmd As SqlClient.SqlCommand, ByVal dst_job_order As DataSet, ByVal job_order_id As Integer, ByVal branch_id As Integer, ByVal store_id As Integer)
        Try
            ' The caller reuses cmd, so leftover parameters are cleared first to avoid duplicate
            ' names.
            cmd.Parameters.Clear()
            cmd.CommandText = "exec update_pos_bill_stock @job_order_id,@branch_master_id,@inventory_master_id"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.Parameters.Add("@branch_master_id", branch_id)
            ' The inventory id comes from code.Default_Inventory_master_id.
            cmd.Parameters.Add("@inventory_master_id", code.Default_Inventory_master_id)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub
    Sub update_grn_stock(doc_ref As String, branch_id As Integer, cmd As SqlClient.SqlCommand)
        Try
            Dim sql = ""
            cmd.Parameters.Clear()
            cmd.Parameters.Clear()
            ' Purchase lines with qty 2, factor 12 and qty 1, factor 6 add 30 to that item. Items
            ' with no matching lines add 0. A null on-hand quantity becomes 0.
            sql = "update inv_item_master set on_hand_qty =isnull(on_hand_qty,0)+isnull((select sum(qty*factor) from purchase_details where purchase_details.branch_master_id=@branch_master_id and purchase_details.doc_ref =@doc_ref and inv_item_master.item_master_id = purchase_details.item_master_id),0);"
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            cmd.Parameters.Add("@doc_ref", doc_ref)
            cmd.Parameters.Add("@branch_master_id", branch_id)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Throw keeps the original stack trace and passes the failure to the caller.
            Throw
        End Try

    End Sub
End Module
