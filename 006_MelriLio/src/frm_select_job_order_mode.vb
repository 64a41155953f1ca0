' Lets the user choose how a job order is served and fills in the details that mode needs. A
' button grid is bound to the order mode list, and a clicked button's data row reaches
' Select_Mode. Select_Mode sets the price list, then branches on the row's assign_to value: it
' opens a customer, table or car-number dialog and writes the answers into the "order",
' "delivery", "booking" or "car" tables of dst_job_order. Successful branches end in ok, which may
' ask for a waiter through check_waiter, stores that waiter on the first order row and sets this
' form's DialogResult to OK. The caller must assign dst_job_order, with a row in "order", before
' any mode is clicked, and reads the results back from it and from the public fields.
Imports MelriLio.code
Public Class frm_select_job_order_mode
    ''' <summary>
    ''' The order being edited, supplied by the caller. Several branches of Select_Mode read
    ''' Tables("order").Rows(0) directly, so that row must exist before a mode is clicked.
    ''' </summary>
    Public dst_job_order As DataSet
    ''' <summary>
    ''' Waiter chosen by check_waiter; emp_id 0 means none, and ok then leaves the order's waiter
    ''' columns as they are. It is not reset between clicks, so a value set by an earlier prompt
    ''' stays in place.
    ''' </summary>
    Public waiter As waiter_data = New waiter_data

    ''' <summary>
    ''' Pairs the waiter's id and display name, taken from the Tag and Text of the ListView item
    ''' selected in the waiter dialog.
    ''' </summary>
    Structure waiter_data
        Public emp_id As Integer
        Public emp_name As String
    End Structure
    ''' <summary>
    ''' Returns Nothing for DBNull or a zero-length array. Otherwise the bytes are read through a
    ''' MemoryStream and wrapped in a second Bitmap, so the returned image is a copy that does not
    ''' depend on the stream staying open.
    ''' </summary>
    Public Function Load_Pic(ByVal b() As Byte) As Image
        ''''''''''''''''''''''''''''''''''''
        '' NAME   : Load_Pic
        '' WHAT DOES: CONVERTS BYTES INTO A PICTURE
        '' PARAMETERS: b
        ''''''''''''''''''''''''''''''''''''
        Dim ms As System.IO.MemoryStream
        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    ms = New System.IO.MemoryStream(b, True)
                    ms.Write(b, 0, b.Length)
                    Return New Bitmap(New Bitmap(ms))
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' After showing the error the function ends without a Return, so the caller receives
            ' Nothing.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    ''' <summary>
    ''' init must run after InitializeComponent, because it configures Usr_functions1, which the
    ''' designer code creates.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        init()
    End Sub
    Public Sub init()
        Try
            ' Lays the mode buttons out in 6 columns and 2 rows.
            Usr_functions1.pos_function_button1.Column_Count = 6
            Usr_functions1.pos_function_button1.Row_Count = 2
            Dim disp_mem As String
            ' The button captions follow the global language setting: the Arabic name column when
            ' the language is Arabic, the English column for any other language.
            If default_language_master_id = language_master.Arabic Then
                disp_mem = "job_order_mode_ar_name"
            Else
                disp_mem = "job_order_mode_en_name"
            End If

            ' Binds the mode list to the grid. The Selected_Group handler below passes a clicked
            ' item's Item_Data to Select_Mode as the mode row.
            Usr_functions1.pos_function_button1.Set_DataSource(dst_job_order_mode_list, disp_mem, Usr_functions1.pos_function_button1.BackColor, pos_function_button.Browsmode.OrderMode)

        Catch ex As Exception
            ' Any error during setup is only shown, so the form still opens, possibly with no
            ' buttons bound.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True without a prompt when the mode row's ask_waiter_id is null or False, since
    ''' IsNull substitutes False for null. Otherwise it opens the waiter picker: OK returns True
    ''' even when no item is selected, leaving waiter unchanged, and any other result returns False,
    ''' which makes ok do nothing and keeps this form open.
    ''' </summary>
    Public Function check_waiter(sender As Data.DataRow) As Boolean
        'ask waiter
        If IsNull(sender("ask_waiter_id"), False) = True Then
            Dim frm As New frm_car_seller_driver '' Select Waiter
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                'if user press ok set it to user
                If frm.ListView1.SelectedItems.Count > 0 Then
                    ' Tag is converted to Integer implicitly, so it must hold a numeric employee
                    ' id.
                    waiter.emp_id = frm.ListView1.SelectedItems.Item(0).Tag
                    waiter.emp_name = frm.ListView1.SelectedItems.Item(0).Text
                End If
                Return True
            Else
                'if not then order is cancelled
                Return False
            End If

        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Final step of every successful mode branch. sender is the clicked mode row and is passed on
    ''' to check_waiter. AcceptChanges marks every pending change in dst_job_order as unchanged,
    ''' including rows that Select_Mode added before calling here.
    ''' </summary>
    Public Sub ok(sender As Object)
        If check_waiter(sender) = True Then
            If waiter.emp_id <> 0 Then
                dst_job_order.Tables("order").Rows(0)("emp_waiter_id") = waiter.emp_id
                dst_job_order.Tables("order").Rows(0)("waiter_name") = waiter.emp_name
                dst_job_order.AcceptChanges()
            End If

            ' Setting DialogResult closes this form when it was shown with ShowDialog, which hands
            ' the filled dst_job_order back to the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' The return value is OK only on the delivery path, the picked-order path and the new-booking
    ''' path; other paths end without Return and yield DialogResult.None (0), so callers should read
    ''' Me.DialogResult, which ok sets.
    ''' </summary>
    Public Function Select_Mode(ByVal sender As Data.DataRow) As DialogResult
        ' A missing mode row returns Abort before any state is touched.
        If IsNothing(sender) Then
            Return Windows.Forms.DialogResult.Abort
        End If
        'chck if there is default price list
        If IsNull(sender("price_list_master_id"), 0) <> 0 Then
            Selected_price_list = sender("price_list_master_id")
        Else
            Selected_price_list = default_price_list
        End If
        ' Handles assign_to values 0, 1, 3, 4, 6 and 7. Any other value opens nothing, leaves the
        ' form open and returns DialogResult.None.
        Select Case sender("assign_to")
            Case 0 'type
                ' Plain type: copies the mode id and finishes at once with no extra dialog.
                dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = sender("job_order_mode_id")

                ok(sender)

            Case 1 'Delivery
                ' Delivery: opens the customer dialog prefilled with the order's current customer
                ' and address, with null treated as 0.
                Dim frm As New frm_pos_customer_master
                frm.CustomerScreenType = frm_pos_customer_master.Customer_Screen_Type.Delivery_Pickup
                frm.load_cities_master()
                frm.customer_id = IsNull(dst_job_order.Tables("order").Rows(0)("customer_id"), 0)
                frm.address_id = IsNull(dst_job_order.Tables("order").Rows(0)("address_id"), 0)
                frm.select_customer(frm.customer_id, frm.address_id)
                'make it disabled after adding
                If dst_job_order.Tables.Count > 0 Then
                    If dst_job_order.Tables("order").Rows.Count > 0 Then
                        ' The city is locked once the order's status is "old"; a null status is
                        ' read as "" and leaves the city editable.
                        If IsNull(dst_job_order.Tables("order").Rows(0)("status"), "") = "old" Then
                            frm.cmb_city.Enabled = False
                        Else
                            frm.cmb_city.Enabled = True
                        End If

                    End If
                End If

                ' Preselects the menu only when a price list is already chosen.
                If Selected_price_list <> 0 Then
                    frm.cmb_menu.SelectedValue = Selected_price_list
                End If

                ' The caller's mobile number is filled in only for a new customer, when both ids
                ' compare equal to "0".
                If frm.customer_id = "0" AndAlso frm.address_id = "0" AndAlso Not IsNothing(CallerMobile) Then
                    frm.txt_mobile.Text = CallerMobile
                End If

                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If dst_job_order.Tables.Count > 0 Then
                        If dst_job_order.Tables("order").Rows.Count > 0 Then
                            ' A null menu value keeps the current list, and 0 then falls back to
                            ' the default. For example, a menu value of 0 with default_price_list
                            ' 2 gives 2.
                            Selected_price_list = IsNull(frm.cmb_menu.SelectedValue, Selected_price_list)
                            If Selected_price_list = 0 Then
                                Selected_price_list = default_price_list
                            End If
                            customer_name = frm.txt_customer_name.Text
                            dst_job_order.Tables("order").Rows(0)("customer_id") = frm.customer_id
                            dst_job_order.Tables("order").Rows(0)("address_id") = frm.address_id
                            ' For delivery the mode id comes from the customer dialog's
                            ' order_mode, not from the clicked row.
                            dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = frm.order_mode
                            Dim row_delivery As DataRow
                            ' Reuses the first delivery row or adds an empty one, so at most one
                            ' delivery row is created here.
                            If dst_job_order.Tables("delivery").Rows.Count = 0 Then
                                row_delivery = dst_job_order.Tables("delivery").Rows.Add
                            Else
                                row_delivery = dst_job_order.Tables("delivery").Rows(0)
                            End If

                            ' After the step above the table always has a row. The city fields
                            ' come from the selected city item and the membership fields from the
                            ' selected member item.
                            If dst_job_order.Tables("delivery").Rows.Count > 0 Then
                                row_delivery("city_id") = frm.cmb_city.SelectedValue
                                row_delivery("srv_amount") = frm.cmb_city.SelectedItem("srv_amount")
                                row_delivery("srv_percentage") = frm.cmb_city.SelectedItem("srv_percentage")
                                row_delivery("branch_master_id") = frm.cmb_city.SelectedItem("branch_master_id")
                                row_delivery("branch_master_en_name") = IsNull(frm.cmb_city.SelectedItem("branch"), "")
                                row_delivery("member_en_name") = frm.cmb_member.SelectedItem("member_en_name")
                                row_delivery("member_ar_name") = frm.cmb_member.SelectedItem("member_ar_name")
                                row_delivery("credit_limit") = frm.cmb_member.SelectedItem("credit_limit")
                                row_delivery("discount_perc") = frm.cmb_member.SelectedItem("discount_perc")
                                row_delivery("point_system") = frm.cmb_member.SelectedItem("point_system")
                                row_delivery("reservation_delay_time") = frm.cmb_member.SelectedItem("reservation_delay_time")
                            End If

                            frm.Dispose()
                            ok(sender)

                            ' Returns OK even when the waiter prompt inside ok was cancelled;
                            ' Me.DialogResult tells the two cases apart.
                            Return DialogResult.OK
                        End If
                    End If
                End If

            ' Tables: the table dialog receives the open drawer and, when a booking exists, the
            ' current table, job order id and branch.
            Case 3 'Tables
                Dim frm As New frm_select_tables
                frm.open_drawer_master_id = open_drawer_master_id
                If dst_job_order.Tables.Count > 0 Then
                    ' Only the first booking row is used. The order id and branch default to 0
                    ' when null.
                    If dst_job_order.Tables("booking").Rows.Count > 0 Then
                        frm.current_section_component_id = dst_job_order.Tables("booking").Rows(0)("section_component_id")
                        frm.Job_Order_Id = IsNull(dst_job_order.Tables("order").Rows(0)("job_order_id"), 0)
                        frm.Branch_master_id = IsNull(dst_job_order.Tables("order").Rows(0)("branch_master_id"), 0)
                    End If
                End If


                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ' When the dialog returns an existing order, it is stored in Selected_Table
                    ' and the mode finishes without changing the booking tables.
                    If Not IsNothing(frm.Selected_Order) Then
                        Selected_Table = frm.Selected_Order

                        frm.Dispose()

                        ok(sender)
                        Return DialogResult.OK
                    End If
                    ' Otherwise the chosen table is written into the existing booking row, and the
                    ' mode id is set to 3.
                    If dst_job_order.Tables.Count > 0 Then
                        If dst_job_order.Tables("booking").Rows.Count > 0 Then
                            Selected_price_list = frm.Selected_Price_list
                            dst_job_order.Tables("booking").Rows(0)("section_component_id") = frm.current_section_component_id
                            dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = 3
                            dst_job_order.Tables("booking").Rows(0)("section_component_en_caption") = frm.selected_table_name
                            dst_job_order.Tables("booking").Rows(0)("guest_count") = frm.Selected_Table.Guest_No
                            dst_job_order.AcceptChanges()

                            frm.Dispose()
                            ' This path has no Return, so the function yields None even if ok
                            ' closes the form.
                            ok(sender)
                        Else
                            Selected_price_list = frm.Selected_Price_list
                            ' New booking: the added row gets status "new" and book_master_id 0.
                            ' Rows(0) below is this same row, because this branch runs only when
                            ' the table was empty.
                            Dim row_booking As DataRow = dst_job_order.Tables("booking").Rows.Add
                            row_booking("section_component_id") = frm.current_section_component_id
                            row_booking("status") = "new"
                            row_booking("book_master_id") = 0
                            dst_job_order.Tables("booking").Rows(0)("section_component_id") = frm.current_section_component_id
                            dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = sender("job_order_mode_id")
                            dst_job_order.Tables("booking").Rows(0)("section_component_en_caption") = frm.selected_table_name
                            ' The guest count comes from the Selected_Table of the table dialog.
                            dst_job_order.Tables("booking").Rows(0)("guest_count") = frm.Selected_Table.Guest_No
                            dst_job_order.AcceptChanges()

                            frm.Dispose()
                            ok(sender)
                            Return DialogResult.OK

                        End If

                    End If

                End If
            ' Car: reuses the generic quantity dialog, relabelled, to enter the car number,
            ' prefilled from the first car row when one exists.
            Case 4 'Car
                Dim frm As New frm_qty
                frm.Text = "Car No."
                frm.Label1.Text = "Car No."
                If dst_job_order.Tables("car").Rows.Count > 0 Then
                    With dst_job_order.Tables("car").Rows(0)
                        frm.TextBox1.Text = .Item("car_no")
                    End With
                End If
                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If dst_job_order.Tables.Count > 0 Then
                        ' Updates the first car row, or adds a row with id 0, status "new", the
                        ' typed number and an empty job_order_ref.
                        If dst_job_order.Tables("car").Rows.Count > 0 Then
                            dst_job_order.Tables("car").Rows(0)("car_no") = frm.TextBox1.Text
                            dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = sender("job_order_mode_id")
                            dst_job_order.AcceptChanges()
                            frm.Dispose()
                            ok(sender)
                        Else
                            Dim new_row As DataRow = dst_job_order.Tables("car").Rows.Add
                            new_row("pos_job_order_car_id") = 0
                            new_row("status") = "new"
                            new_row("car_no") = frm.TextBox1.Text
                            new_row("job_order_ref") = ""
                            dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = sender("job_order_mode_id")
                            dst_job_order.AcceptChanges()
                            frm.Dispose()
                            ok(sender)
                        End If
                    End If
                End If

            ' Live healthy: follows the delivery flow with the Live_Healthy screen type. The mode
            ' id is written before the dialog, so it stays on the order even if the dialog is
            ' cancelled.
            Case 6 '' live healthy

                Dim frm As New frm_pos_customer_master
                frm.CustomerScreenType = frm_pos_customer_master.Customer_Screen_Type.Live_Healthy

                dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = sender("job_order_mode_id")
                frm.load_cities_master()
                frm.customer_id = IsNull(dst_job_order.Tables("order").Rows(0)("customer_id"), 0)
                frm.address_id = IsNull(dst_job_order.Tables("order").Rows(0)("address_id"), 0)
                frm.select_customer(frm.customer_id, frm.address_id)
                'make it disabled after adding
                If dst_job_order.Tables.Count > 0 Then
                    If dst_job_order.Tables("order").Rows.Count > 0 Then
                        If IsNull(dst_job_order.Tables("order").Rows(0)("status"), "") = "old" Then
                            frm.cmb_city.Enabled = False
                        Else
                            frm.cmb_city.Enabled = True
                        End If

                    End If
                End If

                If Selected_price_list <> 0 Then
                    frm.cmb_menu.SelectedValue = Selected_price_list
                End If

                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If dst_job_order.Tables.Count > 0 Then
                        If dst_job_order.Tables("order").Rows.Count > 0 Then
                            ' The menu value is used without a null fallback, and 0 falls back to
                            ' the default list.
                            Selected_price_list = frm.cmb_menu.SelectedValue
                            If Selected_price_list = 0 Then
                                Selected_price_list = default_price_list
                            End If
                            customer_name = frm.txt_customer_name.Text
                            dst_job_order.Tables("order").Rows(0)("customer_id") = frm.customer_id
                            dst_job_order.Tables("order").Rows(0)("address_id") = frm.address_id
                            dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = sender("job_order_mode_id")

                            Dim row_delivery As DataRow
                            If dst_job_order.Tables("delivery").Rows.Count = 0 Then
                                row_delivery = dst_job_order.Tables("delivery").Rows.Add
                            Else
                                row_delivery = dst_job_order.Tables("delivery").Rows(0)
                            End If

                            If dst_job_order.Tables("delivery").Rows.Count > 0 Then
                                row_delivery("city_id") = frm.cmb_city.SelectedValue
                                row_delivery("srv_amount") = frm.cmb_city.SelectedItem("srv_amount")
                                row_delivery("srv_percentage") = frm.cmb_city.SelectedItem("srv_percentage")
                                row_delivery("branch_master_id") = frm.cmb_city.SelectedItem("branch_master_id")
                                row_delivery("branch_master_en_name") = IsNull(frm.cmb_city.SelectedItem("branch"), "")
                                ' This mode also stores the start and end dates from the dialog's
                                ' two date pickers.
                                row_delivery("startdate") = IsNull(frm.DateTimePicker1.Value, "")
                                row_delivery("end_date") = IsNull(frm.DateTimePicker2.Value, "")
                                row_delivery("member_en_name") = frm.cmb_member.SelectedItem("member_en_name")
                                row_delivery("member_ar_name") = frm.cmb_member.SelectedItem("member_ar_name")
                                row_delivery("credit_limit") = frm.cmb_member.SelectedItem("credit_limit")
                                row_delivery("discount_perc") = frm.cmb_member.SelectedItem("discount_perc")
                                row_delivery("point_system") = frm.cmb_member.SelectedItem("point_system")
                                row_delivery("reservation_delay_time") = frm.cmb_member.SelectedItem("reservation_delay_time")

                            End If
                            frm.Dispose()
                            ok(sender)

                        End If
                    End If
                End If
            ' Customer: follows the same flow with the Normal screen type. Here a menu value of 0
            ' is kept as is, and no caller mobile is prefilled.
            Case 7 '' Customer
                Dim frm As New frm_pos_customer_master
                frm.CustomerScreenType = frm_pos_customer_master.Customer_Screen_Type.Normal
                frm.load_cities_master()
                frm.customer_id = IsNull(dst_job_order.Tables("order").Rows(0)("customer_id"), 0)
                frm.address_id = IsNull(dst_job_order.Tables("order").Rows(0)("address_id"), 0)
                frm.select_customer(frm.customer_id, frm.address_id)
                'make it disabled after adding
                If dst_job_order.Tables.Count > 0 Then
                    If dst_job_order.Tables("order").Rows.Count > 0 Then
                        If IsNull(dst_job_order.Tables("order").Rows(0)("status"), "") = "old" Then
                            frm.cmb_city.Enabled = False
                        Else
                            frm.cmb_city.Enabled = True
                        End If

                    End If
                End If

                If Selected_price_list <> 0 Then
                    frm.cmb_menu.SelectedValue = Selected_price_list
                End If

                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If dst_job_order.Tables.Count > 0 Then
                        If dst_job_order.Tables("order").Rows.Count > 0 Then
                            Selected_price_list = frm.cmb_menu.SelectedValue


                            customer_name = frm.txt_customer_name.Text

                            dst_job_order.Tables("order").Rows(0)("customer_id") = frm.customer_id
                            dst_job_order.Tables("order").Rows(0)("address_id") = frm.address_id
                            dst_job_order.Tables("order").Rows(0)("job_order_mode_id") = sender("job_order_mode_id")

                            ' The customer mode fills the delivery row the same way, so city and
                            ' membership data are kept for it too.
                            Dim row_delivery As DataRow
                            If dst_job_order.Tables("delivery").Rows.Count = 0 Then
                                row_delivery = dst_job_order.Tables("delivery").Rows.Add
                            Else
                                row_delivery = dst_job_order.Tables("delivery").Rows(0)
                            End If

                            If dst_job_order.Tables("delivery").Rows.Count > 0 Then
                                row_delivery("city_id") = frm.cmb_city.SelectedValue
                                row_delivery("srv_amount") = frm.cmb_city.SelectedItem("srv_amount")
                                row_delivery("srv_percentage") = frm.cmb_city.SelectedItem("srv_percentage")
                                row_delivery("branch_master_id") = frm.cmb_city.SelectedItem("branch_master_id")
                                row_delivery("branch_master_en_name") = IsNull(frm.cmb_city.SelectedItem("branch"), "")
                                row_delivery("member_en_name") = frm.cmb_member.SelectedItem("member_en_name")
                                row_delivery("member_ar_name") = frm.cmb_member.SelectedItem("member_ar_name")
                                row_delivery("credit_limit") = frm.cmb_member.SelectedItem("credit_limit")
                                row_delivery("discount_perc") = frm.cmb_member.SelectedItem("discount_perc")
                                row_delivery("point_system") = frm.cmb_member.SelectedItem("point_system")
                                row_delivery("reservation_delay_time") = frm.cmb_member.SelectedItem("reservation_delay_time")
                            End If
                            frm.Dispose()
                            ok(sender)

                        End If
                    End If
                End If

        End Select

    End Function

    ''' <summary>
    ''' Items without data are ignored. The value returned by Select_Mode is discarded; closing
    ''' happens through ok setting Me.DialogResult.
    ''' </summary>
    Private Sub Usr_functions1_Selected_Group(e As pos_function_button.Item) Handles Usr_functions1.Selected_Group
        If Not IsNothing(e.Item_Data) Then
            Select_Mode(e.Item_Data)
        End If
    End Sub

    Private Sub btn_desktop_Click(sender As Object, e As EventArgs) Handles btn_desktop.Click
        Display_Desktop()
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        ' Closes with Cancel. Changes already written to dst_job_order by earlier clicks are not
        ' undone.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Price list picked during selection, read by the caller after the form closes. Every
    ''' Select_Mode call with a mode row overwrites it.
    ''' </summary>
    Public Property Selected_price_list As Integer
    Public open_drawer_master_id As Integer
    ''' <summary>
    ''' Set only when the table dialog returns an existing order.
    ''' </summary>
    Public Selected_Table As frm_select_tables.MyOrder
    ''' <summary>
    ''' Set by the caller, and used only to prefill the mobile number for a new delivery customer.
    ''' </summary>
    Public Property CallerMobile As String
    ''' <summary>
    ''' Name typed in the customer dialog in the delivery, live healthy and customer modes.
    ''' </summary>
    Public customer_name As String
End Class
