' Records a cash collection from a credit customer and prints a receipt for it. The user picks a
' customer in a selection dialog, which fills the code and name and loads the outstanding balance.
' Submitting first checks an employee privilege. It then runs two stored procedures inside one
' transaction: the first creates a payment record and returns its id, and the second posts the
' same amount, negated, against the customer. After the commit a one-row receipt table is built.
' On success the drawer opens, the receipt prints and the form closes. Loading needs a default
' payment type in the shared payment-type dataset, or the form closes at once.
Imports System.Data.SqlClient
Imports MelriLio.conn
Public Class frm_credit_customer
    ''' <summary>
    ''' Result of submit_collection. Status becomes True only after both procedures have run and the
    ''' transaction has committed, and dst then holds the receipt table for the report. On the
    ''' exception path the function reaches its end without a Return, so the caller gets a default
    ''' value: Status False and dst Nothing.
    ''' </summary>
    Structure Submit_status
        Dim Status As Boolean
        Dim dst As DataSet
    End Structure
    Public open_drawer_master_id As Integer
    ''' <summary>
    ''' Created anew on each submit so that both procedure calls share one transaction.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Dim defaulte_currency As String
    ''' <summary>
    ''' Balance is the sum of net_amt over all payment rows for the customer. Collections are stored
    ''' negated (see submit_collection), so each one lowers this sum.
    ''' </summary>
    Public Sub find_customer_balance(customer_id)
        Dim cn As SqlConnection = Nothing
        Try
            ' Reset first, so the box shows 0 when there are no rows or the query fails.
            txt_credit_balance.Text = 0
            Dim cmd As SqlClient.SqlCommand
            cn = Get_Connection()
            Dim dst As New DataSet
            Dim sql As String = "select sum(net_amt) as net_amt from pos_job_order_payment_customer where customer_id = @customer_id"
            cmd = New SqlClient.SqlCommand(sql, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@customer_id", customer_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst, "pos_job_order_payment_customer")
            If dst.Tables.Count > 0 Then
                If dst.Tables(0).Rows.Count > 0 Then
                    ' A SUM over no matching rows still returns one row with a NULL value, which
                    ' IsNull is given 0 as its fallback for.
                    txt_credit_balance.Text = IsNull(dst.Tables(0).Rows(0).Item("net_amt"), 0)
                End If
            End If

            If Not IsNothing(cn) Then

                If cn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()
            dst.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        Finally
            If Not IsNothing(cn) Then
                cn.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Clearing balance and cash first stops values from the previously chosen customer from
    ''' lingering if the lookup fails.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frm_select_credit_customer
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_credit_balance.Text = 0
            txt_cash.Text = 0
            txt_customer_code.Text = IsNull(frm.DataGridView1.CurrentRow.Cells("customer_id").Value, "")
            txt_customer_name.Text = IsNull(frm.DataGridView1.CurrentRow.Cells("customer_name_en").Value, "")
            Me.find_customer_balance(Me.txt_customer_code.Text)
        End If
    End Sub

    ''' <summary>
    ''' Blanks a zero amount on entry so that typing replaces it instead of being appended to "0".
    ''' </summary>
    Private Sub txt_cash_GotFocus(sender As Object, e As EventArgs) Handles txt_cash.GotFocus
        If IsNumeric(Me.txt_cash.Text) Then
            If CDbl(Me.txt_cash.Text) = 0 Then
                Me.txt_cash.Text = Nothing
            End If
        End If
    End Sub

    Private Sub txt_cash_TextChanged(sender As Object, e As EventArgs) Handles txt_cash.TextChanged

    End Sub

    ''' <summary>
    ''' Resets non-numeric input to 0, because submit_collection converts this text with CDbl and
    ''' CDec.
    ''' </summary>
    Private Sub txt_cash_Validated(sender As Object, e As EventArgs) Handles txt_cash.Validated
        If Not IsNumeric(Me.txt_cash.Text) Then
            Me.txt_cash.Text = 0
        End If

    End Sub
    Function submit_collection() As Submit_status
        ' Removes minus signs so the entered amount is always positive; for example "-50" becomes
        ' "50", giving a payment of 50 and a credit entry of -50.
        If Me.txt_cash.Text.Contains("-") Then
            Me.txt_cash.Text = Me.txt_cash.Text.Replace("-", "")
        End If
        Dim cn As SqlConnection = Get_Connection()
        Dim sts As New Submit_status
        Dim CMD As SqlClient.SqlCommand = cn.CreateCommand
        CMD.CommandType = CommandType.StoredProcedure
        ' Nothing is committed until both procedures have succeeded at the Commit below.
        myTrans = cn.BeginTransaction
        CMD.Connection = cn
        CMD.Transaction = myTrans

        Try
            CMD.Parameters.Clear()
            CMD.CommandText = "update_pos_job_order_payment"
            CMD.CommandType = CommandType.StoredProcedure
            ' Sent as 0 and read back after execution as the new payment id, which links the
            ' credit row and appears as the receipt number.
            CMD.Parameters.Add("@job_payment_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            CMD.Parameters("@job_payment_id").Value = 0

            CMD.Parameters.Add("@job_order_id", 0)
            CMD.Parameters.Add("@paid", Me.txt_cash.Text)
            CMD.Parameters.Add("@net_amt", Me.txt_cash.Text)
            CMD.Parameters.Add("@rounding", currency_decimal)
            CMD.Parameters.Add("@pos_shift_id", pos_shift_id)
            CMD.Parameters.Add("@emp_id", login_emp_id)
            CMD.Parameters.Add("@branch_payment_type_id", defaulte_currency)
            CMD.Parameters.Add("@acc_id", 0)
            CMD.Parameters.Add("@journal_id", 0)
            CMD.Parameters.Add("@assign_to", 1)
            CMD.Parameters.Add("@payment_type_rate", 1)
            CMD.Parameters.Add("@pos_job_order_type_id", 1)
            CMD.Parameters.Add("@branch_master_id", branch_master_id)
            CMD.Parameters.Add("@company_master_id", company_master_id)
            CMD.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
            CMD.Parameters.Add("@drawer_branch_master_id", branch_master_id)

            CMD.Parameters.Add("@sys_pos_id", pos_id)
            CMD.Parameters.Add("@sales_date", Sales_Date)

            CMD.ExecuteNonQuery()
            Dim job_payment_id As Integer = CMD.Parameters("@job_payment_id").Value
            CMD.Parameters.Clear()
            CMD.CommandText = "update_pos_job_order_credit_payment"
            CMD.CommandType = CommandType.StoredProcedure
            CMD.Parameters.Add("@job_order_id", 0)
            CMD.Parameters.Add("@job_payment_id", job_payment_id)
            CMD.Parameters.Add("@assign_to", 1)
            CMD.Parameters.Add("@pos_job_order_type_id", 1)
            CMD.Parameters.Add("@voucher_no", 0)
            ' Negated so the collection reduces the customer's summed balance; for example, cash
            ' of 50 is stored as -50.
            CMD.Parameters.Add("@net_amt", CDbl(Me.txt_cash.Text) * -1)

            CMD.Parameters.Add("@emp_id", login_emp_id)
            ' The customer code is passed as the creditor.
            CMD.Parameters.Add("@creditor_id", Me.txt_customer_code.Text)
            CMD.Parameters.Add("@branch_master_id", branch_master_id)
            CMD.Parameters.Add("@company_master_id", company_master_id)


            CMD.ExecuteNonQuery()

            myTrans.Commit()
            Dim dst As New DataSet
            dst.Tables.Add("ccc")
            dst.Tables(0).Columns.Add("company")
            dst.Tables(0).Columns.Add("branch")

            dst.Tables(0).Columns.Add("no")
            dst.Tables(0).Columns.Add("cust_code")
            dst.Tables(0).Columns.Add("cust_name")
            dst.Tables(0).Columns.Add("net")
            dst.Tables(0).Columns.Add("balance")
            dst.Tables(0).Columns.Add("shift_id")
            dst.Tables(0).Columns.Add("user")
            dst.AcceptChanges()
            Dim dr As DataRow = dst.Tables(0).Rows.Add
            dr("company") = frm_new_main.lbl_company_name.Text
            dr("branch") = frm_new_main.lbl_branch_name.Text
            dr("no") = job_payment_id
            dr("cust_code") = Me.txt_customer_code.Text
            dr("cust_name") = Me.txt_customer_name.Text
            dr("net") = Format(CDec(Me.txt_cash.Text), currency_format)
            ' Uses the balance loaded before this submit; for example, a balance of 200 minus cash
            ' of 50 prints 150.
            dr("balance") = Format(CDec(Me.txt_credit_balance.Text) - CDec(Me.txt_cash.Text), currency_format)
            dr("shift_id") = pos_shift_id
            dr("user") = frm_new_main.lbl_emp_name.Text
            dst.AcceptChanges()
            ' The caller gets a copy, so disposing the local dataset does not affect the returned
            ' table.
            sts.dst = dst.Copy
            dst.Dispose()
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                    SqlConnection.ClearAllPools()
                End If
            End If
            cn.Dispose()
            CMD.Dispose()
            sts.Status = True
            GC.Collect()
            Return sts
        Catch ex As Exception

            Try
                myTrans.Dispose()
                MsgBox(ex.Message)
                GC.Collect()
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType().ToString() + " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " + ex.GetType().ToString() + "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
            If Not IsNothing(cn) Then
                cn.Dispose()
            End If
            GC.Collect()
        End Try
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Uses the first row's sys_privilage_value; when it is False, clicking does nothing.
        If CBool(get_emp_privilage(Privilage_parameters.Collect_Sales_From_Customer, Nothing)(0)("sys_privilage_value")) = True Then
            Dim sts As Submit_status = Me.submit_collection()
            If sts.Status = True Then
                ' Opening the drawer, printing and closing happen only after a committed submit.
                Open_drawer()
                Dim rpt As New rpt_credit_customer_receipt
                rpt.SetDataSource(sts.dst.Copy)
                rpt.PrintToPrinter(1, True, 0, 0)
                MsgBox("saved receipt voucher")
                Me.Close()
            End If
            ' Runs after both success and failure, reloading the balance from the database.
            Me.find_customer_balance(Me.txt_customer_code.Text)
        End If

    End Sub

    Private Sub frm_credit_customer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the table count is checked; the default comes from the first row of the second
        ' table.
        If dst_sys_branch_payment_type_master.Tables.Count > 0 Then
            Me.defaulte_currency = dst_sys_branch_payment_type_master.Tables(1).Rows(0).Item("branch_payment_type_id")
        Else
            MsgBox("Please,configure default currency !")
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
