''' <summary>
''' Settles a batch of job orders with one payment type chosen by the user. On load, the
''' payment-type combo box is bound to a copy of the branch payment type table, and the type named
''' by the first row of an optional second table is preselected. On Button1, each order listed in
''' the first table of dst_orders is reloaded, given one full-amount payment through add_pay,
''' submitted, and optionally printed. The caller sets dst_orders and open_drawer_master_id before
''' the click and reads the outcome from DialogResult.
''' </summary>
Public Class frm_multi_payment
    Public Property dst_orders As DataSet = Nothing
    Private defaulte_currency As DataRow
    Public open_drawer_master_id As Integer
    Dim cancel As Boolean
    Function load_sys_branch_payment_type_master(branch_master_id As Integer)
        Try
            ' Copy gives the combo box its own table, so binding and selection here leave the
            ' shared dataset's rows alone.
            Dim typet As DataTable = dst_sys_branch_payment_type_master.Tables(0).Copy
            ' The second table is optional; when it has rows, its first row becomes the default
            ' that select_defaulte_currency looks for.
            If dst_sys_branch_payment_type_master.Tables.Count > 1 AndAlso dst_sys_branch_payment_type_master.Tables(1).Rows.Count > 0 Then
                defaulte_currency = dst_sys_branch_payment_type_master.Tables(1).Rows(0)
            End If

            Ctn_payment_types1.DataSource = typet
            Ctn_payment_types1.ValueMember = "branch_payment_type_id"
            If default_language_master_id = language_master.Arabic Then
                Ctn_payment_types1.DisplayMember = "branch_payment_type_ar_name"
            Else
                Ctn_payment_types1.DisplayMember = "branch_payment_type_en_name"
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Sub select_defaulte_currency()
        If IsNothing(defaulte_currency) = False Then

            ' Items are rows of the bound copy, matched on branch_payment_type_id; with no match
            ' the selection stays as the binding left it.
            For Each pitem In Ctn_payment_types1.Items

                If pitem("branch_payment_type_id") = defaulte_currency("branch_payment_type_id") Then
                    Ctn_payment_types1.SelectedItem = pitem
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub frm_multi_payment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Binding must come first, because the default can only be selected from items that
        ' already exist.
        load_sys_branch_payment_type_master(branch_master_id)
        select_defaulte_currency()
    End Sub
    Sub add_pay(dstorder As DataSet, pos_job_order_type_id As Integer)


        ' Pays the whole order in one row: paid and net_amt both take job_order_amt, so an order
        ' of 50 gets a single payment of 50.
        Dim newpaymentRow As DataRow = dstorder.Tables("payment").Rows.Add()
        newpaymentRow("branch_master_id") = dstorder.Tables("order").Rows(0)("branch_master_id")
        newpaymentRow("company_master_id") = dstorder.Tables("order").Rows(0)("company_master_id")
        newpaymentRow("status") = "new"

        newpaymentRow("job_order_id") = dstorder.Tables("order").Rows(0)("job_order_id")
        newpaymentRow("paid") = dstorder.Tables("order").Rows(0)("job_order_amt")
        newpaymentRow("net_amt") = dstorder.Tables("order").Rows(0)("job_order_amt")
        newpaymentRow("pos_shift_id") = dstorder.Tables("order").Rows(0)("pos_shift_id")

        newpaymentRow("emp_id") = login_emp_id

        ' Requires a selected item; each field is copied from the selected type's underlying row.
        newpaymentRow("branch_payment_type_id") = Ctn_payment_types1.SelectedItem.row("branch_payment_type_id")
        newpaymentRow("acc_id") = IsNull(Ctn_payment_types1.SelectedItem.row("acc_id"), 0)
        newpaymentRow("journal_id") = 0
        newpaymentRow("branch_payment_type_en_name") = IsNull(Ctn_payment_types1.SelectedItem.row("branch_payment_type_en_name"), "Unknown Name")
        newpaymentRow("branch_payment_type_ar_name") = IsNull(Ctn_payment_types1.SelectedItem.row("branch_payment_type_ar_name"), "Unknown Name")
        newpaymentRow("payment_type_rate") = IsNull(Ctn_payment_types1.SelectedItem.row("payment_type_rate"), 1)
        newpaymentRow("assign_to") = Ctn_payment_types1.SelectedItem.row("assign_to")
        newpaymentRow("pos_job_order_type_id") = pos_job_order_type_id
        newpaymentRow("open_drawer_master_id") = open_drawer_master_id
        ' AcceptChanges marks the new row and every other pending change in this dataset as
        ' unchanged before it is handed to submit_job_order.
        dstorder.AcceptChanges()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            Dim print_details_source_result = New frm_deriver_collection_print_selection
            ' Any result other than OK, including closing the dialog, turns receipt printing off
            ' for the whole batch.
            Dim dr = print_details_source_result.ShowDialog()
            print_details_source_result.Dispose()
            Dim print_receipt As Boolean
            If dr = DialogResult.OK Then
                print_receipt = True
            Else
                print_receipt = False
            End If
            If dst_orders.Tables.Count > 0 Then
                ' One progress step per order, matching the increment at the end of each pass.
                ProgressBar1.Maximum = dst_orders.Tables(0).Rows.Count
            End If
            ProgressBar1.Value = 0
            ' add_pay reads SelectedItem on every pass, so locking the combo box keeps the payment
            ' type fixed for the batch; DoEvents lets the form repaint first.
            Ctn_payment_types1.Enabled = False
            Application.DoEvents()
            For Each r As DataRow In dst_orders.Tables(0).Rows
                If cancel Then
                    DialogResult = DialogResult.Cancel
                End If
                ' Each order is reloaded by id and branch, so the payment is added to the freshly
                ' loaded dataset rather than to the row in dst_orders.
                Dim order_to_settle = mdl_order.load_pos_job_order(r("job_order_id"), Nothing, Nothing, r("branch_master_id"), conn.Get_Connection, False)
                add_pay(order_to_settle, 1)
                Dim submit_result As mdl_order.Submit_status = mdl_order.submit_job_order(conn.Get_Connection, order_to_settle, 0, 0, mdl_order.pos_job_order_type_id.Sales_order, open_drawer_master_id, False, Nothing, False, mdl_order.SubmitMode.None)
                ' A failed submit only skips the receipt; the loop goes on to the next order.
                If submit_result.Status = True Then
                    If print_receipt = True Then
                        mdl_order.PrintBill(mdl_order.Print_Mode.Delivery_Multi_Settle, submit_result.dst.Copy, "Receipt")
                    End If
                End If
                ProgressBar1.Value += 1
            Next
            print_details_source_result.Dispose()
            Ctn_payment_types1.Enabled = True
            DialogResult = DialogResult.OK
        Catch ex As Exception
            ' An exception ends the remaining orders; orders already submitted are not undone
            ' here.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            DialogResult = DialogResult.Cancel
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
