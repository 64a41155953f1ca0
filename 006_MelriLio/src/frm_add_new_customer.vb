' Saves a new customer from the form's fields by writing the customer record and its address
' through two stored procedures, sharing one command and one transaction. update_customer_master
' runs the customer procedure and reads the generated id back from an InputOutput parameter. It
' then hands the same command to update_addresses, which reuses it for the address row before the
' commit. The OK button closes the dialog with OK only when update_customer_master returns True.
Imports System.Data.SqlClient
Public Class frm_add_new_customer
    ''' <summary>
    ''' Held at class level so update_addresses can roll back the transaction that
    ''' update_customer_master begins.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Public Function update_customer_master() As Boolean
        ' On an empty name the function exits without a return value, so it yields False and the
        ' OK handler leaves the dialog open.
        If txt_customer_name.Text.Length() <= 0 Then
            MsgBox("Please,enter customer name", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Function
        End If
        Dim cn As SqlConnection = conn.Get_Connection()
        Dim cmd As SqlCommand
        cmd = cn.CreateCommand()
        cmd.CommandType = CommandType.StoredProcedure
        ' The transaction begins before either procedure runs, so both writes commit or roll back
        ' together.
        myTrans = cn.BeginTransaction()
        cmd.Connection = cn
        cmd.Transaction = myTrans


        Try

            cmd.CommandText = "update_sl_customer_master"
            ' Sent as "0" and overwritten by the procedure, then read back once ExecuteNonQuery
            ' returns.
            cmd.Parameters.Add("@customer_id", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@customer_id").Value = "0"

            cmd.Parameters.Add("@customer_name_en", IsNull(txt_customer_name.Text, "Unknown Name"))
            cmd.Parameters.Add("@customer_name_ar", txt_other_name.Text)
            cmd.Parameters.Add("@cr_no", txt_cpr.Text)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.ExecuteNonQuery()

            Dim customer_id As String
            customer_id = cmd.Parameters("@customer_id").Value
            ' The command keeps its connection and transaction, so the address write joins the
            ' same transaction.
            update_addresses(cmd, customer_id)

            myTrans.Commit()
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()


            Return True

        Catch e As Exception
            Try
                myTrans.Dispose()
                MsgBox(e.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex As SqlException
                If (myTrans.Connection IsNot Nothing) Then
                    Console.WriteLine("An exception of type " + ex.GetType().ToString() + " was encountered while attempting to roll back the transaction.")
                End If
            End Try
            Console.WriteLine("An exception of type " + e.GetType().ToString() + "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
            cn.Dispose()
        End Try
    End Function
    Public Function update_addresses(ByVal cmd As SqlCommand, ByVal customer_id As String) As Boolean
        Try
            ' Clearing drops the customer parameters left on the shared command, which the address
            ' procedure would otherwise also receive.
            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_address_master"
            cmd.Parameters.Add("@address_id", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@address_id").Value = "0"

            ' Links the address to the customer through the id just read back.
            cmd.Parameters.Add("@objectid", (customer_id))
            cmd.Parameters.Add("@address_type_id", 1)
            cmd.Parameters.Add("@city_id", cmb_city.SelectedValue)
            cmd.Parameters.Add("@area_id", 0)
            cmd.Parameters.Add("@block", txt_block.Text)
            cmd.Parameters.Add("@road", txt_road.Text)
            cmd.Parameters.Add("@building", txt_building.Text)
            cmd.Parameters.Add("@flat", txt_flat.Text)
            cmd.Parameters.Add("@fax", txt_fax.Text)
            cmd.Parameters.Add("@mobile", txt_mobile.Text)
            cmd.Parameters.Add("@phone", txt_phone.Text)
            cmd.Parameters.Add("@email", txt_email.Text)
            cmd.Parameters.Add("@website", "")
            cmd.Parameters.Add("@other", txt_other.Text)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            ' Rolling back here also undoes the customer row, since both writes share myTrans.
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click

        If update_customer_master() = True Then
            ' Setting DialogResult closes a form shown with ShowDialog and reports OK to its
            ' caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
