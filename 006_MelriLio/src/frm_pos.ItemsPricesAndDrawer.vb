' Runs the point-of-sale screen's actions for the current order held in dst_job_order: picking
' customer, waiter, quantity, price and service charge, adding menu items with price-list and
' promotion pricing, and opening drawer, receipt, delivery, call-centre and credit dialogs. Most
' entry points stop Timer1 before showing a modal dialog and start it again afterwards, because
' each tick with an empty order grid forces Logout. The quantity and price buttons double as
' pending values: with no grid row selected they hold the quantity and price for the next
' Add_trans, which resets them. Shift ownership (mymodule.Current_shift_emp_id) and employee
' privileges decide whether drawer actions run directly or need a supervisor login through
' frm_privilage_login.
Imports MelriLio.mymodule

Partial Public Class frm_pos
    Inherits myform

    Private Sub lbl_customer_Click(sender As Object, e As EventArgs) Handles lbl_customer.Click
        ' Opens the customer form seeded with the order's current customer and address, and writes
        ' the chosen values back only when the dialog returns OK.
        Dim frm As New frm_pos_customer_master
        Dim address_id = dst_job_order.Tables(0).Rows(0)("address_id")
        Dim customer_id = dst_job_order.Tables(0).Rows(0)("customer_id")
        frm.load_cities_master()
        frm.address_id = address_id
        frm.customer_id = customer_id
        ' The assign_to value of the current order mode picks the screen layout: 6 gives
        ' Live_Healthy and 7 gives Normal. Any other value, or no matching mode row, leaves the
        ' form's own default.
        Dim job_order_mode = dst_job_order_mode_list.Tables(0).Select("job_order_mode_id=" & job_order_mode_id)
        frm.order_mode = job_order_mode_id
        If job_order_mode.Length > 0 Then
            Dim order_mode_assigned_to = job_order_mode(0)("assign_to")

            If order_mode_assigned_to = 6 Then
                frm.CustomerScreenType = frm_pos_customer_master.Customer_Screen_Type.Live_Healthy
            ElseIf order_mode_assigned_to = 7 Then
                frm.CustomerScreenType = frm_pos_customer_master.Customer_Screen_Type.Normal
            End If
        End If

        frm.select_customer(customer_id, address_id)
        If dst_job_order.Tables.Count > 0 AndAlso dst_job_order.Tables("order").Rows.Count > 0 Then
            ' An order whose status is "old" keeps its city locked, so a saved order cannot be
            ' moved to another city from here.
            If mymodule.IsNull(dst_job_order.Tables("order").Rows(0)("status"), "") = "old" Then
                frm.cmb_city.Enabled = False
            Else
                frm.cmb_city.Enabled = True
            End If
        End If
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If dst_job_order.Tables.Count > 0 AndAlso dst_job_order.Tables("order").Rows.Count > 0 Then
                ' Changes are written to the first order row and then accepted, so the row ends up
                ' Unchanged with the new values taken as its original ones. If the form returns no
                ' order mode, 1 is stored in the row while job_order_mode_id takes the form's
                ' value as it is.
                dst_job_order.Tables("order").Rows(0)("customer_id") = frm.customer_id
                dst_job_order.Tables("order").Rows(0)("address_id") = frm.address_id
                dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = mymodule.IsNull(frm.order_mode, 1)
                job_order_mode_id = frm.order_mode
                dst_job_order.AcceptChanges()
                ' The label shows the customer name only when the order has delivery rows;
                ' otherwise it keeps its text.
                If dst_job_order.Tables("delivery").Rows.Count > 0 Then

                    lbl_customer.Text = frm.txt_customer_name.Text
                End If

                ' Groups are reloaded because the order mode may have changed.
                load_pos_groups()
            End If
        End If
    End Sub

    Private Sub lbl_customer_TextChanged(sender As Object, e As EventArgs) Handles lbl_customer.TextChanged
        ' Any text shows the customer panel with an orange label; empty text hides the panel.
        If lbl_customer.Text.Length > 0 Then
            lbl_customer.BackColor = Color.Orange
            pnl_customer.Visible = True
        Else
            lbl_customer.BackColor = Color.Transparent
            pnl_customer.Visible = False
        End If
    End Sub

    Public Sub Receipts()
        Timer1.Stop()
        Dim frm As New frm_receipt
        frm.open_drawer_master_id = open_drawer_master_id
        frm.ShowDialog()

        ' The receipt form is disposed and a collection is forced before the idle timer resumes.
        frm.Dispose()
        GC.Collect()
        Timer1.Start()

    End Sub

    Public Sub Open_Cash()
        Timer1.Stop()
        ' The module's cached shift owner is compared here without a new query, unlike
        ' Cash_Drawer, which refreshes it first. The shift owner needs
        ' Allow_Enter_Opening_Balance; anyone else needs
        ' Allow_Modifiy_Opening_Balance_For_Other_Users.
        If mymodule.login_emp_id = mymodule.Current_shift_emp_id Then
            Dim frm As New frm_open_drawer
            ' The privilege value in the first row returned is read as a Boolean.
            If get_emp_privilage(Privilage_parameters.Allow_Enter_Opening_Balance, Nothing)(0)("sys_privilage_value") Then
                frm.open_drawer_master_id = open_drawer_master_id
                frm.pos_shift_id = mymodule.pos_shift_id
                frm.emp_id = mymodule.login_emp_id
                frm.pos_shift_id = mymodule.pos_shift_id
                frm.ShowDialog()
            Else
                ' Without the privilege, a supervisor login must succeed, and the drawer form is
                ' then opened under the approving employee's id instead of the logged-in one.
                Dim frm_pass As New frm_privilage_login
                frm_pass.Privilage_parameters = Privilage_parameters.Allow_Enter_Opening_Balance
                If frm_pass.ShowDialog = Windows.Forms.DialogResult.OK Then
                    frm.open_drawer_master_id = open_drawer_master_id
                    frm.emp_id = frm_pass.selectd_emp_id
                    frm.pos_shift_id = mymodule.pos_shift_id
                    frm.ShowDialog()
                Else
                    ' A cancelled supervisor login restarts the timer before leaving, so the idle
                    ' logout keeps working.
                    Timer1.Start()
                    Exit Sub
                End If
            End If
        Else

            Dim frm As New frm_open_drawer
            ' For another user's shift, the drawer form is opened with the logged-in employee's id
            ' when that employee has the privilege.
            If get_emp_privilage(Privilage_parameters.Allow_Modifiy_Opening_Balance_For_Other_Users, Nothing)(0)("sys_privilage_value") Then
                frm.emp_id = mymodule.login_emp_id
                frm.pos_shift_id = mymodule.pos_shift_id
                frm.open_drawer_master_id = open_drawer_master_id
                frm.ShowDialog()

            Else
                Dim frm_pass As New frm_privilage_login
                frm_pass.Privilage_parameters = Privilage_parameters.Allow_Modifiy_Opening_Balance_For_Other_Users
                If frm_pass.ShowDialog = Windows.Forms.DialogResult.OK Then

                    frm.open_drawer_master_id = open_drawer_master_id
                    frm.emp_id = frm_pass.selectd_emp_id
                    frm.pos_shift_id = pos_shift_id
                    frm.ShowDialog()

                Else
                    Timer1.Start()
                    Exit Sub
                End If
            End If

        End If
        Timer1.Start()
    End Sub

    Private Sub Usr_call_center1_Ok_()
    End Sub

    Private Sub Usr_call_center1_Status_changed(ByVal st As String)
    End Sub

    Public Sub Call_Center()
        Timer1.Stop()
        ' Only one call-centre form is kept: an open instance is brought to the front instead of
        ' creating a second one.
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is frm_call_centre_information Then
                frm.Show()
                frm.BringToFront()
                Timer1.Start()
                Exit Sub
            End If
        Next
        Dim frm1 As New frm_call_centre_information
        frm1.Show()
        frm1.BringToFront()
        Timer1.Start()
    End Sub

    Public Sub Close_Bill()
        Timer1.Stop()
        ' The bill is cleared only on Yes; any other answer leaves the order unchanged.
        Select Case mymodule.MsgBox("Are you sure you want to close current bill?", MsgBoxStyle.YesNo, MessageBoxIcon.Asterisk)
            Case Windows.Forms.DialogResult.Yes
                clear_bill(False, False)
        End Select
        Timer1.Start()
    End Sub

    Private Sub btn_qty_Click(sender As Object, e As EventArgs) Handles btn_qty.Click
        Dim frm As New frm_qty
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' With a grid row selected, the entered quantity changes that line; with none, it
            ' becomes the pending quantity that Add_trans uses for the next item.
            If dg_order_details.SelectedRows.Count > 0 Then
                Dim Selected_row As DataGridViewRow = dg_order_details.SelectedRows(0)
                ' Only lines whose status is "new" can be changed; selecting any other line makes
                ' the dialog have no effect.
                If Selected_row.Cells("status").Value = "new" Then

                    Dim job_order_tran_id As Integer = Selected_row.Cells("job_order_tran_id").Value
                    Dim job_order_origianl_row As DataRow = dst_job_order.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id)(0)
                    ' A quantity of zero or below leaves the line unchanged.
                    If mymodule.IsNull(frm.TextBox1.Text, 1) <= 0 Then
                        Exit Sub
                    End If

                    Update_Row_Qty(job_order_tran_id, mymodule.IsNull(frm.TextBox1.Text, 1), job_order_origianl_row)
                    ' The line is selected again after the update so it stays highlighted.
                    select_grid_row(job_order_tran_id)
                End If
            Else
                btn_qty.Text = frm.TextBox1.Text
                update_job_total()
            End If
        End If
        frm.Dispose()
    End Sub

    Public Function getSoundDevices(Optional ByVal strComputer As String = ".")
        ' Queries sound devices through WMI on the given computer, where "." means the local
        ' machine, and returns the query result object.
        getSoundDevices = GetObject("winmgmts:\\" & strComputer & "\root\cimv2").ExecQuery("Select * from Win32_SoundDevice", , 48)

    End Function

    ''' <summary>
    ''' The waiter label and the lbl_waiter_name label share this handler; it does nothing until an
    ''' order row exists.
    ''' </summary>
    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click, lbl_waiter_name.Click

        If dst_job_order.Tables.Count > 0 AndAlso dst_job_order.Tables("order").Rows.Count > 0 Then

            Dim frm As New frm_select_driver
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The first selected list item supplies the waiter id from its Tag and the waiter
                ' name from its Text.
                dst_job_order.Tables("order").Rows(0)("emp_waiter_id") = frm.ListView1.SelectedItems(0).Tag
                dst_job_order.Tables("order").Rows(0)("waiter_name") = frm.ListView1.SelectedItems(0).Text
                dst_job_order.AcceptChanges()

            End If
        End If
    End Sub

    Sub load_page(ByVal Pageid As Integer, ByVal menu_design As String)
    End Sub

    ''' <summary>
    ''' Adds one menu item to the current order. The order mode must be set first, the price comes
    ''' from the pending price or the item's price list, a promotion may apply, and the pending
    ''' quantity and price are then reset.
    ''' </summary>
    Sub Add_trans(sender As pos_menu_button.Item)
        If Not IsNothing(sender.Item_Data) Then
            If dst_job_order.Tables.Count > 0 AndAlso dst_job_order.Tables("order").Rows.Count <> 0 Then
                ' An order without a mode must get one from the mode dialog first; cancelling that
                ' dialog adds nothing.
                If mymodule.IsNull(dst_job_order.Tables("order").Rows(0)("job_order_mode_id"), 0) = 0 Then


                    If Select_job_order_mode(-1) <> Windows.Forms.DialogResult.OK Then

                        Exit Sub
                    End If
                End If
                Dim job_order_id As Integer
                If dst_job_order.Tables("order").Rows.Count > 0 Then

                    job_order_id = mymodule.IsNull(dst_job_order.Tables("order").Rows(0)("job_order_id"), 0)
                Else
                    job_order_id = 0
                End If

                If items_dst.Tables(2).Select("item_master_id=" & sender.Item_Data("item_master_id")).Length >= 0 Then
                    Dim item_master_id As Integer = sender.Item_Data("item_master_id")

                    Dim barcode_master_id As Integer = 0
                    Dim barcode As String = ""
                    Dim barcode_name As String = ""
                    Dim item_master_en_name As String = mymodule.IsNull(sender.Item_Data("item_master_en_name"), "")
                    Dim item_master_ar_name As String = mymodule.IsNull(sender.Item_Data("item_master_ar_name"), "")

                    Dim qty As Decimal
                    ' A pending quantity of zero or below counts as 1, so a fresh entry adds one
                    ' unit.
                    If mymodule.IsNull(btn_qty.Text, 0) <= 0 Then
                        qty = 1
                    Else
                        qty = btn_qty.Text
                    End If
                    Dim item_sales_price As Decimal
                    Dim job_order_tran_type_id As Integer = 1
                    Dim job_order_tran_status_id As Integer = 1
                    Dim emp_id As Integer = mymodule.login_emp_id
                    Dim unit_master_id As Integer = mymodule.IsNull(sender.Item_Data("unit_master_id"), "")
                    Dim unit_master_en_name As String = mymodule.IsNull(sender.Item_Data("unit_master_en_name"), "")
                    Dim unit_master_ar_name As String = mymodule.IsNull(sender.Item_Data("unit_master_ar_name"), "")
                    Dim item_vat_mode As Integer = mymodule.IsNull(sender.Item_Data("vat_mode"), "")

                    Dim sys_modifire_group As String = sender.Item_Data("modifire_group_id")
                    Dim sys_tax_list_id As String = sender.Item_Data("tax_group_id")
                    Dim factor As Double
                    Dim item_avg_cost As Decimal
                    Dim price_list_master_id As Integer

                    ' A pending price above zero is used as the sales price, with price list 0.
                    ' Barcode, average cost and factor then keep their declared defaults, so
                    ' factor is 0 on this path.
                    If btn_price.Text > 0 Then

                        item_sales_price = btn_price.Text
                        price_list_master_id = 0
                    Else

                        Dim price As New frm_select_pos_item_price_list
                        price.item_img.Image = sender.Item_Image
                        price.lbl_item_name.Text = item_master_en_name

                        ' Price-list rows for the item decide the path: one row is used directly,
                        ' several rows open the size picker, and no rows add nothing.
                        Dim item_price_list_rows = items_dst.Tables(2).Select("item_master_id=" & sender.Item_Data("item_master_id"))
                        Select Case item_price_list_rows.Length
                            Case 1
                                item_sales_price = mymodule.IsNull(item_price_list_rows(0)("sales_price"), "0")
                                price_list_master_id = item_price_list_rows(0)("price_list_master_id")
                                item_avg_cost = item_price_list_rows(0)("avg_cost")
                                barcode_master_id = item_price_list_rows(0)("barcode_master_id")
                                ' Factor falls back to 1 when the price-list row has none.
                                factor = mymodule.IsNull(item_price_list_rows(0)("factor"), 1)
                            Case Is > 1
                                price.load_sizes(item_price_list_rows)
                                If price.ShowDialog = Windows.Forms.DialogResult.OK Then
                                    price.Close()
                                    Dim selected_size = price.selected_row
                                    item_sales_price = mymodule.IsNull(selected_size("sales_price"), 0)
                                    price_list_master_id = mymodule.IsNull(selected_size("price_list_master_id"), 0)
                                    barcode = mymodule.IsNull(selected_size("barcode"), "")
                                    barcode_master_id = mymodule.IsNull(selected_size("barcode_master_id"), 0)
                                    barcode_name = mymodule.IsNull(selected_size("barcode_name"), "")
                                    item_avg_cost = mymodule.IsNull(selected_size("avg_cost"), "")
                                    factor = mymodule.IsNull(selected_size("factor"), 1)
                                Else
                                    Exit Sub
                                End If
                            Case Else
                                Exit Sub
                        End Select

                    End If
                    Dim job_order_tran_id As Integer = generate_new_job_order_tran_id()
                    ' Get_Promotion_Price returns the discounted price, not the discount. For a
                    ' price of 10 with a 20 percent promotion it returns 8, so promotion_disc is 8
                    ' and promotion_price becomes 10 - 8 = 2.
                    Dim promotion_disc As Double = Get_Promotion_Price(item_master_id, item_sales_price)

                    Dim promotion_price As Double
                    ' With no promotion, the returned value equals the sales price, so
                    ' promotion_disc is set to 0 and promotion_price stays 0.
                    If promotion_disc <> 0 AndAlso promotion_disc <> item_sales_price Then
                        promotion_price = item_sales_price - promotion_disc
                    Else
                        promotion_disc = 0
                    End If

                    If add_pos_job_order_tran(job_order_tran_id, job_order_id, item_master_id, barcode_master_id,
                                              barcode, item_master_en_name, item_master_ar_name, qty, item_sales_price, promotion_price,
                                              unit_master_id, job_order_tran_type_id, job_order_tran_status_id, emp_id, unit_master_en_name,
                                              unit_master_ar_name, price_list_master_id, barcode_name, item_avg_cost, item_vat_mode, sys_modifire_group, factor, sys_tax_list_id) Then
                        ' The line's prices are updated only after add_pos_job_order_tran reports
                        ' success; a failed add leaves totals and pending values as they were.
                        Update_Row_Prices(job_order_tran_id, promotion_price, promotion_disc)

                        update_job_total()

                        ' The grid is sorted twice, with job_order_tran_id as the last sort key.
                        dg_order_details.Sort(dg_order_details.Columns("job_order_modifier_id"), System.ComponentModel.ListSortDirection.Ascending)
                        dg_order_details.Sort(dg_order_details.Columns("job_order_tran_id"), System.ComponentModel.ListSortDirection.Ascending)

                        ' The item name and its list price, before any promotion, go to the
                        ' customer pole display.
                        print_to_pole(item_master_en_name, item_sales_price)

                        ' The pending quantity and price apply to one added item only and are
                        ' reset after each add.
                        btn_qty.Text = 1
                        btn_price.Text = "0.000"
                        select_grid_row(job_order_tran_id)
                        ' Modifiers are loaded after the new line is selected so they apply to
                        ' that line.
                        Load_Modifiers(False)
                    End If
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the sales price reduced by the first active promotion covering the item. A promotion
    ''' is active when Sales_Date is within its date range, the current weekday's column is 1, and
    ''' the current time value is within its time range. If no promotion matches, the sales price
    ''' comes back unchanged.
    ''' </summary>
    Function Get_Promotion_Price(ByVal item_master_id, ByVal sales_price) As Double
        Try
            If dst_promotions.Tables(0).Rows.Count > 0 Then

                ' Weekday and WeekdayName both use Saturday as the first day, so the name that is
                ' computed matches the real weekday and is used as a column name in the filter.
                Dim days = WeekdayName(Weekday(CDate(Sales_Date), FirstDayOfWeek.Saturday), False, FirstDayOfWeek.Saturday)
                Dim timeintminutes = GetTime(Format(Now(), "HH:mm"))

                ' The filter string places the sales date, as a quoted literal, and the time value
                ' straight into the DataTable expression.
                Dim sel_str As String = "'" & Sales_Date & "' >= from_date "
                sel_str &= " and '" & Sales_Date & "' <= to_date "
                sel_str &= " and " & days & "=1 "
                sel_str &= " and " & timeintminutes & ">= from_time "
                sel_str &= " and " & timeintminutes & "<= to_time "

                Dim rows = dst_promotions.Tables(0).Select(sel_str)
                For Each row In rows


                    ' The mode check looks for the current job_order_mode_id anywhere in table 2
                    ' and does not depend on the promotion row; the item and doc_ref check links
                    ' the item to this promotion.
                    If (dst_promotions.Tables(2).Select("job_order_mode_id=" & job_order_mode_id).Length > 0) AndAlso dst_promotions.Tables(1).Select("item_master_id='" & item_master_id & "' and doc_ref='" & row("doc_ref") & "'").Length > 0 Then
                        ' A disc_perc of 20 on a price of 10 returns 10 - 10 * 0.2 = 8.
                        Return (sales_price - (sales_price * (row("disc_perc") / 100)))
                    End If


                Next
            End If
            Return sales_price
        Catch ex As Exception
            ' After an error the message is shown and the function ends with no Return, so it
            ' returns 0.
            mymodule.MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Function
    Private WithEvents btn_sizes As Button
    Private WithEvents item_button As Button
    Private Sub item_button_Click(sender As Object, e As EventArgs) Handles item_button.Click
        ' The menu button that raised the event is itself the item that is added.
        Dim btn As pos_menu_button.Item = sender

        Add_trans(btn)
    End Sub

    Public Sub Delevery_Management()
        Timer1.Stop()
        Dim frm As New frm_driver_managment
        frm.pos_shift_id = mymodule.pos_shift_id
        frm.open_drawer_master_id = open_drawer_master_id
        frm.ShowDialog()
        frm.Dispose()
        Timer1.Start()
    End Sub
    ''' <summary>
    ''' Applies only when an order row exists; the typed amount is stored as the order's service
    ''' charge and shown on the button.
    ''' </summary>
    Private Sub btn_service_charge_Click(sender As Object, e As EventArgs) Handles btn_service_charge.Click
        If dst_job_order.Tables("order").Rows.Count > 0 Then


            Dim frm As New frm_qty
            frm.Label1.Text = "Please,Enter Service Charge"
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' CDec converts the typed text; text that is not a number raises an exception
                ' here.
                dst_job_order.Tables("order").Rows(0)("job_order_service_charge") = CDec(frm.TextBox1.Text)
                btn_service_charge.Text = CDec(frm.TextBox1.Text)


                update_job_total()
            End If
            frm.Dispose()
        End If
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs)
    End Sub
    Sub Staff_Food()
        Timer1.Stop()
        Select Case mymodule.MsgBox("Are you sure you want to give full order as staff food?", MsgBoxStyle.YesNo, MessageBoxIcon.None)
            Case Windows.Forms.DialogResult.Yes
                If dst_job_order.Tables("tran").Rows.Count > 0 Then

                    ' Every order line's net price is set to zero, and totals are recalculated
                    ' after each line.
                    For Each row As DataRow In dst_job_order.Tables("tran").Rows
                        row("net_price") = 0
                        update_job_total()
                    Next
                End If
        End Select
        Timer1.Start()
    End Sub

    Sub Credit_Customer()
        Timer1.Stop()
        Dim Frm = New frm_credit_customer
        Frm.open_drawer_master_id = open_drawer_master_id
        Frm.ShowDialog()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Looks up the employee whose drawer is open for the current shift and POS and caches that id
    ''' in mymodule.Current_shift_emp_id.
    ''' </summary>
    Function Current_shift_emp_id() As Integer
        Try

            Dim cmd = New SqlClient.SqlCommand("Select emp_id From pos_open_drawer_master where pos_shift_id=@pos_shift_id and sys_pos_id=@sys_pos_id and status=1;", Connect)
            cmd.CommandType = CommandType.Text

            ' SqlClient binds parameters by name, so the order in which they are added here does
            ' not matter.
            cmd.Parameters.Add("@sys_pos_id", pos_id)
            cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
            Dim dst_current_emp As New DataTable
            dst_current_emp.Load(cmd.ExecuteReader)
            ' When no open drawer is found, the cached id keeps its earlier value and that value
            ' is returned.
            If dst_current_emp.Rows.Count > 0 Then

                mymodule.Current_shift_emp_id = dst_current_emp.Rows(0)("emp_id")
            End If
            dst_current_emp.Dispose()
            cmd.Dispose()
            Return mymodule.Current_shift_emp_id
        Catch ex As Exception
            ' After an error the function ends with no Return, so it returns 0.
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Opens the cash drawer for the shift owner only. Another user is sent through Logout, and the
    ''' drawer stays closed unless the person who logs in is the shift owner.
    ''' </summary>
    Sub Cash_Drawer()
        Timer1.Stop()
        Current_shift_emp_id()
        If mymodule.Current_shift_emp_id <> mymodule.login_emp_id Then
            Logout()
            If mymodule.Current_shift_emp_id <> mymodule.login_emp_id Then
                Exit Sub
            End If
        End If
        ' Opening also requires the Open_cash_drawer privilege or a successful supervisor login.
        If get_emp_privilage(Privilage_parameters.Open_cash_drawer, Nothing)(0)("sys_privilage_value") Then
            code.Open_drawer()
        Else
            Dim frm_pass As New frm_privilage_login
            frm_pass.Privilage_parameters = Privilage_parameters.Open_cash_drawer
            If frm_pass.ShowDialog = Windows.Forms.DialogResult.OK Then
                code.Open_drawer()
            Else
                Timer1.Start()
                Exit Sub
            End If
        End If
        Timer1.Start()
    End Sub

    Sub Menu()
        Timer1.Stop()
        Dim frm As New frm_pos_price_list
        frm.Price_list_id = Selected_price_list
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A different price list cannot be chosen once the order has lines; picking the same
            ' list again is allowed.
            If Not IsNothing(dst_job_order) AndAlso dst_job_order.Tables.Count > 0 Then
                If dst_job_order.Tables("tran").Rows.Count > 0 Then

                    If frm.Price_list_id <> Selected_price_list Then
                        mymodule.MsgBox("Sorry,Can not change price list,there is transactions already with diffrent price list!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                        Timer1.Start()
                        Exit Sub
                    End If
                End If
            End If
            Selected_price_list = frm.Price_list_id
            ' Group items and groups are reloaded so the buttons show prices from the chosen list.
            load_pos_group_items(0, Nothing)
            load_pos_groups()

        End If
        Timer1.Start()
    End Sub

    Private Sub btn_price_Click_1(sender As Object, e As EventArgs) Handles btn_price.Click
        Timer1.Stop()
        ' Overriding a price needs the Override_Price privilege; without it a supervisor login
        ' must succeed first, and both paths then do the same work.
        If get_emp_privilage(Privilage_parameters.Override_Price, Nothing)(0)("sys_privilage_value") Then

            Dim frm As New frm_qty
            frm.Label1.Text = "Enter Price"
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' With a grid row selected, the entered price replaces that line's unit price and
                ' its prices are recalculated with its current line discount. With no row
                ' selected, the price becomes the pending price that Add_trans uses.
                If dg_order_details.SelectedRows.Count > 0 Then


                    Dim job_order_tran_id As Integer = dg_order_details.SelectedRows(0).Cells("job_order_tran_id").Value
                    Dim job_order_origianl_row As DataRow = dst_job_order.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id)(0)
                    job_order_origianl_row("unit_price") = mymodule.IsNull(frm.TextBox1.Text, 1)
                    dst_job_order.AcceptChanges()

                    Update_Row_Prices(job_order_tran_id, job_order_origianl_row("line_discount"), 0)
                    select_grid_row(job_order_tran_id)
                Else
                    btn_price.Text = frm.TextBox1.Text
                    update_job_total()
                End If
            End If
            frm.Dispose()
            Timer1.Start()
        Else
            Dim frm_pass As New frm_privilage_login
            frm_pass.Privilage_parameters = Privilage_parameters.Override_Price
            If frm_pass.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim frm As New frm_qty
                frm.Label1.Text = "Enter Price"
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If dg_order_details.SelectedRows.Count > 0 Then


                        Dim job_order_tran_id As Integer = dg_order_details.SelectedRows(0).Cells("job_order_tran_id").Value
                        Dim job_order_origianl_row As DataRow = dst_job_order.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id)(0)
                        job_order_origianl_row("unit_price") = mymodule.IsNull(frm.TextBox1.Text, 1)
                        dst_job_order.AcceptChanges()

                        Update_Row_Prices(job_order_tran_id, job_order_origianl_row("line_discount"), 0)
                        select_grid_row(job_order_tran_id)
                    Else
                        btn_price.Text = frm.TextBox1.Text
                        update_job_total()
                    End If
                End If
                frm.Dispose()
                Timer1.Start()
            Else
                Timer1.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the login dialog again and again until someone logs in. On success, the user globals,
    ''' privileges, groups, functions, shift information and pages are reloaded. Cancelling asks
    ''' whether to shut down: Yes ends the application and No shows the login again.
    ''' </summary>
    Public Sub Logout()
        Do
            Timer1.Enabled = False
            ' The dialog is a shared default instance, so the password box is cleared before each
            ' showing.
            frm_log_out.Only_login = True
            frm_log_out.txt_pass.Text = ""
            If frm_log_out.ShowDialog = Windows.Forms.DialogResult.OK Then
                mymodule.login_emp_id = frm_log_out.selectd_emp_id
                mymodule.login_user_name = frm_log_out.Selected_emp_name
                mymodule.sys_privilage_type_id = frm_log_out.selected_sys_privilage_type_id
                My.Forms.frmsplash.load_sys_privilage_type_value(frm_log_out.selected_sys_privilage_type_id)
                UserName = frm_log_out.Selected_emp_name
                Set_pos_user_privilage()
                Timer1.Enabled = True
                load_pos_groups()
                Load_Pos_Functions()
                Set_Shift_Information()
                mdl_mainform.FillPages()
                Exit Sub
            End If
        Loop Until mymodule.MsgBox("System Will Shutdown Now, Are You Want To Shutdown System Now?", MsgBoxStyle.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.Yes
        End
    End Sub

    ''' <summary>
    ''' Each tick logs out only while splash_time is positive and the order grid has no rows; a
    ''' non-positive splash_time stops the timer for good.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If splash_time > 0 Then
            If dg_order_details.Rows.Count <= 0 Then
                Logout()
            End If
        Else
            Timer1.Stop()
        End If
    End Sub

    Dim WithEvents moRS232 As Rs232
End Class
