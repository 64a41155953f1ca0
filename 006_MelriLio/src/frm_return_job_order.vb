''' <summary>
''' Splits a saved job order into the lines that stay and the lines being returned, using two bill
''' controls: Usr_bill2 holds the original order and Usr_bill1 a new return bill built from a copy
''' of the original's order row. The return and reverse buttons move single lines between them, and
''' both totals are recomputed after each move. Quantities from earlier returns, which
''' load_old_returns must load before the form is shown, are folded into the original's lines on
''' load. Return_type picks how the return is finished: a paid return goes through the payment
''' dialog and submit_job_order, while an unpaid one rewrites the existing order in one transaction
''' through submit_return_none_paid_order.
''' </summary>
Public Class frm_return_job_order
    ''' <summary>
    ''' Filled only by load_old_returns and read only in the Load handler; while it is Nothing, the
    ''' original lines keep the quantities they were loaded with.
    ''' </summary>
    Dim dst_old_returns As DataSet
    Public Sub load_old_returns(ByVal branch_master_id As Integer, ByVal company_master_id As Integer, ByVal job_order_id As Integer)
        Try
            ' Sums qty per original line across all earlier return records. The HAVING clause
            ' filters only on grouped columns, so it keeps the same rows a WHERE filter would, one
            ' per job_order_tran_id and its other keys.
            Dim Cmd As New SqlClient.SqlCommand("SELECT job_order_tran_id, branch_master_id, company_master_id, drawer_branch_master_id, job_order_id, item_master_id, SUM(qty) AS qty FROM pos_job_order_tran_return" & _
                                                " GROUP BY job_order_tran_id, branch_master_id, company_master_id, drawer_branch_master_id, job_order_id, item_master_id " & _
                                                " having branch_master_id=@branch_master_id and company_master_id=@company_master_id and job_order_id=@job_order_id", Connect)
            Cmd.CommandType = CommandType.Text
            Cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Cmd.Parameters.Add("@company_master_id", company_master_id)
            Cmd.Parameters.Add("@job_order_id", job_order_id)
            ' The DataSet is replaced before filling, so the result of an earlier call is dropped
            ' even if this fill then fails.
            dst_old_returns = New DataSet
            Dim da As New SqlClient.SqlDataAdapter(Cmd)
            da.Fill(dst_old_returns, "pos_job_order_tran_return")

        Catch ex As Exception

            ' On failure the message is shown and the form still opens; lines then keep their
            ' loaded quantities unless some rows were read.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try

    End Sub
    ''' <summary>
    ''' The enum defaults to Paid (0), so a form whose Return_type is never set finishes through the
    ''' payment path.
    ''' </summary>
    Public Enum ReturnType As Integer
        Paid = 0
        Not_Paid = 1
    End Enum
    ''' <summary>
    ''' Passed on to the order update and to submit_job_order, tying the return to an open drawer.
    ''' </summary>
    Public Property open_drawer_master_id As Integer
    Dim rtn_type As ReturnType
    Public Property Return_type As ReturnType
        Get
            Return rtn_type
        End Get
        Set(value As ReturnType)
            ' The setter only makes its button visible and the Load handler only hides the other
            ' one, so setting this before the form loads leaves exactly one finishing button on
            ' screen.
            rtn_type = value
            Select Case value
                Case ReturnType.Paid
                    btn_total.Visible = True
                Case ReturnType.Not_Paid
                    btn_submite.Visible = True
            End Select
        End Set
    End Property

    Private Sub frm_return_job_order_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case Return_type
            Case ReturnType.Paid
                btn_submite.Visible = False

            Case ReturnType.Not_Paid
                btn_total.Visible = False

        End Select
        '----------------------------------------------------

        Usr_bill2.dg_bill.DataSource = Usr_bill2.dst_bill
        ' The grid shows the original's "tran" table directly, so moving or editing rows in that
        ' table updates the grid.
        Usr_bill2.dg_bill.DataMember = "tran"

        '---------------------------------------------------

        If Usr_bill2.dst_bill.Tables("order").Rows.Count > 0 Then
            ' The original's stored service charge is shown on its bill; with no order row it is
            ' set to 0.
            Usr_bill2.btn_service_charge.Text = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0).Item("job_order_service_charge"), 0)
        Else
            Usr_bill2.btn_service_charge.Text = 0
        End If
        '----------------------------------------------------

        Usr_bill1.load_new(Nothing, 1)

        ' The return bill needs a single order row to carry the header fields; it is added to the
        ' bill that load_new has just prepared.
        Dim order_row As DataRow = Usr_bill1.dst_bill.Tables("order").Rows.Add

        If Usr_bill2.dst_bill.Tables("order").Rows.Count > 0 Then
            ' Both ids are set to the current branch and company first, so the copy below carries
            ' them too.
            Usr_bill2.dst_bill.Tables("order").Rows(0).Item("branch_master_id") = branch_master_id
            Usr_bill2.dst_bill.Tables("order").Rows(0).Item("company_master_id") = company_master_id
            Usr_bill2.dst_bill.AcceptChanges()

            ' Copies column by column by index, which depends on both order tables having the same
            ' columns in the same order.
            For n = 0 To Usr_bill2.dst_bill.Tables("order").Rows(0).ItemArray.Length - 1
                order_row(n) = Usr_bill2.dst_bill.Tables("order").Rows(0).Item(n)
            Next
        End If
        ' Everything from the original header is kept except the id; the original's id is read
        ' later from Usr_bill2 when the return is submitted.
        order_row("job_order_id") = 0
        '----------------------------------------------------
        For Each tran_row As DataRow In Usr_bill2.dst_bill.Tables("tran").Rows
            ' Each original line is stamped with the current branch and company, and AcceptChanges
            ' keeps these edits from counting as pending changes.
            tran_row("branch_master_id") = branch_master_id
            tran_row("company_master_id") = company_master_id
            Usr_bill2.dst_bill.AcceptChanges()
        Next
        '---------------------------------------------------
        Usr_bill1.dst_bill.AcceptChanges()
        '----------------------------------------------------

        Usr_bill1.load_order_mode_list()

        ' These reads need a selected row in the original grid when the form loads;
        ' SelectedRows(0) throws if there is none.
        Dim job_order_tran_id As Integer = Usr_bill2.dg_bill.SelectedRows(0).Cells("job_order_tran_id").Value
        Dim qty As Integer = Usr_bill2.dg_bill.SelectedRows(0).Cells("qty").Value
        '----------------------------------------------------

        For Each tran_row As DataRow In Usr_bill2.dst_bill.Tables("tran").Select("job_order_tran_type_id=1")
            ' Only lines of job_order_tran_type_id 1 are adjusted. Each matching row in the summed
            ' earlier returns is added to the line's quantity, so a qty of 5 with a summed return
            ' of -2 shows 3, and a positive sum raises it instead.
            If Not IsNothing(dst_old_returns) Then
                If dst_old_returns.Tables.Count > 0 Then
                    If dst_old_returns.Tables(0).Rows.Count > 0 Then
                        Dim rows() As DataRow = dst_old_returns.Tables(0).Select(" job_order_tran_id=" & tran_row.Item("job_order_tran_id"))

                        If rows.Length > 0 Then
                            tran_row.Item("qty") = IsNull(tran_row.Item("qty"), 0) + rows(0).Item("qty")
                        End If

                    End If
                End If
            End If
        Next

        ' Commits the quantity changes so that update_job_total and later moves see them as the
        ' baseline.
        Usr_bill2.dst_bill.AcceptChanges()

        '----------------------------------------------------
        Usr_bill2.update_job_total()
    End Sub

    Private Sub btn_return_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_return.Click
        ' A line moves only when a row is selected and its qty is numeric and above zero;
        ' otherwise the click does nothing.
        If Usr_bill2.dg_bill.SelectedRows.Count > 0 AndAlso Not IsNothing(Usr_bill2.dg_bill.SelectedRows(0)) AndAlso IsNumeric(Usr_bill2.dg_bill.SelectedRows(0).Cells("qty").Value) AndAlso Not (Usr_bill2.dg_bill.SelectedRows(0).Cells("qty").Value <= 0 Or Usr_bill2.dg_bill.SelectedRows(0).Cells("qty").Value <= 0) Then
            ' The selected line's id is passed with the original bill as source and the return
            ' bill as destination, so the line moves from Usr_bill2 to Usr_bill1.
            transfere_transactions(Usr_bill2.dg_bill.SelectedRows(0).Cells("job_order_tran_id").Value, Usr_bill2.dst_bill, Usr_bill1.dst_bill)
            ' Both bills' totals are recomputed because the move changes each of them.
            Usr_bill2.update_job_total()
            Usr_bill1.update_job_total()

        End If
    End Sub

    ''' <summary>
    ''' Finishes a paid return. It needs at least one line on the return bill and refuses when the
    ''' original's remaining total has gone below zero.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_total.Click
        If Not IsNothing(Usr_bill1.dst_bill) Then
            If Usr_bill1.dst_bill.Tables.Count > 0 Then
                If Usr_bill1.dst_bill.Tables("tran").Rows.Count > 0 Then

                    If CDec(Usr_bill2.txt_total_bill.Text) < 0 Then
                        MsgBox("Can not modify bill less than Zero amount!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                        Exit Sub
                    End If
                    '===============================================

                    Dim frm As New frm_pos_job_payment
                    ' Because the payment form gets the same DataSet object as the return bill,
                    ' edits made in the dialog, such as clearing the payment rows below, act on
                    ' the return bill itself.
                    frm.pos_job_order_type_id = 2
                    frm.Text = "Return Collection Screen"
                    frm.btn_sub_add.Text = "Return"
                    frm.dst_job_order = Usr_bill1.dst_bill
                    frm.txt_total_bill.Text = Usr_bill1.txt_total_bill.Text
                    frm.btn_discount.Text = Usr_bill1.btn_discount.Text
                    ''======================Original_invoice_details==================
                    frm.job_order_id = IsNull(Usr_bill1.dst_bill.Tables("order").Rows(0).Item("job_order_id"), 0)

                    ' While the original still has lines, the return header takes the return total
                    ' as both amounts and drops discount and service charge. When every line has
                    ' been moved, the discount text is negated instead, so a discount of 10 is
                    ' stored as -10.
                    If Usr_bill2.dg_bill.Rows.Count > 0 Then
                        Usr_bill1.dst_bill.Tables("order").Rows(0).Item("job_order_amt") = frm.txt_total_bill.Text
                        Usr_bill1.dst_bill.Tables("order").Rows(0).Item("job_order_tran_amt") = frm.txt_total_bill.Text
                        Usr_bill1.dst_bill.Tables("order").Rows(0).Item("job_order_discount") = 0
                        Usr_bill1.dst_bill.Tables("order").Rows(0).Item("job_order_service_charge") = 0
                    Else
                        Usr_bill1.dst_bill.Tables("order").Rows(0).Item("job_order_discount") = frm.btn_discount.Text * -1
                    End If

                    ' The original order's keys are collected so the return can be submitted
                    ' against that invoice.
                    Dim old_order As New Original_invoice_details
                    old_order.job_order_id = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0).Item("job_order_id"), 0)
                    old_order.branch_master_id = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0).Item("branch_master_id"), 0)
                    old_order.company_master_id = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0).Item("company_master_id"), 0)
                    old_order.drawer_branch_master_id = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0).Item("drawer_branch_master_id"), 0)
                    '=====================================================================

                    frm.dst_job_order.Tables("payment").Rows.Clear()
                    ' Cancelling the dialog closes the form without saving anything. After OK, the
                    ' DataSet that came back from the dialog becomes the return bill before it is
                    ' submitted as a Return_order.
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                        Usr_bill1.dst_bill.AcceptChanges()
                        Usr_bill1.dst_bill = frm.dst_job_order
                        Usr_bill1.dst_bill.AcceptChanges()
                        Dim status As Submit_status = submit_job_order(Connect, Usr_bill1.dst_bill, IsNull(Usr_bill1.txt_total_bill.Text, 0), IsNull(Usr_bill1.btn_service_charge.Text, 0), pos_job_order_type_id.Return_order, open_drawer_master_id, False, old_order, False, SubmitMode.None)

                        ' When the submit fails, the form stays open so the user can try again; a
                        ' receipt is printed only if the payment form asked for one.
                        If status.Status = True Then
                            If frm.PrintReceipt = True Then
                                PrintBill(Print_Mode.Return_Process, status.dst, "Return Invoice")
                            End If
                            Me.Close()

                        End If
                    Else
                        Me.Close()



                    End If


                    '===============================================
                Else
                    ' Reached when the return bill has no lines yet.
                    MsgBox("Please select which item you want to return !!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reverses a move: the selected return line goes back to the original bill, and both totals
    ''' are recomputed.
    ''' </summary>
    Private Sub btn_reverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_reverse.Click

        If Usr_bill1.dg_bill.SelectedRows.Count > 0 AndAlso Not IsNothing(Usr_bill1.dg_bill.SelectedRows(0)) Then
            transfere_transactions(Usr_bill1.dg_bill.SelectedRows(0).Cells("job_order_tran_id").Value, Usr_bill1.dst_bill, Usr_bill2.dst_bill)
            Usr_bill1.update_job_total()
            Usr_bill2.update_job_total()

        End If
    End Sub

    ''' <summary>
    ''' Finishes an unpaid return by rewriting the existing order, then prints it as a modified
    ''' bill. As on the paid path, a negative remaining total on the original is refused.
    ''' </summary>
    Private Sub btn_submite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_submite.Click
        Dim frm As New frm_return_reason


        If Not IsNothing(Usr_bill1.dst_bill) Then
            If Usr_bill1.dst_bill.Tables.Count > 0 Then
                If Usr_bill1.dst_bill.Tables("order").Rows.Count > 0 Then
                    If CDec(Usr_bill2.txt_total_bill.Text) < 0 Then
                        MsgBox("Can not modify bill less than Zero amount!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                        Exit Sub
                    End If
                    ''=============================================================
                    Usr_bill1.dst_bill.AcceptChanges()
                    ' The original's job_order_id is the order that gets updated; the return bill
                    ' supplies the header fields and the lines to write.
                    Dim dst As DataSet = submit_return_none_paid_order(IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0).Item("job_order_id"), 0), Connect, Usr_bill1.dst_bill)
                    ' A failed submit has shown its error; the screen stays open.
                    If IsNothing(dst) Then Exit Sub
                    PrintBill(Print_Mode.Modifiy_Process, dst, "Modifiy Bill")
                    Me.Close()
                    ''===============================================================
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Updates the existing unpaid order and writes its returned lines in one transaction. Returns
    ''' the reloaded order after a commit, and Nothing after a rollback, once the error has been
    ''' shown.
    ''' </summary>
    Public Function submit_return_none_paid_order(ByVal joborderid As Integer, ByVal cn As SqlClient.SqlConnection, ByVal dst_job_order As DataSet) As DataSet
        ' The connection passed in stays open: it is the caller's (Connect). Only the command made
        ' here is disposed. BeginTransaction needs the connection to be open already.
        Using cm As SqlClient.SqlCommand = cn.CreateCommand()
            Dim tr As SqlClient.SqlTransaction
            ' Start the transaction.
            tr = cn.BeginTransaction("submit_return_none_paid_order")

            ' Must assign both transaction object and connection
            ' to Command object for a pending local transaction
            cm.Connection = cn
            cm.Transaction = tr

            Try
                ' Marks all rows unchanged before writing; which lines get written is decided by
                ' the status column, not by row state.
                dst_job_order.AcceptChanges()

                '===================================================================
                Dim dr_order As DataRow

                dr_order = dst_job_order.Tables("order").Rows(0)

                cm.Parameters.Clear()
                cm.CommandText = Get_update_pos_job_order_master()
                cm.CommandType = CommandType.Text
                ' The parameter is declared InputOutput, but the id used afterwards is still the
                ' joborderid argument.
                cm.Parameters.Add("@job_order_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cm.Parameters("@job_order_id").Value = joborderid

                cm.Parameters.Add("@job_order_ref", dr_order.Item("job_order_ref"))
                cm.Parameters.Add("@pos_shift_id", dr_order.Item("pos_shift_id"))
                cm.Parameters.Add("@job_order_mode_id", dr_order.Item("job_order_mode_id"))
                cm.Parameters.Add("@job_order_status_id", dr_order.Item("job_order_status_id"))
                cm.Parameters.Add("@job_order_discount", dr_order.Item("job_order_discount"))
                ' The header amounts come from the original bill's controls, which by now show
                ' what is left after lines were moved out.
                cm.Parameters.Add("@job_order_service_charge", IsNull(Usr_bill2.btn_service_charge.Text, ""))
                cm.Parameters.Add("@emp_id", login_emp_id)
                cm.Parameters.Add("@cover", 1)
                cm.Parameters.Add("@pos_job_order_type_id", dr_order.Item("pos_job_order_type_id"))
                ' The order amount is the remaining total plus service charge minus discount; for
                ' example 100 + 10 - 5 gives 105. The transaction amount below is the total alone
                ' (100).
                Dim total_amt As Decimal = ((CDec(Usr_bill2.txt_total_bill.Text) + CDec(Usr_bill2.btn_service_charge.Text)) - CDec(Usr_bill2.btn_discount.Text))
                cm.Parameters.Add("@job_order_amt", total_amt)

                cm.Parameters.Add("@customer_id", dr_order.Item("customer_id"))
                cm.Parameters.Add("@address_id", dr_order.Item("address_id"))
                cm.Parameters.Add("@job_order_alias", dr_order.Item("job_order_alias"))
                cm.Parameters.Add("@job_order_comment", dr_order.Item("job_order_comment"))
                cm.Parameters.Add("@job_order_tran_amt", (CDec(Usr_bill2.txt_total_bill.Text)))
                ' The order is saved as unpaid with no VAT, and its drawer branch is the current
                ' branch.
                cm.Parameters.Add("@paid_status", 0)

                cm.Parameters.Add("@branch_master_id", branch_master_id)
                cm.Parameters.Add("@company_master_id", company_master_id)

                cm.Parameters.Add("@emp_waiter_id", dr_order.Item("emp_waiter_id"))
                cm.Parameters.Add("@drawer_branch_master_id", branch_master_id)
                cm.Parameters.Add("@fire", dr_order.Item("fire"))
                cm.Parameters.Add("@vat_amt", 0)
                cm.Parameters.Add("@price_list_master_id", dr_order.Item("price_list_master_id"))

                cm.Parameters.Add("@sales_date", Sales_Date)
                cm.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                cm.Parameters.Add("@sys_pos_id", pos_id)

                cm.ExecuteNonQuery()

                ''============================================================================

                ''===========================================================================

                For Each row As DataRow In dst_job_order.Tables("tran").Select(" job_order_tran_type_id  = 1")

                    ' Only return lines whose status column reads "new" are written; each write
                    ' runs under the same transaction.
                    If row.Item("status") = "new" Then
                        update_pos_job_order_tran(tr, cm, row, joborderid, dst_job_order, pos_job_order_type_id.Return_order, Nothing, SubmitMode.None)

                    End If

                Next

                ' The stock change goes through the same command, so it is rolled back along with
                ' the order if anything fails.
                pos_minus_stock(cm, dst_job_order, joborderid, dr_order.Item("branch_master_id"), Default_Inventory_master_id)
                dst_job_order.AcceptChanges()
                ' Attempt to commit the transaction.
                tr.Commit()
                ' The order is reloaded only after the commit, so the caller receives what is now
                ' saved.
                Return load_pos_job_order(joborderid, Nothing, Nothing, branch_master_id, Connect, False)

            Catch ex As Exception
                Console.WriteLine("Commit Exception Type: {0}", ex.GetType())
                Console.WriteLine("  Message: {0}", ex.Message)
                ' Attempt to roll back the transaction.
                Try
                    tr.Rollback()
                Catch exRollback As Exception
                    ' Throws an InvalidOperationException if the connection 
                    ' is closed or the transaction has already been rolled 
                    ' back on the server.
                    Console.WriteLine("Rollback Exception Type: {0}", exRollback.GetType())
                    Console.WriteLine("  Message: {0}", exRollback.Message)
                End Try
                ' After a rollback the error is shown and the function ends with no Return, so the
                ' caller gets Nothing and keeps the screen open.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)


            End Try


        End Using
    End Function

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Closes without saving; nothing moved between the bills is written.
        Me.Close()
    End Sub

End Class
