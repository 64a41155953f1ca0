' Manages the POS form's working shift and the order being edited in dst_job_order.
' load_pos_shift_details reads the open shift and the open drawer in one batch. When no shift is
' found, create_shift_and_reload runs create_new_shift (dated by get_max_shift_date) and loads
' again, with shift_creation_pending stopping a second round. When no drawer is open,
' frm_open_drawer is shown and the load repeats. The handlers below change the "order", "tran",
' "delivery" and "booking" tables, call AcceptChanges, and most then run update_job_total; line
' edits are allowed only on grid rows whose status is "new", and several handlers pause Timer1
' while a dialog is open.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows.Forms.DataGridView

Partial Public Class frm_pos
    Inherits myform

    ''' <summary>
    ''' Returns the date for a new shift as text in date_frmt. If the latest pos_shift_date for this
    ''' branch and company is day D, the result is D plus one day. An aggregate select returns one
    ''' row even when no shift matches, with maxdate NULL, so IsDate fails and the server's
    ''' getdate() is used instead.
    ''' </summary>
    Public Function get_max_shift_date() As String
        Try
            ' When Day_Mode is anything but "0", the shift table is not read and the date comes
            ' from Set_Sales_Date through Sales_Date.
            If Day_Mode <> "0" Then
                Set_Sales_Date()
                Return Sales_Date
            End If

            Dim dst As New DataSet

            Dim str As String = "select max(pos_shift_date) as maxdate,(getdate()) as nowdate from " +
             " pos_shift_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"

            Dim com As New SqlCommand(str, Connect)
            com.CommandType = CommandType.Text

            com.Parameters.Add("@branch_master_id", branch_master_id)
            com.Parameters.Add("@company_master_id", company_master_id)
            Dim dsp As New SqlDataAdapter(com)
            dsp.Fill(dst, "load_pos_shift_master")
            com.Dispose()
            If dst.Tables(0).Rows.Count > 0 Then
                If IsDate(dst.Tables(0).Rows(0)("maxdate")) Then
                    ' The value goes through DateAdd, then CStr, then CDate before it is
                    ' formatted, so the text always follows date_frmt whatever type the column
                    ' returns.
                    Return Format(CDate(CStr(DateAdd(DateInterval.Day, 1, dst.Tables(0).Rows(0)("maxdate")))), date_frmt)
                Else
                    Return Format(CDate(dst.Tables(0).Rows(0)("nowdate")), date_frmt)
                End If
            Else
                Return Format(Now, date_frmt)
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function

    ''' <summary>
    ''' Runs a two-statement batch. Table 0 holds the branch's shifts with status 1, and table 1
    ''' holds open drawers filtered by Shift_Mode. It sets pos_shift_id, Sales_Date,
    ''' open_drawer_master_id and Current_shift_emp_id. The result is True when a drawer is open or
    ''' gets opened through the dialog. It is False when the user declines the drawer, when creating
    ''' a shift cannot be followed by a successful load, or when an error occurs.
    ''' </summary>
    Public Function load_pos_shift_details() As Boolean
        Try

            Dim dst As New DataSet
            Dim str As String

            str = "select * from pos_shift_master where branch_master_id=@branch_master_id and status = 1 ;"

            ' POS_SHift mode looks for a drawer opened on this terminal (sys_pos_id), while
            ' User_Shift looks for one opened by the logged-in employee.
            Select Case Shift_Mode
                Case ShiftMode.POS_SHift
                    str = str & "select * from pos_open_drawer_master  where sys_pos_id=@sys_pos_id and " +
                              "branch_master_id=@branch_master_id and  isnull(pos_open_drawer_master.status,0) <> 0;"
                Case ShiftMode.User_Shift
                    str = str & "select * from pos_open_drawer_master  where emp_id=@emp_id and " +
                              "branch_master_id=@branch_master_id and  isnull(pos_open_drawer_master.status,0) <> 0;"
            End Select

            Dim com As New SqlCommand(str, Connect)
            com.CommandType = CommandType.Text

            ' All three parameters are always supplied, so whichever drawer statement was appended
            ' finds its filter value.
            com.Parameters.Add("@branch_master_id", branch_master_id)
            com.Parameters.Add("@sys_pos_id", pos_id)
            com.Parameters.Add("@emp_id", login_emp_id)
            Dim dsp As New SqlDataAdapter(com)
            dsp.Fill(dst, "load_pos_shift_master")
            com.Dispose()
            If dst.Tables.Count > 0 Then
                If dst.Tables(0).Rows.Count > 0 Then
                    ' Only the first status-1 row is used to set the working shift.
                    pos_shift_id = dst.Tables(0).Rows(0)("pos_shift_id")
                    If Day_Mode = "0" Then
                        Sales_Date = Format(CDate(dst.Tables(0).Rows(0)("pos_shift_date")), date_frmt)
                    Else
                        Set_Sales_Date()
                    End If
                    If dst.Tables(1).Rows.Count > 0 Then
                        ' If table 1 is empty, open_drawer_master_id is not assigned here and
                        ' keeps its current value for the test below.
                        open_drawer_master_id = IsNull(dst.Tables(1).Rows(0)("open_drawer_master_id"), 0)
                        mymodule.Current_shift_emp_id = dst.Tables(1).Rows(0)("emp_id")

                        If Day_Mode = "0" Then
                            ' In Day_Mode "0", Sales_Date is passed through CDate and reformatted
                            ' so it stays in date_frmt after the drawer row is read.
                            Sales_Date = Format(CDate(Sales_Date), date_frmt)
                        Else
                            Set_Sales_Date()
                        End If
                    End If
                    If Not open_drawer_master_id = 0 Then
                        Return True
                    Else
                        ' Opens the drawer dialog, prefilled with the sales date and shift id. On
                        ' OK the method calls itself so the new drawer's id and employee are read
                        ' back, and it returns True whatever that reload returns.
                        Dim frm As New frm_open_drawer
                        frm.txt_system_date.Text = Sales_Date
                        frm.txt_pos_name.Text = pos_shift_id
                        frm.pos_message = True
                        frm.emp_id = login_emp_id
                        frm.pos_shift_id = pos_shift_id

                        If frm.ShowDialog() = DialogResult.OK Then
                            load_pos_shift_details()

                            Return True
                        Else
                            MsgBox("Sorry,you can not open POS system without open new drawer", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                            Return False
                        End If

                    End If
                Else

                    ' No status-1 shift exists for the branch, so one is created and the details
                    ' are loaded again.
                    Return create_shift_and_reload()
                End If
            Else
                Return create_shift_and_reload()
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Set only while create_shift_and_reload runs. If the reload still finds no shift, the nested
    ''' create_shift_and_reload sees it set and returns False, so at most one shift is created per
    ''' outer call.
    ''' </summary>
    Private shift_creation_pending As Boolean

    ''' <summary>
    ''' For example, with no open shift the flag is set, a shift is created and the reload runs. If
    ''' that reload finds a shift, its result is returned; if not, the nested call returns False. In
    ''' both cases the flag is cleared before returning.
    ''' </summary>
    Private Function create_shift_and_reload() As Boolean
        If shift_creation_pending Then Return False
        shift_creation_pending = True
        create_new_shift()
        Dim loaded As Boolean = load_pos_shift_details()
        shift_creation_pending = False
        Return loaded
    End Function

    ''' <summary>
    ''' Runs the stored procedure update_pos_shift_master with branch, company, employee, POS and
    ''' shift date. Errors are only shown in a message box, so the caller sees a failure only when
    ''' the following reload finds no shift.
    ''' </summary>
    Public Sub create_new_shift()

        Try

            Dim dst As New DataSet
            Dim str As String

            str = "update_pos_shift_master"

            Dim com As New SqlCommand(str, Connect)
            com.CommandType = CommandType.StoredProcedure
            com.Parameters.Add("@branch_master_id", branch_master_id)
            com.Parameters.Add("@company_master_id", company_master_id)
            com.Parameters.Add("@emp_id", login_emp_id)
            com.Parameters.Add("@sys_pos_id", pos_id)
            ' get_max_shift_date is evaluated while parameters are built, before ExecuteNonQuery,
            ' so the maximum is taken over existing shifts only.
            com.Parameters.Add("@pos_shift_date", Format(CDate(get_max_shift_date()), date_frmt))
            com.ExecuteNonQuery()
            com.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Sub

    ''' <summary>
    ''' Normal customers return True without changing the order. Members open the customer form
    ''' prefilled from the order row. On OK the customer, address and mode are copied into "order",
    ''' city and member data go into the single "delivery" row, and the member discount is reapplied
    ''' to every line before totals. Cancel returns False, and after an error the function falls
    ''' through to its default False.
    ''' </summary>
    Public Function SetCustomer_Member() As Boolean
        Try
            Dim frm_ask_customer_type As New frm_ask_customer_type
            If frm_ask_customer_type.ShowDialog() = DialogResult.OK Then
                Select Case frm_ask_customer_type.Selected_Customer_Type
                    Case frm_ask_customer_type.Customer_Type.Member
                        Dim frm As New frm_pos_customer_master
                        frm.CustomerScreenType = frm_pos_customer_master.Customer_Screen_Type.Normal
                        frm.load_cities_master()
                        frm.customer_id = IsNull(dst_job_order.Tables("order").Rows(0)("customer_id"), 0)
                        frm.address_id = IsNull(dst_job_order.Tables("order").Rows(0)("address_id"), 0)


                        ' The customer and address are loaded into the form before the city combo
                        ' is locked or unlocked below.
                        frm.select_customer(frm.customer_id, frm.address_id)

                        If dst_job_order.Tables.Count > 0 AndAlso dst_job_order.Tables("order").Rows.Count > 0 Then
                            ' An order whose status is "old" keeps its delivery city fixed; any
                            ' other status lets the city be changed.
                            If IsNull(dst_job_order.Tables("order").Rows(0)("status"), "") = "old" Then
                                frm.cmb_city.Enabled = False
                            Else
                                frm.cmb_city.Enabled = True
                            End If
                        End If
                        ' A Selected_price_list of 0 means none is chosen yet, so the form keeps
                        ' its own menu selection.
                        If Selected_price_list <> 0 Then
                            frm.cmb_menu.SelectedValue = Selected_price_list
                        End If
                        If frm.ShowDialog() = DialogResult.OK Then
                            If dst_job_order.Tables.Count > 0 AndAlso dst_job_order.Tables("order").Rows.Count > 0 Then
                                Selected_price_list = frm.cmb_menu.SelectedValue
                                lbl_customer.Text = frm.txt_customer_name.Text
                                dst_job_order.Tables("order").Rows(0)("customer_id") = frm.customer_id
                                dst_job_order.Tables("order").Rows(0)("address_id") = frm.address_id
                                dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = job_order_mode_id
                                Dim local_delivery As DataRow
                                ' Makes sure "delivery" has exactly the row to fill. One is added
                                ' when the table is empty, otherwise the first row is reused, so
                                ' the count test below holds in both cases.
                                If dst_job_order.Tables("delivery").Rows.Count = 0 Then
                                    local_delivery = dst_job_order.Tables("delivery").Rows.Add()
                                Else
                                    local_delivery = dst_job_order.Tables("delivery").Rows(0)
                                End If
                                If dst_job_order.Tables("delivery").Rows.Count > 0 Then
                                    local_delivery("city_id") = frm.cmb_city.SelectedValue
                                    local_delivery("srv_amount") = frm.cmb_city.SelectedItem("srv_amount")
                                    local_delivery("srv_percentage") = frm.cmb_city.SelectedItem("srv_percentage")
                                    local_delivery("branch_master_id") = frm.cmb_city.SelectedItem("branch_master_id")
                                    local_delivery("branch_master_en_name") = IsNull(frm.cmb_city.SelectedItem("branch"), "")
                                    local_delivery("member_en_name") = frm.cmb_member.SelectedItem("member_en_name")
                                    local_delivery("member_ar_name") = frm.cmb_member.SelectedItem("member_ar_name")
                                    local_delivery("credit_limit") = frm.cmb_member.SelectedItem("credit_limit")
                                    local_delivery("discount_perc") = frm.cmb_member.SelectedItem("discount_perc")
                                    local_delivery("point_system") = frm.cmb_member.SelectedItem("point_system")
                                    local_delivery("reservation_delay_time") = frm.cmb_member.SelectedItem("reservation_delay_time")
                                    ' The member's discount_perc is reapplied to every order line
                                    ' before the totals are recalculated.
                                    ' By index: under Mono a line's saved prices (AcceptChanges) rebuild the grid's rows.
                                    For i = 0 To dg_order_details.Rows.Count - 1
                                        Apply_Line_Discount(dg_order_details.Rows(i), IsNull(local_delivery("discount_perc"), 0))
                                    Next


                                    ' Totals are recalculated once, after every line carries the
                                    ' member discount.
                                    update_job_total()

                                End If
                                frm.Dispose()
                            End If
                        Else
                            frm.Dispose()
                            Return False

                        End If
                        Return True
                    Case frm_ask_customer_type.Customer_Type.Normal
                        Return True
                End Select
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function
    ''' <summary>
    ''' With vl left at -1, the mode dialog is shown and Cancel rolls back its edits and returns
    ''' Cancel. Any other vl picks the mode whose job_order_mode_id equals vl through Select_Mode,
    ''' without showing the dialog. The function exits with DialogResult.None when the form is not
    ''' loaded or Select_Mode is not OK. Choosing a table with an existing order loads that order
    ''' and returns OK.
    ''' </summary>
    Public Function Select_job_order_mode(Optional vl As Integer = -1) As DialogResult
        If Not Is_loaded Then Exit Function

        Set_Shift_Information()

        Dim frm As New frm_select_job_order_mode
        frm.CallerMobile = CallerMobile
        frm.dst_job_order = dst_job_order
        frm.open_drawer_master_id = open_drawer_master_id
        If Selected_price_list <> 0 Then
            frm.Selected_price_list = Selected_price_list
        End If
        ' An empty order gets a first row stamped with shift, branch, company and employee before
        ' init, so the dialog always has row 0 to edit.
        If frm.dst_job_order.Tables("order").Rows.Count = 0 Then
            frm.dst_job_order.Tables("order").Rows.Add()
            frm.dst_job_order.Tables("order").Rows(0)("pos_shift_id") = pos_shift_id
            frm.dst_job_order.Tables("order").Rows(0)("branch_master_id") = branch_master_id
            frm.dst_job_order.Tables("order").Rows(0)("company_master_id") = company_master_id
            frm.dst_job_order.Tables("order").Rows(0)("emp_id") = login_emp_id
        End If
        frm.init()
        If vl = -1 Then
            ' The wait form is hidden so it does not sit over the modal mode dialog.
            frmwait.Hide()
            If frm.ShowDialog() <> DialogResult.OK Then
                frm.dst_job_order.RejectChanges()
                Return Windows.Forms.DialogResult.Cancel
            End If
        End If
        If vl <> -1 Then
            Dim drw As DataRow = frm.Usr_functions1.pos_function_button1.FindItem("job_order_mode_id", vl)
            If Not IsNothing(drw) Then
                If Not frm.Select_Mode(drw) = DialogResult.OK Then
                    Exit Function
                End If
            End If
        End If
        ' Whenever the group menu has items, Usr_menu1's item table is cleared, rebuilt and its
        ' control reset.
        If Usr_menu_groups.Pos_menu_button1.Items.Count > 0 Then
            Usr_menu1.Pos_menu_button1.dtItems = Nothing
            Usr_menu1.Pos_menu_button1.Init_Items()
            Usr_menu1.Pos_menu_button1.ResetControl()
        End If


        ' Picking a table that already holds an order loads that order with Find_Order and returns
        ' before the dataset is replaced.
        If Not IsNothing(frm.Selected_Table) Then
            Find_Order(frm.Selected_Table.job_order_id, frm.Selected_Table.branch_master_id)
            Return Windows.Forms.DialogResult.OK

        End If

        Selected_price_list = frm.Selected_price_list

        ' A price list of 0 from the dialog falls back to code.Default_price_list.
        If frm.Selected_price_list = 0 Then
            Selected_price_list = code.Default_price_list

        End If

        lbl_waiter_name.DataBindings.Clear()

        job_order_mode_id = IsNull(frm.dst_job_order.Tables("order").Rows(0)("job_order_mode_id"), 0)

        ' Changes are accepted before the dataset is adopted, so a later RejectChanges cannot undo
        ' the chosen mode.
        frm.dst_job_order.AcceptChanges()
        dst_job_order = frm.dst_job_order
        update_job_total()

        lbl_customer.Text = frm.customer_name

        ' The waiter panel is shown only when the dialog set a waiter name.
        If IsNothing(frm.waiter.emp_name) Then
            pnl_waiter.Visible = False
        Else
            pnl_waiter.Visible = True
        End If
        If dst_job_order.Tables("booking").Rows.Count > 0 Then
            pnl_dine_in.Visible = True
            lbl_table_no.Text = IsNull(dst_job_order.Tables("booking").Rows(0)("section_component_en_caption"), "")
        Else
            pnl_dine_in.Visible = False
        End If
        frm.Dispose()
        Return Windows.Forms.DialogResult.OK
    End Function
    Private Sub btn_job_order_mode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_job_order_mode.Click
        ' Timer1 is paused so its ticks do not run while the mode dialog or warning is open.
        Timer1.Stop()

        ' OrElse stops at the first true test, so the warning is shown only when promotions exist
        ' and the order has lines. Timer1 is restarted afterwards whichever answer is given.
        If IsNothing(dst_promotions) OrElse dst_promotions.Tables.Count <= 0 OrElse dst_promotions.Tables(2).Rows.Count <= 0 OrElse dg_order_details.Rows.Count <= 0 OrElse _
                  MsgBox("there is promotion already in the system,are you want to continue changing current order mode ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            Select_job_order_mode()
        End If
        Timer1.Start()


    End Sub

    Private Sub btn_delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_delete_item.Click
        ' Any error in this handler is shown and the rest of the handler is skipped.
        Try
        If dg_order_details.SelectedRows.Count <= 0 Then Exit Sub
        Dim row As DataGridViewRow = dg_order_details.SelectedRows(0)


        If row.Cells("status").Value <> "new" Then Exit Sub

        Dim job_order_tran_id As Integer = row.Cells("job_order_tran_id").Value

        ' Type 1 rows are items: the item and its modifiers are removed from the "tran" table. Other
        ' rows are modifiers: the bound DataRow is deleted (Mono's grid, told to remove the row,
        ' drops only its own) and the item is priced again through Update_Row_Prices, keeping its
        ' discount as add_pos_job_order_modifier does.
        Select Case row.Cells("job_order_tran_type_id").Value
            Case 1 'item
                ' Removing from Rows during For Each would break the enumeration. After each
                ' removal, Continue Do restarts the scan from the top, and Exit Do is reached only
                ' after a full pass finds no match. For an item with two modifiers, three passes
                ' each remove one row and a fourth pass ends the loop.
                Do
                    For Each row2 As DataRow In dst_job_order.Tables("tran").Rows
                        If row2("job_order_tran_id") = job_order_tran_id Then
                            dst_job_order.Tables("tran").Rows.Remove(row2)
                            Continue Do
                        End If
                    Next
                    Exit Do
                Loop

                dst_job_order.AcceptChanges()
            Case Else
                row.DataBoundItem.Delete()
                dst_job_order.AcceptChanges()
                ' The item line is the "tran" row with the same job_order_tran_id and type 1. It
                ' must still exist after the modifier is deleted.
                Dim line As DataRow = dst_job_order.Tables("tran").Select("job_order_tran_id=" & job_order_tran_id & " and job_order_tran_type_id=1")(0)
                ' Get_Promotion_Price returns -1 when the item has no promotion price, and then
                ' the line's own line_discount is kept; a promoted item is repriced with discount
                ' 0.
                Update_Row_Prices(job_order_tran_id, If(Get_Promotion_Price(line("item_master_id"), -1) = -1, IsNull(line("line_discount"), 0), 0.0), 0)
        End Select
        update_job_total()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub


    ''' <summary>
    ''' Writes the comment to the order row, accepts it and mirrors it in lbl_comment. The label's
    ''' TextChanged handler then shows or hides the comment panel. Unlike the label click below,
    ''' this version pauses Timer1 around the dialog.
    ''' </summary>
    Sub Order_Comment()
        Timer1.Stop()

        Dim frm As New frm_job_order_comment
        frm.txt_comment.Text = lbl_comment.Text
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            dst_job_order.Tables("order").Rows(0)("job_order_comment") = frm.txt_comment.Text
            dst_job_order.AcceptChanges()
            lbl_comment.Text = frm.txt_comment.Text
        End If
        frm.Dispose()
        Timer1.Start()
    End Sub
    Private Sub lbl_comment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_comment.Click
        Dim frm As New frm_job_order_comment
        frm.txt_comment.Text = lbl_comment.Text
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            dst_job_order.Tables("order").Rows(0)("job_order_comment") = frm.txt_comment.Text
            dst_job_order.AcceptChanges()
            lbl_comment.Text = frm.txt_comment.Text
        End If
        frm.Dispose()
    End Sub

    Private Sub lbl_comment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_comment.TextChanged
        ' A non-empty comment highlights the label and shows its panel; an empty one hides the
        ' panel again.
        If lbl_comment.Text.Length > 0 Then
            lbl_comment.BackColor = Color.Orange
            pnl_comment.Visible = True
        Else
            lbl_comment.BackColor = Color.Transparent
            pnl_comment.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Same flow as Order_Comment, but for job_order_alias and lbl_alias, with Timer1 paused during
    ''' the dialog.
    ''' </summary>
    Sub Order_Alias()
        Timer1.Stop()
        Dim frm As New frm_job_order_alias
        frm.txt_alias.Text = lbl_alias.Text
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            dst_job_order.Tables("order").Rows(0)("job_order_alias") = frm.txt_alias.Text
            dst_job_order.AcceptChanges()
            lbl_alias.Text = frm.txt_alias.Text
        End If
        frm.Dispose()
        Timer1.Start()
    End Sub
    Private Sub txt_alias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_alias.Click
        Dim frm As New frm_job_order_alias
        frm.txt_alias.Text = lbl_alias.Text
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            dst_job_order.Tables("order").Rows(0)("job_order_alias") = frm.txt_alias.Text
            dst_job_order.AcceptChanges()
            lbl_alias.Text = frm.txt_alias.Text
        End If
        frm.Dispose()



    End Sub

    Private Sub txt_alias_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_alias.TextChanged
        ' A non-empty alias highlights the label and shows pnl_alias; clearing it hides the panel.
        If lbl_alias.Text.Length > 0 Then
            lbl_alias.BackColor = Color.Orange
            pnl_alias.Visible = True
        Else
            lbl_alias.BackColor = Color.Transparent
            pnl_alias.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Adds the typed text as a zero-price modifier of quantity 1 under the selected new item. It
    ''' is stored against the menu item set in the branch parameter Default_Comment_Item, and a
    ''' value of 0 there means nothing is added. The comment text is used for both the English and
    ''' Arabic descriptions.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If dg_order_details.SelectedRows.Count <= 0 Then Exit Sub
        Dim row As DataGridViewRow = dg_order_details.SelectedRows(0)
        If row.Cells("status").Value <> "new" Then Exit Sub
        Dim frm As New frm_job_order_tran_comment()
        If frm.ShowDialog() <> DialogResult.OK Then
            frm.Dispose()
            Exit Sub
        End If
        Dim item_tran_id As Integer = row.Cells("job_order_tran_id").Value
        Dim comment_menu_item_id As Integer = Get_parameter(BranchParameters.Default_Comment_Item, False)(0)("value")
        If comment_menu_item_id = 0 Then Exit Sub
        Dim modifier_desc As String = frm.txt_comment.Text
        Dim modifier_desc_ar As String = frm.txt_comment.Text
        Dim qty As Decimal = 1
        Dim price_amount As Decimal = 0
        Dim join_key As String = ""
        Dim menu_item_modifier_type_id As Integer = ModifierType.Without
        Dim pos_menu_modifier_type_id As Integer = 1
        Dim tran_status As Integer = 1
        Dim print_caption As String = ""
        Dim print_caption_ar As String = ""
        Dim item_caloric_value As Decimal = 0

        Add_Pos_Job_Order_Modifier(Generate_new_job_order_modifier_id(), item_tran_id, comment_menu_item_id, modifier_desc, modifier_desc_ar, qty, tran_status, menu_item_modifier_type_id, pos_menu_modifier_type_id, print_caption, print_caption_ar, item_caloric_value, price_amount, join_key, branch_master_id, 0D, 0)

        dst_job_order.AcceptChanges()

        ' The final sort by job_order_tran_id places the new comment with its item's lines, and
        ' select_grid_row then selects the item again.
        dg_order_details.Sort(dg_order_details.Columns("job_order_modifier_id"), System.ComponentModel.ListSortDirection.Ascending)
        dg_order_details.Sort(dg_order_details.Columns("job_order_tran_id"), System.ComponentModel.ListSortDirection.Ascending)
        select_grid_row(item_tran_id)

        frm.Dispose()
    End Sub
    Private Sub btn_add_qty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add_qty.Click
        If dg_order_details.SelectedRows.Count <= 0 Then Exit Sub
        Dim row As DataGridViewRow = dg_order_details.SelectedRows(0)
        If row.Cells("status").Value <> "new" Then Exit Sub
        Dim item_tran_id As Integer = row.Cells("job_order_tran_id").Value

        ' The first "tran" row with this job_order_tran_id supplies the current qty, which
        ' Update_Row_Qty replaces with qty plus 1.
        Dim tran_row As DataRow = dst_job_order.Tables("tran").Select("job_order_tran_id=" & item_tran_id)(0)
        Update_Row_Qty(item_tran_id, tran_row("qty") + 1, tran_row)
        select_grid_row(item_tran_id)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If dg_order_details.SelectedRows.Count <= 0 Then Exit Sub
        Dim row As DataGridViewRow = dg_order_details.SelectedRows(0)
        If row.Cells("status").Value <> "new" Then Exit Sub
        Dim item_tran_id As Integer = row.Cells("job_order_tran_id").Value

        Dim tran_row As DataRow = dst_job_order.Tables("tran").Select("job_order_tran_id=" & item_tran_id)(0)
        ' Quantity never goes below 1 here; a line is removed only through the delete button.
        If tran_row("qty") <= 1 Then
            Exit Sub
        End If

        Update_Row_Qty(item_tran_id, tran_row("qty") - 1, tran_row)
        select_grid_row(item_tran_id)
    End Sub


    Private Sub btn_splite_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Fills the discount dialog with the order amount, the current discount and the employee's
    ''' Max_Discount privilege. The percentage is discount divided by amount times 100, formatted
    ''' "00.00"; for example, amount 200 and discount 15 give 07.50. A maximum of 0 requires another
    ''' user's privilege login first, and on OK that percentage is applied to all lines before
    ''' totals.
    ''' </summary>
    Private Sub btn_discount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_discount.Click

        Dim frm As New frm_job_order_discount
        frm.txt_amt_disc.Focus()
        frm.txt_amount.Text = IsNull(dst_job_order.Tables("order").Rows(0)("job_order_tran_amt"), 0)
        frm.txt_amt_disc.Text = Currency(IsNull(dst_job_order.Tables("order").Rows(0)("job_order_discount"), 0))
        frm.txt_max_disc.Text = get_emp_privilage(Privilage_parameters.Max_Discount, Nothing)(0)("sys_privilage_value")
        frm.txt_perc_disc.Text = Format(((IsNull(frm.txt_amt_disc.Text, 0) / IsNull(frm.txt_amount.Text, 0)) * 100), "00.00")
        frm.sys_privilage_type_id = sys_privilage_type_id
        ' A Max_Discount of 0 means the logged-in employee needs a privileged login. The approving
        ' employee and privilege id are passed to the discount form, and cancelling the login
        ' closes both forms.
        If frm.txt_max_disc.Text = 0 Then

            Dim frm_privilage_login As New frm_privilage_login
            frm_privilage_login.Privilage_parameters = Privilage_parameters.Max_Discount
            If frm_privilage_login.ShowDialog <> Windows.Forms.DialogResult.OK Then
                frm_privilage_login.Dispose()
                frm.Dispose()
                Exit Sub
            End If
            frm.emp_id = frm_privilage_login.selectd_emp_id
            frm.sys_privilage_id = frm_privilage_login.selected_sys_privilage_type_id
        End If
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ApplyDiscountToAll(frm.txt_perc_disc.Text)
            update_job_total()
        End If
        frm.Dispose()
    End Sub

End Class
