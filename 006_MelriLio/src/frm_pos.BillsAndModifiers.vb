' Manages the point-of-sale order on this form, held in the shared dataset dst_job_order, whose
' tables include order, tran, payment, booking, car and delivery. clear_bill rebuilds that dataset
' as an empty order with one seeded order row. DONE submits the order without payment and prints
' it. Collect takes payment through frm_collection and then submits. Find_Order loads a saved
' order back into the dataset, and the modifier routines add priced modifier lines under a new
' item line in dg_order_details. Timer1 is stopped while these run and started again when each one
' finishes.
Imports system.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Threading

Partial Public Class frm_pos
    Inherits MelriLio.myform

#Region "  POS "
#Region "clear Bills"

    ''' <summary>
    ''' Submits the current order without payment. First it checks that the order has what its mode
    ''' needs, then it submits a copy of the dataset, prints it, and resets the form through
    ''' clear_bill. The wait form and the function buttons are blocked until the ending label.
    ''' </summary>
    Public Sub DONE()
        Timer1.Stop()
        frmwait.Visible = True
        Usr_functions1.Enabled = False
        frmwait.Label1.Text = "Please Wait Submitting Order ..... "
        ' From here on, any runtime error jumps to err. That path skips clear_bill, so the order
        ' stays on screen, and then falls through to ending.
        On Error GoTo err
        If dst_job_order.Tables.Count > 0 Then
' The mode checks repeat from here after each successful mode dialog, until the customer, car or
' table is filled in. Cancelling the dialog leaves the order as it is, through cancelled.
Back:
            If dst_job_order.Tables("tran").Rows.Count > 0 Then
                ' Finds the mode's assign_to type from the mode list. If no row matches
                ' job_order_mode_id, the (0) index raises an error and control goes to err.
                Select Case CInt(dst_job_order_mode_list.Tables(0).Select("job_order_mode_id=" & job_order_mode_id)(0)("assign_to"))
                    Case pos_job_order_type_id.Sales_order, pos_job_order_type_id.Table_reservation, pos_job_order_type_id.Sales_return
                        ' These order types need a customer. A null customer_id becomes "0", so a
                        ' null counts as missing and reopens the mode dialog.
                        If IsNull(dst_job_order.Tables("order").Rows(0)("customer_id"), "0") = "0" Then
                            If Select_job_order_mode(-1) <> Windows.Forms.DialogResult.OK Then
                                GoTo cancelled
                            Else
                                GoTo Back
                            End If
                        End If
                    Case pos_job_order_type_id.pick_up
                        ' A pick-up order needs a car row. If there is no car row at all, the mode
                        ' dialog is opened again.
                        If dst_job_order.Tables("car").Rows.Count > 0 Then
                            If IsNull(dst_job_order.Tables("car").Rows(0)("car_no"), "") = "0" Then
                                If Select_job_order_mode(-1) <> Windows.Forms.DialogResult.OK Then
                                    GoTo cancelled
                                Else
                                    GoTo back
                                End If
                            End If
                        Else
                            If Select_job_order_mode(-1) <> Windows.Forms.DialogResult.OK Then
                                GoTo cancelled
                            Else
                                GoTo Back
                            End If
                        End If
                    Case pos_job_order_type_id.Dine_In
                        ' A dine-in order needs a booking row with a table (section_component_id).
                        ' A null value is read as 0 and counts as no table.
                        If dst_job_order.Tables("booking").Rows.Count > 0 Then
                            If IsNull(dst_job_order.Tables("booking").Rows(0)("section_component_id"), 0) = 0 Then
                                If Select_job_order_mode(-1) <> Windows.Forms.DialogResult.OK Then
                                    GoTo cancelled
                                Else
                                    GoTo Back
                                End If
                            End If
                        Else
                            If Select_job_order_mode(-1) <> Windows.Forms.DialogResult.OK Then
                                GoTo cancelled
                            Else
                                GoTo Back
                            End If
                        End If


                End Select
                ' The changes below are made on a copy, so the fire counter is never written into
                ' the displayed dst_job_order.
                Dim dst As DataSet = dst_job_order.Copy
                ' Lines with status new have not been sent yet, and lines with status old were
                ' sent before. For example, 2 old lines and 1 new line gives 2 and 1, so the
                ' Don_With_Additional print is used. With 3 new lines and no old ones, Don_Process
                ' is used.
                Dim num_of_new_orders As Integer = dst.Tables("tran").Select("status='new'").Length
                Dim num_of_old_orders As Integer = dst.Tables("tran").Select("status='old'").Length
                If num_of_new_orders > 0 Then


                    ' fire counts how many submits carried new lines. A null fire counts as 0, so
                    ' the first send stores 1. A submit with only old lines leaves fire unchanged.
                    dst.Tables("order").Rows(0)("fire") = IsNull(dst.Tables("order").Rows(0)("fire"), 0) + 1
                End If

                ' Makes the raised fire value part of the copy's current row values, with no
                ' pending changes left.
                dst.AcceptChanges()

                Dim customer_id As String

                If dst.Tables.Count > 0 Then
                    If dst.Tables("order").Rows.Count > 0 Then
                        customer_id = IsNull(dst.Tables("order").Rows(0)("customer_id"), "0")

                    End If
                End If

                ' Submits a further copy. The total is read from txt_total_bill, and a null
                ' service charge text is sent as 0. The type is always Sales_order, whatever the
                ' mode's assign_to type is.
                Dim status As Submit_status = submit_job_order(conn.Get_Connection, dst.Copy, txt_total_bill.Text, IsNull(btn_service_charge.Text, 0), pos_job_order_type_id.Sales_order, open_drawer_master_id, False, Nothing, False, SubmitMode.None)

                ' Only a successful submit prints. The dataset printed is the one returned in
                ' status.dst.
                If status.Status = True Then
                    If num_of_new_orders > 0 And num_of_old_orders > 0 Then
                        PrintBill(Print_Mode.Don_With_Additional, status.dst.Copy, "Bill Copy")
                    Else
                        PrintBill(Print_Mode.Don_Process, status.dst.Copy, "Bill Copy")
                    End If
                End If
            End If

        Else
            Exit Sub
        End If

        GC.Collect()

        ' Resets the form for the next order without reloading the group buttons.
        clear_bill(False)
        If Logout_after_hold Then
            Logout()
            ' After a logout, the second reset passes AutoOrderMode = True, so the mode dialog
            ' opens with the default mode for whoever signs in next.
            clear_bill(False, True)
        End If
' A mode dialog cancelled comes here: the idle logout and the function buttons are given back.
cancelled:
        Timer1.Start()


        GoTo ending
err:
        MsgBox(GetExceptionInfo(Err.GetException()), MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
ending:
        frmwait.Hide()

        Usr_functions1.Enabled = True
    End Sub
    ''' <summary>
    ''' The amount is stored as the service charge button's text and converted both ways. If that
    ''' text cannot be read as a number, Get raises an error.
    ''' </summary>
    Public Property Service_Charge_Amount As Decimal
        Get
            Return btn_service_charge.Text
        End Get
        Set(value As Decimal)
            btn_service_charge.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Starts a fresh order. It loads the table layout with load_pos_job_order(0), empties the
    ''' payment, order and tran tables, and adds one order row seeded with fire 0, the shift, the
    ''' branch, the company and the default mode. It then resets the totals display. load_groups
    ''' reloads the group buttons. AutoOrderMode opens the mode dialog with the default mode
    ''' preselected.
    ''' </summary>
    Public Sub clear_bill(ByVal load_groups As Boolean, Optional ByVal AutoOrderMode As Boolean = False)

        On Error GoTo Err

        If frmwait.Visible Then
            frmwait.Hide()
        End If

        dst_job_order = New DataSet

        dg_order_details.Enabled = True
        GC.Collect()

        lbl_waiter_name.DataBindings.Clear()
        pnl_waiter.Visible = False
        pnl_dine_in.Visible = False

        ' A value of 0 means no shift or drawer is open yet. If loading them fails, the form is
        ' closed, but Close does not end this method, so the lines below still run.
        If pos_shift_id = 0 Or open_drawer_master_id = 0 Then
            If Not load_pos_shift_details() Then
                Me.Close()
            End If

        End If
        btn_job_order_mode.Text = "Mode"
        dst_job_order = load_pos_job_order(0, dg_order_details, dst_job_order, branch_master_id, conn.Get_Connection, False)

        ' Loading id 0 supplies the table layout, and these clears make sure no rows are carried
        ' into the new order.
        dst_job_order.Tables("payment").Clear()
        dst_job_order.Tables("order").Clear()
        dst_job_order.Tables("tran").Clear()

        dst_job_order.Tables("order").Rows.Add()
        dst_job_order.Tables("order").Rows(0)("fire") = 0
        dst_job_order.Tables("order").Rows(0)("pos_shift_id") = pos_shift_id
        dst_job_order.Tables("order").Rows(0)("branch_master_id") = branch_master_id
        dst_job_order.Tables("order").Rows(0)("company_master_id") = company_master_id
        ' The default mode comes from a branch parameter. A null value gives mode 0.
        job_order_mode_id = IsNull(get_sys_pos_parameter(BranchParameters.Defaulte_Pos_Order_Mode_New_Order, False)(0)("value"), 0)
        If AutoOrderMode Then
            ' Cancelling the dialog jumps straight to Totals. That skips the mode write, the
            ' waiter binding and the resets of the labels and buttons below.
            If Select_job_order_mode(job_order_mode_id) <> Windows.Forms.DialogResult.OK Then
                GoTo Totals
            End If
        End If

        dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = job_order_mode_id

        ' Sets the seeded row as the baseline that a later RejectChanges returns to.
        dst_job_order.AcceptChanges()
        Selected_price_list = default_price_list
        ' The old binding must be cleared first. Adding a second binding to the same Text property
        ' raises an ArgumentException.
        lbl_waiter_name.DataBindings.Clear()
        lbl_waiter_name.DataBindings.Add("Text", dst_job_order.Tables("order"), "waiter_name", False)

        lbl_comment.Text = Nothing
        lbl_alias.Text = Nothing
        ' Totals go back to 0 and the quantity button to 1, ready for the next item.
        txt_total_bill.Text = 0
        btn_discount.Text = 0
        lbl_customer.Text = Nothing
        btn_service_charge.Text = 0
        btn_vat.Text = 0
        btn_qty.Text = 1
        Set_Sales_Date()


        If load_groups Then
            load_pos_groups()
        End If


        Set_Shift_Information()

Totals:
        ' Recalculates the totals from the emptied order. The AutoOrderMode cancel path also ends
        ' here.
        update_job_total()
        Exit Sub
Err:
        MsgBox(Err.GetException(), MsgBoxStyle.OkOnly, MessageBoxIcon.None)
    End Sub
    ''' <summary>
    ''' clear_bill always seeds an order row, so this confirmation appears even when no items have
    ''' been entered.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        If Not IsNothing(dst_job_order) Then
            If dst_job_order.Tables.Count > 0 Then
                If dst_job_order.Tables("order").Rows.Count > 0 Then
                    If MsgBox("Are you sure you want to close screen before update current order?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then

                        Me.Close()
                    Else
                        Exit Sub
                    End If
                End If

            End If
        End If
        Me.Close()
    End Sub
#End Region
#Region "Find Order"
    ''' <summary>
    ''' Loads a saved order into the form. A job_order_id of 0 or less opens the retrieval dialog,
    ''' and the selected grid row supplies both the id and the branch. After loading, it restores
    ''' the discount, service charge, mode, comment, alias, waiter panel, table and customer from
    ''' the loaded rows.
    ''' </summary>
    Public Sub Find_Order(Optional ByVal job_order_id As Integer = 0, Optional ByVal branch_master_id As Integer = 0)
        Dim frm As frm_retrive_orders
        Timer1.Stop()
        If job_order_id <= 0 Then

            frm = New frm_retrive_orders
            frm.btn_multi_collect.Enabled = Allow_Collect
            frm.open_drawer_master_id = open_drawer_master_id
            frm.sale_date = Sales_Date
            frm.pos_shift_id = pos_shift_id
            ' If the dialog is cancelled, nothing is loaded. The err label only refreshes the
            ' totals and restarts Timer1.
            If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                GoTo err
            End If
            job_order_id = CInt(frm.dg_orders.SelectedRows(0).Cells("job_order_id").Value)
            branch_master_id = CInt(frm.dg_orders.SelectedRows(0).Cells("branch_master_id").Value)

        End If


        lbl_waiter_name.DataBindings.Clear()
        dst_job_order = load_pos_job_order(job_order_id, dg_order_details, dst_job_order, branch_master_id, Connect, False)
        If dst_job_order.Tables("order").Rows.Count > 0 Then
            With dst_job_order.Tables("order").Rows(0)
                btn_discount.Text = IsNull(.Item("job_order_discount"), 0)
                btn_service_charge.Text = IsNull(.Item("job_order_service_charge"), 0)
                update_job_total()
                job_order_mode_id = .Item("job_order_mode_id")
                lbl_comment.Text = IsNull(.Item("job_order_comment"), "")
                lbl_alias.Text = IsNull(.Item("job_order_alias"), "")
                ' The waiter label is bound, with formatting and immediate updates, only when the
                ' order has a waiter. Otherwise the panel is hidden.
                If Not IsDBNull(.Item("emp_waiter_id")) Then

                    Me.lbl_waiter_name.DataBindings.Add("Text", dst_job_order.Tables("order"), "waiter_name", True, DataSourceUpdateMode.OnPropertyChanged)
                    Me.pnl_waiter.Visible = True
                Else
                    Me.pnl_waiter.Visible = False
                End If
                ' The table panel shows the caption of the first booking row when there is one.
                If dst_job_order.Tables("booking").Rows.Count > 0 Then
                    Me.pnl_dine_in.Visible = True
                    lbl_table_no.Text = IsNull(dst_job_order.Tables("booking").Rows(0)("section_component_en_caption"), "")
                Else
                    Me.pnl_dine_in.Visible = False
                End If
            End With
        End If
        If dst_job_order.Tables("delivery").Rows.Count > 0 Then
            lbl_customer.Text = dst_job_order.Tables("delivery").Rows(0)("customer_name_en")
        End If
        ' When New_order is set, the loaded order becomes a new, unsaved order. Its ids and
        ' reference are reset, its payments are dropped, and each line is marked new and
        ' unprinted. DONE would then treat every line as new.
        If job_order_id = 0 Then
            If frm.New_order Then

                dst_job_order.Tables("order").Rows(0)("status") = "new"
                dst_job_order.Tables("order").Rows(0)("job_order_id") = 0
                dst_job_order.Tables("order").Rows(0)("job_order_ref") = ""
                dst_job_order.Tables("payment").Rows.Clear()
                For Each dr As DataRow In dst_job_order.Tables("tran").Rows
                    dr("status") = "new"
                    dr("printed") = 0
                    dr("job_order_id") = 0
                Next
                dst_job_order.AcceptChanges()
                GC.Collect()
            End If
        End If
        ' The price list of the first line becomes the selected one, and the group buttons are
        ' loaded again.
        If dst_job_order.Tables("tran").Rows.Count > 0 Then

            Selected_price_list = dst_job_order.Tables("tran").Rows(0)("price_list_master_id")
            load_pos_groups()
        End If
' Both the cancel path and the normal path end here.
err:


        update_job_total()

        Timer1.Start()
    End Sub
#End Region


#End Region

    Private Sub btn_groups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_groups.Click
        load_pos_group_items(sender.tag, Nothing)
    End Sub

    Private Sub btn_group_down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Public Sub Set_pos_user_privilage()

    End Sub
    ''' <summary>
    ''' Takes payment for the current order. The employee must have the collect privilege, and the
    ''' customer type is asked first when the branch parameter requires it. frm_collection works on
    ''' the same DataSet object as dst_job_order. After that form closes with OK, or when CashMode
    ''' is set, the order is submitted, the drawer is opened, a receipt may be printed, and the form
    ''' is cleared.
    ''' </summary>
    Public Sub Collect(Optional CashMode As Boolean = False)

        Timer1.Stop()
        Dim str_privilage As Boolean = get_emp_privilage(Privilage_parameters.Collect_Sales_From_Customer, Nothing)(0)("sys_privilage_value")
        Dim ask_customer_type As Boolean = IsNull(get_parameter(BranchParameters.Ask_Customer_Type_Before_Payment, False)(0)("value"), 0)
        ' Without the privilege, nothing is collected. The method goes straight to re-enabling the
        ' grid, the logout check and the timer restart.
        If str_privilage = True Then
            If Not IsNothing(dst_job_order) Then
                If dst_job_order.Tables.Count > 0 Then
                    If ask_customer_type = True Then
                        ' If customer selection does not succeed, the method stops here with
                        ' Timer1 restarted.
                        If SetCustomer_Member() = False Then
                            Timer1.Start()
                            Exit Sub
                        End If
                    End If

                    If dst_job_order.Tables("tran").Rows.Count > 0 Then
                        frm_collection.dg_payment.DataSource = Nothing
                        frm_collection.pos_job_order_type_id = 1
                        frm_collection.open_drawer_master_id = open_drawer_master_id
                        ' This assigns a reference, not a copy, so payment rows added in the
                        ' collection form appear in dst_job_order itself.
                        frm_collection.dst_job_order = dst_job_order
                        frm_collection.txt_total_balance.Text = 0
                        frm_collection.txt_total_paid.Text = 0

                        frm_collection.btn_discount.Text = btn_discount.Text
                        frm_collection.job_order_id = IsNull(dst_job_order.Tables("order").Rows(0)("job_order_id"), 0)
                        frm_collection.txt_total_to_pay.Text = txt_total_bill.Text

                        dg_order_details.Enabled = False
                        print_to_pole("Total Bill", txt_total_bill.Text)
                        frm_collection.txt_total_bill.Text = txt_total_bill.Text
                        ' In cash mode, the amount collected is set to the full bill and the
                        ' save-and-print handler is called directly, without showing the dialog.
                        If CashMode Then
                            frm_collection.txt_collect.Text = frm_collection.txt_total_bill.Text
                            frm_collection.btn_save_print_Click(Me, New EventArgs)
                        Else
                            If frm_collection.ShowDialog <> Windows.Forms.DialogResult.OK Then
                                GoTo End_function
                            End If
                        End If


                        Dim balance_clear As New frm_payment_balance
                        balance_clear.txt_balance_due.Text = frm_collection.txt_total_balance.Text
                        balance_clear.txt_paid.Text = frm_collection.txt_total_paid.Text
                        balance_clear.txt_total_bill.Text = frm_collection.txt_total_bill.Text

                        Dim dst As DataSet = frm_collection.dst_job_order
                        ' The balance form shows without waiting (Mono serves no message loop on a
                        ' second thread), so the submit below goes ahead.
                        balance_clear.FadeOut()
                        ' This connection is closed and disposed after the submit. ClearAllPools
                        ' also empties every other SqlClient pool in the process.
                        Dim connection As SqlConnection = conn.Get_Connection
                        Dim status As Submit_status = submit_job_order(connection, dst, txt_total_bill.Text, IsNull(btn_service_charge.Text, 0), pos_job_order_type_id.Sales_order, open_drawer_master_id, False, Nothing, False, SubmitMode.None)
                        If status.Status = True Then

                            open_drawer()
                            ' The drawer opens and the form resets only after a successful submit.
                            ' The receipt prints only when the collection form asked for it.
                            If frm_collection.PrintReceipt Then PrintBill(Print_Mode.Settle_Process, status.dst.Copy, "Receipt")
                            clear_bill(False)
                        End If

                        dg_order_details.Enabled = True
                        If Not IsNothing(connection) Then
                            connection.Close()
                            SqlClient.SqlConnection.ClearAllPools()
                            connection.Dispose()
                        End If
                        ' Jumps over the cancel cleanup.
                        GoTo Collected
End_function:
                        ' On cancel, the payment rows are removed and the shared dataset is rolled
                        ' back to its last AcceptChanges, the baseline set by clear_bill or
                        ' Find_Order.
                        dst_job_order.Tables("payment").Clear()
                        dg_order_details.Enabled = True
                        frm_collection.dst_job_order.RejectChanges()
Collected:
                        GC.Collect()
                        dg_order_details.Enabled = True
                    End If
                End If

            End If
        End If
        dg_order_details.Enabled = True
        ' This logout check runs on every path, including a cancel or a missing privilege.
        If Logout_after_hold Then Logout()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Returns the largest job_order_modifier_id across all tran rows, plus one. Nulls count as 0,
    ''' so an empty table gives 1. For ids 1, 3 and 2, it returns 4.
    ''' </summary>
    Public Function generate_new_job_order_modifier_id() As Integer
        Dim max_id As Integer
        For Each dr As DataRow In dst_job_order.Tables("tran").Rows
            If IsNull(dr("job_order_modifier_id"), 0) >= max_id Then
                max_id = IsNull(dr("job_order_modifier_id"), 0)
            End If
        Next
        Return max_id + 1
    End Function

    ''' <summary>
    ''' Adds the chosen modifier under the selected grid line, only when that line has status new.
    ''' The line's job_order_tran_id links the modifier to it. The caption and the description are
    ''' both set to the name plus the formatted price. Type 2 marks a modifier line, while
    ''' select_grid_row looks for type 1 item lines.
    ''' </summary>
    Private Sub Usr_selected_item_modifier1_Select_Modifier(ByVal dr As System.Data.DataRow) Handles Usr_selected_item_modifier1.Select_Modifier
        If Not IsNothing(dr) Then
            If dg_order_details.SelectedRows.Count > 0 Then
                If dg_order_details.SelectedRows(0).Cells("status").Value = "new" Then
                    Dim tran_id As Integer = dg_order_details.SelectedRows(0).Cells("job_order_tran_id").Value
                    Dim item_master_id As Integer = dr("item_master_id")

                    Dim modifier_caption As String = IsNull(dr("caption_name"), "") & " " & Currency(IsNull(dr("unit_price"), 0))
                    Dim modifier_desc As String = IsNull(dr("caption_name"), "") & " " & Currency(IsNull(dr("unit_price"), 0))
                    Dim qty As Decimal = 1
                    Dim unit_price As Decimal = IsNull(dr("unit_price"), "")

                    Dim pos_modifier_alt_name As String = IsNull(dr("pos_modifier_alt_name"), "")
                    Dim job_order_tran_type_id As Integer = 2
                    Dim job_order_tran_status_id As Integer = 1
                    Dim unit_master_id As Integer = IsNull(dr("unit_master_id"), "")
                    Dim unit_master_en_name As String = IsNull(dr("unit_master_en_name"), "")


                    Dim unit_master_ar_name As String = IsNull(dr("unit_master_ar_name"), "")
                    Dim factor As Decimal = IsNull(dr("factor"), 1)
                    Dim cost As Decimal = IsNull(dr("cost"), "")
                    ' Adds the modifier only if the line's net price plus the modifier's price
                    ' stays at or above zero. For a net price of 5.00, a -6.00 modifier gives -1
                    ' and is refused, while -3.00 gives 2 and is added.
                    If CDec(IsNull(dg_order_details.SelectedRows(0).Cells("net_price").Value, 0) + IsNull(dr("unit_price"), "")) >= 0 Then
                        add_pos_job_order_modifier(generate_new_job_order_modifier_id, tran_id, item_master_id, modifier_caption, modifier_desc, qty, unit_master_id, job_order_tran_type_id _
                                                   , job_order_tran_status_id, unit_master_en_name, unit_master_ar_name, cost, unit_price, pos_modifier_alt_name, branch_master_id, factor, dr("barcode_master_id"))
                        dst_job_order.AcceptChanges()

                        ' The second sort, by job_order_tran_id, decides the final row order.
                        ' select_grid_row then reselects the item line, since the sorts move the
                        ' selection.
                        dg_order_details.Sort(dg_order_details.Columns("job_order_modifier_id"), System.ComponentModel.ListSortDirection.Ascending)
                        dg_order_details.Sort(dg_order_details.Columns("job_order_tran_id"), System.ComponentModel.ListSortDirection.Ascending)
                        update_job_total()
                        select_grid_row(tran_id)

                    End If
                End If
            End If
        End If


    End Sub


    Private Sub Usr_selected_item_modifier1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usr_selected_item_modifier1.VisibleChanged
        If Usr_selected_item_modifier1.Visible = True Then
            ' Each time the modifier control is shown, it is resized to cover the group panel.
            Usr_selected_item_modifier1.SetBounds(0, 0, pnl_item_goups.Bounds.Width, pnl_item_goups.Bounds.Height)

        End If
    End Sub
    ''' <summary>
    ''' Fills the modifier control for one modifier group. It clears the group and item buttons,
    ''' lays the groups out in one column of 8 rows, and copies the matching rows into temp_dst as
    ''' button data. It then loads the details of the first modifier in that group.
    ''' </summary>
    Public Sub load_pos_item_modifier(ByVal modifire_group_id As String)
        Try


            Usr_selected_item_modifier1.usr_groups.pos_function_button1.Clear()
            Usr_selected_item_modifier1.usr_items.pos_function_button1.Clear()
            Usr_selected_item_modifier1.usr_groups.btnnext.Visible = False
            Usr_selected_item_modifier1.usr_groups.btnnext2.Visible = True
            Usr_selected_item_modifier1.usr_groups.pos_function_button1.Column_Count = 1
            Usr_selected_item_modifier1.usr_groups.pos_function_button1.Row_Count = 8

            temp_dst = New DataSet

            ' The group id is placed as a quoted string in the Select filter.
            temp_dst.Merge(dst_modifiers_group.Tables(0).Select("modifire_group_id='" & modifire_group_id & "'", "modifire_group_id"))


            Usr_selected_item_modifier1.usr_groups.pos_function_button1.Set_DataSource(temp_dst, "pos_modifier_name", Color.White, pos_function_button.Browsmode.Modifiers)
            ' These checks cover a filter that matched no rows, in which case no details are
            ' loaded.
            If temp_dst.Tables.Count > 0 Then
                If temp_dst.Tables(0).Rows.Count > 0 Then
                    Usr_selected_item_modifier1.load_pos_modifier_details(temp_dst.Tables(0).Rows(0)("pos_modifier_id"))
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the modifier control, then shows it again only for a new line whose modifier group is
    ''' above 0. It opens when autopop_up was passed in as true or when the group's auto_popup flag
    ''' is set. The modifier buttons are loaded even when the control stays hidden.
    ''' </summary>
    Public Sub Load_Modifiers(Optional ByVal autopop_up As Boolean = False)
        Usr_selected_item_modifier1.SendToBack()
        Usr_selected_item_modifier1.Visible = False

        If dg_order_details.SelectedRows.Count > 0 Then
            If IsNull(dg_order_details.SelectedRows(0).Cells("status").Value, "") = "new" Then
                If Not IsNothing(dg_order_details.SelectedRows(0)) Then
                    Dim modifire_group_id As String = IsNull(dg_order_details.SelectedRows(0).Cells("modifire_group_id").Value, 0)
                    ' A null group id becomes "0". Comparing the string with the number 0 converts
                    ' it to a number, so no group means no modifiers.
                    If modifire_group_id > 0 Then
                        If autopop_up = False Then
                            Dim rows As DataRow() = dst_modifiers_group.Tables(0).Select("modifire_group_id='" & modifire_group_id & "'")
                            If rows.Length > 0 Then
                                autopop_up = rows(0)("auto_popup")
                            End If

                        End If
                        If Usr_selected_item_modifier1.Visible = False Then
                            If autopop_up = True Then
                                Usr_selected_item_modifier1.Visible = True
                            End If

                        End If
                        Usr_selected_item_modifier1.Parent = pnl_item_goups.Parent

                        Usr_selected_item_modifier1.Location = pnl_item_goups.Location
                        Usr_selected_item_modifier1.Size = pnl_item_goups.Size
                        Usr_selected_item_modifier1.BringToFront()

                        Usr_selected_item_modifier1.lbl_item.Text = dg_order_details.SelectedRows(0).Cells("item_master_en_name").Value
                        load_pos_item_modifier(modifire_group_id)
                        Exit Sub
                    End If

                End If

            Else
                Usr_selected_item_modifier1.Visible = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Forces the modifier popup for a new line. Timer1 is stopped here and is not restarted in
    ''' this method.
    ''' </summary>
    Public Sub Modifires()
        Timer1.Stop()
        If dg_order_details.SelectedRows.Count > 0 Then
            If dg_order_details.SelectedRows(0).Cells("status").Value = "new" Then
                Load_Modifiers(True)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Selects and scrolls to the first item row (type 1) with the given tran id. Modifier rows
    ''' share that tran id but have type 2, so they are passed over.
    ''' </summary>
    Public Sub select_grid_row(ByVal job_order_tran_id As Integer)
        For Each row As DataGridViewRow In dg_order_details.Rows
            If row.Cells("job_order_tran_id").Value = job_order_tran_id And row.Cells("job_order_tran_type_id").Value = 1 Then
                dg_order_details.Rows(row.Index).Selected = True
                dg_order_details.FirstDisplayedScrollingRowIndex = row.Index
                Exit Sub
            End If
        Next
    End Sub

End Class
