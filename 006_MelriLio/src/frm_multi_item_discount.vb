''' <summary>
''' Lets the user split an existing job order into a return. Usr_bill2 holds the original order's
''' lines, and Usr_bill1 starts as a new order whose header is copied from the original with
''' job_order_id set to 0. Lines move between the two bills through transfere_transactions, and both
''' totals are refreshed after each move. Return_type and load_old_returns have to be set before the
''' form loads, because Load hides btn_submite for Paid and adds quantities from earlier returns to
''' the original's sale lines. Usr_bill1 can then get line discounts, be sent to the payment form
''' and be saved as a return order, while submit_return_none_paid_order writes an order in a single
''' SQL transaction.
''' </summary>
Public Class frm_multi_item_discount
    Public Enum ReturnType
        Paid = 0
        Not_Paid = 1
    End Enum
    Dim dst_old_returns As DataSet
    ''' <summary>
    ''' Sums the quantity already recorded in pos_job_order_tran_return for each original line and
    ''' item of one job order. HAVING filters only on grouping columns, so each group passes or
    ''' fails as a whole.
    ''' </summary>
    Public Sub load_old_returns(branch_master_id As Integer, company_master_id As Integer, job_order_id As Integer)
        Try
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT job_order_tran_id, branch_master_id, company_master_id, drawer_branch_master_id, job_order_id, item_master_id, SUM(qty) AS qty FROM pos_job_order_tran_return GROUP BY job_order_tran_id, branch_master_id, company_master_id, drawer_branch_master_id, job_order_id, item_master_id  having branch_master_id=@branch_master_id and company_master_id=@company_master_id and job_order_id=@job_order_id", Connect)

            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@job_order_id", job_order_id)

            dst_old_returns = New DataSet
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst_old_returns, "pos_job_order_tran_return")
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Property open_drawer_master_id As Integer

    Dim rtn_type As ReturnType
    ''' <summary>
    ''' The setter only ever shows btn_submite (for Not_Paid). Hiding it for Paid is done in Load,
    ''' so the value has to be set before the form is shown.
    ''' </summary>
    Property Return_type As ReturnType
        Get
            Return rtn_type
        End Get
        Set(value As ReturnType)
            rtn_type = value
            Select Case value
                Case ReturnType.Paid
                Case ReturnType.Not_Paid
                    btn_submite.Visible = True
            End Select
        End Set
    End Property
    Private Sub frm_multi_item_discount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Return_type
            Case ReturnType.Paid
                btn_submite.Visible = False
            Case ReturnType.Not_Paid
        End Select
        ' Usr_bill2.dst_bill must already contain "tran" and "order" tables when the form loads.
        Usr_bill2.dg_bill.DataSource = Usr_bill2.dst_bill
        Usr_bill2.dg_bill.DataMember = "tran"
        If Usr_bill2.dst_bill.Tables("order").Rows.Count > 0 Then
            ' Takes the service charge from the original header and uses 0 when it is null or when
            ' there is no header row.
            Usr_bill2.btn_service_charge.Text = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0)("job_order_service_charge"), 0)
        Else
            Usr_bill2.btn_service_charge.Text = 0
        End If

        Usr_bill1.load_new(Nothing, 1)
        ' The new order row is added after load_new, so it ends up in Usr_bill1's reset dataset.
        Dim dr_order = Usr_bill1.dst_bill.Tables("order").Rows.Add()
        If Usr_bill2.dst_bill.Tables("order").Rows.Count > 0 Then
            ' Stamps the current branch and company on the original header, then accepts the
            ' change so it does not show up as a pending edit.
            Usr_bill2.dst_bill.Tables("order").Rows(0)("branch_master_id") = branch_master_id
            Usr_bill2.dst_bill.Tables("order").Rows(0)("company_master_id") = company_master_id
            Usr_bill2.dst_bill.AcceptChanges()
            ' Copies the header by column position, so both order tables need the same column
            ' order. If Usr_bill1's table had fewer columns, this loop would throw.
            For index = 0 To Usr_bill2.dst_bill.Tables("order").Rows(0).ItemArray.Length - 1
                dr_order(index) = Usr_bill2.dst_bill.Tables("order").Rows(0)(index)
            Next
        End If
        ' Clears the original order's id on the copied header. Button1_Click later reads this
        ' value into submit_frm.job_order_id.
        dr_order("job_order_id") = 0
        For Each dr_tran As DataRow In Usr_bill2.dst_bill.Tables("tran").Rows
            dr_tran("branch_master_id") = branch_master_id
            dr_tran("company_master_id") = company_master_id
            ' Each pass accepts changes on the whole dataset, which ends the same as one call
            ' after the loop.
            Usr_bill2.dst_bill.AcceptChanges()
        Next


        Usr_bill1.dst_bill.AcceptChanges()
        Usr_bill1.load_order_mode_list()
        ' Read only when Usr_bill2's grid has a selected row.
        If Usr_bill2.dg_bill.SelectedRows.Count > 0 Then
            Dim job_order_tran_id = CInt(Usr_bill2.dg_bill.SelectedRows(0).Cells("job_order_tran_id").Value)
            Dim qty = CInt(Usr_bill2.dg_bill.SelectedRows(0).Cells("qty").Value)
        End If

        ' Only lines with job_order_tran_type_id 1 are adjusted. Example: a line with qty 3 and
        ' earlier returns of 2 for the same job_order_tran_id becomes qty 5; a null qty counts as
        ' 0. Only the first matching grouped row is added.
        For Each drx In Usr_bill2.dst_bill.Tables("tran").Select("job_order_tran_type_id=1")
            If Not IsNothing(dst_old_returns) AndAlso dst_old_returns.Tables.Count > 0 AndAlso dst_old_returns.Tables(0).Rows.Count > 0 Then

                Dim drx_old = dst_old_returns.Tables(0).Select(" job_order_tran_id=" & drx("job_order_tran_id"))
                If drx_old.Length > 0 Then
                    drx("qty") = IsNull(drx("qty"), 0) + drx_old(0)("qty")
                End If

            End If

        Next

        ' Makes the adjusted quantities the new baseline before the totals are recalculated.
        Usr_bill2.dst_bill.AcceptChanges()
        Usr_bill2.update_job_total()

    End Sub
    ''' <summary>
    ''' Moves the selected original line into the new bill only when its qty is numeric and above 0.
    ''' A qty of 0 or non-numeric text does nothing.
    ''' </summary>
    Private Sub btn_return_Click(sender As Object, e As EventArgs) Handles btn_send_to_dicount.Click
        If Usr_bill2.dg_bill.SelectedRows.Count > 0 AndAlso Not IsNothing(Usr_bill2.dg_bill.SelectedRows(0)) Then
            If IsNumeric(Usr_bill2.dg_bill.SelectedRows(0).Cells("qty").Value) AndAlso Not Usr_bill2.dg_bill.SelectedRows(0).Cells("qty").Value <= 0 AndAlso Not Usr_bill2.dg_bill.SelectedRows(0).Cells("qty").Value <= 0 Then
                transfere_transactions(Usr_bill2.dg_bill.SelectedRows(0).Cells("job_order_tran_id").Value, Usr_bill2.dst_bill, Usr_bill1.dst_bill)
                Usr_bill2.update_job_total()
                Usr_bill1.update_job_total()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs at least one line in Usr_bill1 and stops if Usr_bill2's total is negative. CDec throws
    ''' if that text is not numeric.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        If Not IsNothing(Usr_bill1.dst_bill) AndAlso Usr_bill1.dst_bill.Tables.Count > 0 Then
            If Usr_bill1.dst_bill.Tables("tran").Rows.Count > 0 Then
                If CDec(Usr_bill2.txt_total_bill.Text) < 0 Then
                    MsgBox("Can not modify bill less than Zero amount!")
                    Return
                End If

                Dim submit_frm As New frm_pos_job_payment
                ' Sets up the payment form as a return collection screen, using Usr_bill1's
                ' dataset, total and discount.
                submit_frm.pos_job_order_type_id = 2
                submit_frm.Text = "Return Collection Screen"
                submit_frm.btn_sub_add.Text = "Return"
                submit_frm.dst_job_order = Usr_bill1.dst_bill
                submit_frm.txt_total_bill.Text = Usr_bill1.txt_total_bill.Text
                submit_frm.btn_discount.Text = Usr_bill1.btn_discount.Text
                submit_frm.job_order_id = IsNull(Usr_bill1.dst_bill.Tables("order").Rows(0)("job_order_id"), 0)
                ' While Usr_bill2's grid still has rows, the header amounts take the total shown
                ' on the payment form, with discount and service charge set to 0. Otherwise the
                ' discount is stored negated, so "10" becomes -10.
                If Usr_bill2.dg_bill.Rows.Count > 0 Then
                    Usr_bill1.dst_bill.Tables("order").Rows(0)("job_order_amt") = submit_frm.txt_total_bill.Text
                    Usr_bill1.dst_bill.Tables("order").Rows(0)("job_order_tran_amt") = submit_frm.txt_total_bill.Text
                    Usr_bill1.dst_bill.Tables("order").Rows(0)("job_order_discount") = 0
                    Usr_bill1.dst_bill.Tables("order").Rows(0)("job_order_service_charge") = 0
                Else
                    Usr_bill1.dst_bill.Tables("order").Rows(0)("job_order_discount") = CDbl(submit_frm.btn_discount.Text) * -1

                End If
                Dim org_invo_details As Original_invoice_details
                org_invo_details = Nothing
                ' The original order's identity comes from Usr_bill2's header, and each field
                ' falls back to 0 when null.
                org_invo_details.job_order_id = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0)("job_order_id"), 0)
                org_invo_details.branch_master_id = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0)("branch_master_id"), 0)
                org_invo_details.company_master_id = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0)("company_master_id"), 0)
                org_invo_details.drawer_branch_master_id = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0)("drawer_branch_master_id"), 0)
                ' Payment rows are cleared so the payment form starts with no payments.
                submit_frm.dst_job_order.Tables("payment").Rows.Clear()
                ' If the dialog is cancelled, the form closes without saving. If the save fails,
                ' the form stays open.
                If submit_frm.ShowDialog() = DialogResult.OK Then

                    Usr_bill1.dst_bill.AcceptChanges()

                    ' Takes the dataset back from the payment form, including any payments entered
                    ' there, before submitting it as a return order.
                    Usr_bill1.dst_bill = submit_frm.dst_job_order
                    Usr_bill1.dst_bill.AcceptChanges()

                    Dim submit_status = submit_job_order(Connect, Usr_bill1.dst_bill, IsNull(Usr_bill1.txt_total_bill.Text, 0), IsNull(Usr_bill1.btn_service_charge.Text, 0), pos_job_order_type_id.Return_order, open_drawer_master_id, False, org_invo_details, False, SubmitMode.None)
                    If submit_status.Status Then
                        If submit_frm.PrintReceipt Then
                            PrintBill(Print_Mode.Return_Process, submit_status.dst, "Return Invoice")
                        End If

                        Me.Close()
                        Return
                    End If
                Else
                    Me.Close()
                    Return
                End If
            Else
                MsgBox("Please select which item you want to return !!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected new-bill line back to the original bill. Unlike the forward move, this
    ''' does not check qty.
    ''' </summary>
    Private Sub btn_reverse_Click(sender As Object, e As EventArgs) Handles btn_reverse.Click
        If Usr_bill1.dg_bill.SelectedRows.Count > 0 AndAlso Not IsNothing(Usr_bill1.dg_bill.SelectedRows(0)) Then
            transfere_transactions(Usr_bill1.dg_bill.SelectedRows(0).Cells("job_order_tran_id").Value, Usr_bill1.dst_bill, Usr_bill2.dst_bill)
            Usr_bill1.update_job_total()
            Usr_bill2.update_job_total()
        End If
    End Sub

    Private Sub btn_submite_Click(sender As Object, e As EventArgs) Handles btn_submite.Click
        ' Setting DialogResult closes a modally shown form and hands OK to the caller.
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Updates the order header through Get_update_pos_job_order_master, writes each type-1 line
    ''' whose status is "new", then reduces stock, all in one transaction on cn. The connection must
    ''' already be open. Using disposes it when the function ends, so the caller cannot reuse it. On
    ''' an exception the transaction is rolled back and the function returns Nothing.
    ''' </summary>
    Function submit_return_none_paid_order(ByVal joborderid As Integer, ByVal cn As SqlClient.SqlConnection,
                                           ByVal dst_job_order As DataSet) As DataSet
        Using (cn)
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand()
            Dim trans As SqlClient.SqlTransaction = cn.BeginTransaction("submit_return_none_paid_order")
            cmd.Connection = cn
            cmd.Transaction = trans
            Dim dr_order As DataRow
            Try
                dst_job_order.AcceptChanges()
                dr_order = dst_job_order.Tables("order").Rows(0)

                cmd.Parameters.Clear()
                cmd.CommandText = Get_update_pos_job_order_master()
                cmd.CommandType = CommandType.Text
                ' InputOutput lets the header query read and pass back the order id.
                cmd.Parameters.Add("@job_order_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cmd.Parameters("@job_order_id").Value = joborderid
                cmd.Parameters.Add("@job_order_ref", dr_order.Item("job_order_ref"))
                cmd.Parameters.Add("@pos_shift_id", dr_order.Item("pos_shift_id"))
                cmd.Parameters.Add("@job_order_mode_id", dr_order.Item("job_order_mode_id"))
                cmd.Parameters.Add("@job_order_status_id", dr_order.Item("job_order_status_id"))
                cmd.Parameters.Add("@job_order_discount", dr_order.Item("job_order_discount"))
                ' Service charge and the amounts below come from Usr_bill2's controls, not from
                ' dst_job_order.
                cmd.Parameters.Add("@job_order_service_charge", (IsNull(Usr_bill2.btn_service_charge.Text, "")))
                cmd.Parameters.Add("@emp_id", login_emp_id)
                cmd.Parameters.Add("@cover", 1)
                cmd.Parameters.Add("@pos_job_order_type_id", dr_order.Item("pos_job_order_type_id"))
                ' Example: total 100, service charge 5 and discount 10 give job_order_amt 95.
                Dim job_order_amt = CDec(Usr_bill2.txt_total_bill.Text) + CDec(Usr_bill2.btn_service_charge.Text) - CDec(Usr_bill2.btn_discount.Text)
                cmd.Parameters.Add("@job_order_amt", job_order_amt)
                cmd.Parameters.Add("@customer_id", dr_order.Item("customer_id"))
                cmd.Parameters.Add("@address_id", dr_order.Item("address_id"))
                cmd.Parameters.Add("@job_order_alias", dr_order.Item("job_order_alias"))
                cmd.Parameters.Add("@job_order_comment", dr_order.Item("job_order_comment"))
                cmd.Parameters.Add("@job_order_tran_amt", CDec(Usr_bill2.txt_total_bill.Text))
                ' The order is saved as unpaid with VAT 0, and the drawer branch is the current
                ' branch.
                cmd.Parameters.Add("@paid_status", 0)
                cmd.Parameters.Add("@branch_master_id", branch_master_id)

                cmd.Parameters.Add("@company_master_id", company_master_id)
                cmd.Parameters.Add("@emp_waiter_id", dr_order.Item("emp_waiter_id"))
                cmd.Parameters.Add("@drawer_branch_master_id", branch_master_id)
                cmd.Parameters.Add("@fire", dr_order.Item("fire"))
                cmd.Parameters.Add("@vat_amt", 0)
                cmd.Parameters.Add("@price_list_master_id", dr_order.Item("price_list_master_id"))
                cmd.Parameters.Add("@sales_date", Sales_Date)
                cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                cmd.Parameters.Add("@sys_pos_id", pos_id)
                cmd.ExecuteNonQuery()

                For Each dr_tran In dst_job_order.Tables("tran").Select(" job_order_tran_type_id  = 1")

                    If dr_tran("status") = "new" Then
                        update_pos_job_order_tran(trans, cmd, dr_tran, joborderid, dst_job_order, pos_job_order_type_id.Return_order, Nothing, SubmitMode.None)
                    End If
                Next
                ' Uses the same command, so the stock change commits or rolls back together with
                ' the header and lines.
                pos_minus_stock(cmd, dst_job_order, joborderid, dr_order("branch_master_id"), Default_Inventory_master_id)
                dst_job_order.AcceptChanges()

                trans.Commit()
                ' The reload runs on Connect after the commit, because cn will be disposed.
                Return mdl_order.load_pos_job_order(joborderid, Nothing, Nothing, branch_master_id, Connect, False)
            Catch ex As Exception
                ' The error is only written to the console, so the caller sees nothing but a
                ' Nothing result.
                Console.WriteLine("Commit Exception Type: {0}", ex.GetType())
                Console.WriteLine("  Message: {0}", ex.Message)

                ' Attempt to roll back the transaction. 
                Try
                    trans.Rollback()
                Catch ex2 As Exception
                    ' This catch block will handle any errors that may have occurred 
                    ' on the server that would cause the rollback to fail, such as 
                    ' a closed connection.
                    Console.WriteLine("Rollback Exception Type: {0}", ex2.GetType())
                    Console.WriteLine("  Message: {0}", ex2.Message)
                End Try

            End Try
        End Using

    End Function

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' Disposes the form directly without setting DialogResult.
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Usr_bill1.dg_bill.Rows.Count > 0 Then
            Dim frm As New frm_line_discount
            frm.btn_specific_items.Visible = False
            ' The discount form edits a copy, so cancelling leaves Usr_bill1's data unchanged.
            frm.dst_bill = Usr_bill1.dst_bill.Copy
            Dim row = Usr_bill1.dg_bill.SelectedRows(0)
            frm.Selected_amt = row.Cells("net_price").Value


            Dim tot_main As Double = IsNull(Usr_bill1.dst_bill.Tables("tran").Compute("sum(net_price)", ""), 0)
            Dim tot_line As Double = IsNull(Usr_bill1.dst_bill.Tables("tran").Compute("sum(line_discount)", ""), 0)

            ' Example: net prices that sum to 90 plus line discounts of 10 give Total_Amt 100.
            ' Null sums count as 0.
            frm.Total_Amt = tot_main + tot_line
            If frm.ShowDialog = DialogResult.OK Then
                ' After OK, the edited copy replaces the bill data. A percentage is then applied
                ' only if it is numeric and between 0 and 100.
                Usr_bill1.dst_bill = frm.dst_bill
                If IsNumeric(IsNull(frm.txt_disc_perc.Text, 0)) AndAlso frm.txt_disc_perc.Text >= 0 AndAlso frm.txt_disc_perc.Text <= 100 Then

                    ' With rd_all checked, every grid row gets the discount; otherwise only the
                    ' row that was selected when the button was clicked.
                    If frm.rd_all.Checked Then
                        For Each dg_r As DataGridViewRow In Usr_bill1.dg_bill.Rows
                            frm_pos.Apply_Line_Discount(dg_r, frm.txt_disc_perc.Text)
                        Next
                    Else
                        frm_pos.Apply_Line_Discount(row, frm.txt_disc_perc.Text)
                    End If

                End If


            End If
        End If
    End Sub


End Class
