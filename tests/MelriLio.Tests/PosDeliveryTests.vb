' The POS screen's delivery and call-centre jobs, driven from frm_pos's function buttons as a cashier
' would: Delivery (function 11, frm_driver_managment) and Call Centre (10, frm_call_centre_information).
Public Class PosDeliveryTests
    Inherits PosTill

    ''' <summary>As the back office keeps them: a driver (position 5, the branch's driver position, parameter 31) and the delivery order mode (2) in the delivery list (parameter 32).</summary>
    Private Sub Drivers()
        Pos.Query("INSERT INTO hr_employee_master (emp_id, emp_name, active, hr_emp_position_master_id) VALUES (2, N'Driver Dan', 1, 5)")
        Pos.Query("INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 31, N'5'), (1, 1, 32, N'2')")
    End Sub

    ''' <summary>An unpaid delivery order as the till saves it.</summary>
    Private Sub DeliveryOrder(id As Integer, amount As Decimal)
        Pos.Query("INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, job_order_ref, pos_shift_id, job_order_mode_id, job_order_amt, paid_status, emp_id, stamp, open_drawer_master_id, pos_job_order_type_id) VALUES (@p0, 1, 1, @p1, 1, 2, @p2, 0, 1, getdate(), 1, 1)", id, "D-" & id, amount)
    End Sub

    <Fact>
    Public Sub Delivery_gives_an_order_to_a_driver_and_marks_it_on_the_way()
        Drivers()
        Dim waiting As New List(Of String), with_driver As New List(Of String)
        OnTill(100D, Sub(till)
                         DeliveryOrder(1, 12.5D)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_driver_managment AndAlso Find(Of DataGridView)(f, "DataGridView2").Rows.Count > 0,
                                  Sub(f)
                                      Dim orders = Find(Of DataGridView)(f, "DataGridView2")
                                      waiting.AddRange(orders.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("job_order_ref").Value)))
                                      WhenOpen(Function(d) TypeOf d Is MelriLio.frm_select_driver AndAlso Find(Of ListView)(d, "ListView1").Items.Count > 0,
                                               Sub(d)
                                                   Find(Of ListView)(d, "ListView1").Items(0).Selected = True
                                                   Find(Of Button)(d, "btn_ok").PerformClick()
                                               End Sub)
                                      DirectCast(f, MelriLio.frm_driver_managment).btn_select_driver.PerformClick()
                                      ' The cashier ticks the order and adds it to the driver.
                                      orders.CurrentCell = orders.Rows(0).Cells("select")
                                      Find(Of Button)(f, "Button1").PerformClick()
                                      with_driver.AddRange(Find(Of DataGridView)(f, "DataGridView1").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("job_order_id").Value)))
                                      f.Close()
                                  End Sub)
                         till.Run_Function(11)
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal({"D-1"}, waiting)
        Assert.Equal({"1"}, with_driver)
        Dim given = Pos.Query("SELECT emp_id, job_order_id, pos_shift_id FROM pos_delivery_master_orders").Rows.Cast(Of DataRow).Single()
        Assert.Equal({2, 1, 1}, given.ItemArray.Select(Function(v) CInt(v)).ToArray())
        ' The order's call-centre status: 5, on the way, with its driver.
        Dim status = Pos.Query("SELECT job_order_status_id, emp_id FROM sys_call_centre_order_status_details WHERE job_order_id = 1").Rows.Cast(Of DataRow).Single()
        Assert.Equal({5, 2}, status.ItemArray.Select(Function(v) CInt(v)).ToArray())
    End Sub
    <Fact>
    Public Sub Collecting_from_a_driver_totals_the_ticked_orders_and_pays_them()
        Drivers()
        ' Print All Receipt prints on the cashier printer that the login read (parameter 17), here a
        ' CUPS queue that Mono knows.
        Dim cashier As New CupsPrinter
        For Each name As String In Drawing.Printing.PrinterSettings.InstalledPrinters
        Next
        MelriLio.mymodule.cashierprintername = cashier.Name
        Dim total As String = Nothing
        OnTill(100D, Sub(till)
                         ' Two orders out with the driver on the sales day, as Add leaves them.
                         DeliveryOrder(1, 12.5D)
                         DeliveryOrder(2, 7.25D)
                         ' Each order has its line, on the price list it was taken in.
                         Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, active) VALUES (1, N'Pizza', N'', 1, 1)")
                         Pos.Query("INSERT INTO pos_job_order_tran (job_order_tran_id, job_order_id, item_master_id, unit_master_id, qty, unit_price, net_price, item_master_en_name, price_list_master_id, branch_master_id, company_master_id, drawer_branch_master_id, job_order_tran_type_id) SELECT job_order_id, job_order_id, 1, 1, 1, job_order_amt, job_order_amt, N'Pizza', 1, 1, 1, 1, 1 FROM pos_job_order_master")
                         Pos.Query("INSERT INTO pos_delivery_master_orders (deliver_master_id, emp_id, job_order_id, branch_master_id, order_date, pos_shift_id, shift_branch_master_id, create_date) SELECT 0, 2, job_order_id, 1, (SELECT pos_shift_date FROM pos_shift_master WHERE pos_shift_id = 1), 1, 1, getdate() FROM pos_job_order_master")
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_driver_managment,
                                  Sub(f)
                                      WhenOpen(Function(d) TypeOf d Is MelriLio.frm_select_driver AndAlso Find(Of ListView)(d, "ListView1").Items.Count > 0,
                                               Sub(d)
                                                   Find(Of ListView)(d, "ListView1").Items(0).Selected = True
                                                   Find(Of Button)(d, "btn_ok").PerformClick()
                                               End Sub)
                                      DirectCast(f, MelriLio.frm_driver_managment).btn_select_driver.PerformClick()
                                      WhenOpen(Function(c) TypeOf c Is MelriLio.frm_payall_delivery_orders,
                                               Sub(c)
                                                   Find(Of CheckBox)(c, "CheckBox1").Checked = True
                                                   total = Find(Of Button)(c, "btn_total").Text
                                                   ' The total pays the ticked orders in the branch's default payment type; Print All Receipt.
                                                   WhenOpen(Function(m) TypeOf m Is MelriLio.frm_multi_payment AndAlso DirectCast(m, MelriLio.frm_multi_payment).Ctn_payment_types1.SelectedItem IsNot Nothing,
                                                            Sub(m)
                                                                WhenOpen(Function(p) TypeOf p Is MelriLio.frm_deriver_collection_print_selection, Sub(p) Find(Of Button)(p, "Button2").PerformClick())
                                                                DirectCast(m, MelriLio.frm_multi_payment).Button1.PerformClick()
                                                            End Sub)
                                                   Find(Of Button)(c, "btn_total").PerformClick()
                                               End Sub)
                                      Find(Of Button)(f, "Button6").PerformClick()
                                      f.Close()
                                  End Sub)
                         till.Run_Function(11)
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal("19.750", total)
        Dim paid = Pos.Query("SELECT m.job_order_id, m.paid_status, p.net_amt, p.branch_payment_type_id, p.open_drawer_master_id FROM pos_job_order_master m JOIN pos_job_order_payment p ON p.job_order_id = m.job_order_id ORDER BY m.job_order_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.00", Globalization.CultureInfo.InvariantCulture), v.ToString())))).ToArray()
        Assert.Equal({"1|1|12.50|1|1", "2|1|7.25|1|1"}, paid)
        ' Each order's receipt on the cashier printer, with its line.
        Dim receipts = SpoolText(cashier.Name)
        cashier.Dispose()
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(receipts, "Table tran \(1 rows\)").Count)
    End Sub

    <Fact>
    Public Sub Customer_history_shows_the_status_of_a_delivery_order_and_its_driver()
        Drivers()
        Pos.Query("INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar) VALUES (N'C1', N'Sara Ali', N'')")
        Dim steps As New List(Of String), driver As String = Nothing
        OnTill(100D, Sub(till)
                         DeliveryOrder(1, 12.5D)
                         Pos.Query("UPDATE pos_job_order_master SET customer_id = N'C1'")
                         ' The order was given to the driver (status 5, on the way), as Delivery leaves it.
                         Pos.Query("EXEC update_sys_call_centre_order_status_details @job_order_id = 1, @job_order_status_id = 5, @branch_master_id = 1, @emp_id = 2")
                         ' The customer screen opens the caller's history.
                         Dim history As New MelriLio.frm_delivery_customer_history
                         history.find_pos_job_order("C1")
                         history.Show()
                         Application.DoEvents()
                         history.dg_orders.Rows(0).Selected = True
                         history.btn_order_status.PerformClick()
                         Application.DoEvents()
                         Dim status = Application.OpenForms.OfType(Of MelriLio.frm_order_status)().Single()
                         steps.AddRange(status.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("job_order_status_name").Value)))
                         driver = status.txt_driver_name.Text
                         status.Close()
                         history.Close()
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal({"Getting Order", "On The Way"}, steps)
        Assert.Equal("Driver Dan", driver)
    End Sub

    <Fact>
    Public Sub Customer_history_shows_the_table_of_a_dining_order_and_the_car_number_of_a_car_order()
        Pos.Query("INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar) VALUES (N'C1', N'Sara Ali', N''), (N'C2', N'Omar Haddad', N'')")
        ' A dining mode (assign_to 2) and a car mode (assign_to 4), as the back office keeps them.
        Pos.Query("INSERT INTO pos_job_order_mode_list (job_order_mode_id, job_order_mode_en_name, job_order_mode_ar_name, assign_to, branch_master_id, company_master_id, sort) VALUES (3, N'Dine In', N'Dine In', 2, 1, 1, 3), (4, N'Car', N'Car', 4, 1, 1, 4)")
        ' Sara's order 1 is booked to table T4, Omar's order 2 has its car number, as the till saves them.
        DeliveryOrder(1, 12.5D)
        DeliveryOrder(2, 7.25D)
        Pos.Query("UPDATE pos_job_order_master SET customer_id = N'C' + CONVERT(nvarchar(10), job_order_id), job_order_mode_id = job_order_id + 2")
        Pos.Query("INSERT INTO sys_section_component_master (company_diagram_id, section_component_en_caption) VALUES (1, N'T4')")
        Pos.Query("INSERT INTO pos_book_master (book_master_id, customer_id, section_component_id, branch_master_id, company_master_id) VALUES (N'B1', N'C1', (SELECT MAX(section_component_id) FROM sys_section_component_master), 1, 1)")
        Pos.Query("INSERT INTO pos_job_order_book (book_master_id, job_order_id, branch_master_id, company_master_id) VALUES (N'B1', 1, 1, 1)")
        Pos.Query("INSERT INTO pos_job_order_car_no_list (job_order_id, car_no, job_order_ref, branch_master_id, company_master_id) VALUES (2, N'12345', N'D-2', 1, 1)")
        Dim shown As New List(Of String)
        For Each customer In {"C1", "C2"}
            Dim history As New MelriLio.frm_delivery_customer_history
            history.find_pos_job_order(customer)
            ' The order count and each column shown for the mode, with its header and the order's value (time and employee left out).
            shown.Add(history.lbl_order_count.Text & ": " & String.Join(", ", history.dg_orders.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso c.Name <> "stamp" AndAlso c.Name <> "emp_name").Select(Function(c) c.HeaderText & " " & Convert.ToString(history.dg_orders.Rows(0).Cells(c.Index).Value))))
            history.Dispose()
        Next

        Assert.Empty(Messages)
        Assert.Equal({"1: job_order_id 1, job_order_ref D-1, Table T4", "1: job_order_id 2, job_order_ref D-2, Car No. 12345"}, shown)
    End Sub

    <Fact>
    Public Sub Order_status_keeps_the_driver_when_a_later_step_follows()
        Drivers()
        DeliveryOrder(1, 12.5D)
        ' On the way with its driver (status 5), then paid (7) a minute later, as collection leaves it.
        Pos.Query("EXEC update_sys_call_centre_order_status_details @job_order_id = 1, @job_order_status_id = 5, @branch_master_id = 1, @emp_id = 2")
        Pos.Query("INSERT INTO sys_call_centre_order_status_details (job_order_id, branch_master_id, job_order_status_id, emp_id, status_time) VALUES (1, 1, 7, 1, DATEADD(minute, 1, GETDATE()))")
        Dim status As New MelriLio.frm_order_status With {.job_order_id = 1, .branch_master_id = 1}
        status.Show()
        Application.DoEvents()
        Dim driver = status.txt_driver_name.Text
        status.Close()

        Assert.Empty(Messages)
        Assert.Equal("Driver Dan", driver)
    End Sub

    <Fact>
    Public Sub Multi_payment_lists_the_payment_types_when_the_branch_has_no_default_one()
        ' No default payment type (parameter 16), as a new branch has it.
        Pos.Query("DELETE FROM sys_parameter_value WHERE sys_parameter_id = 16")
        MelriLio.My.MyProject.Forms.frmsplash.load_sys_branch_payment_type_master()
        Dim pay As New MelriLio.frm_multi_payment
        pay.Show()
        Application.DoEvents()
        Dim types = pay.Ctn_payment_types1.Items.Count
        pay.Close()

        Assert.Empty(Messages)
        Assert.NotEqual(0, types)
    End Sub

    <Fact>
    Public Sub Call_centre_sets_the_terminal_extension_and_shows_the_call_history()
        ' A SIP extension and a logged call, as the back office and a call keep them.
        Pos.Query("INSERT INTO sys_call_centre_devices (device_name, display_name, domain_name, domain_port, force_register, register_name, register_pass, user_name, call_code) VALUES (N'Front desk', N'Desk', N'pbx.local', 5060, 1, N'201', N'x', N'201', N'')")
        Pos.Query("INSERT INTO sys_call_history_master (phone_no, customer_id, call_status, extension, emp_id) VALUES (N'36912345', N'C1', N'Answer', N'201', N'1')")
        Dim history As New List(Of String)
        OnTill(100D, Sub(till)
                         till.Run_Function(10)
                         Dim info = Application.OpenForms.OfType(Of MelriLio.frm_call_centre_information)().Single()
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_call_centre_devices AndAlso Find(Of DataGridView)(f, "DataGridView1").Rows.Count > 0,
                                  Sub(f)
                                      Find(Of DataGridView)(f, "DataGridView1").Rows(0).Selected = True
                                      Find(Of Button)(f, "btn_ok").PerformClick()
                                  End Sub)
                         ' The splash's device list is written again, as at a login (its file is in the
                         ' temp folder of the program's folder, which other test runs share).
                         MelriLio.My.MyProject.Forms.frmsplash.load_sys_call_centre_devices_list()
                         info.Button4.PerformClick()
                         info.Button5.PerformClick()
                         Dim calls = Application.OpenForms.OfType(Of MelriLio.frm_call_centre_history)().Single()
                         history.AddRange(calls.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("phone_no").Value) & " " & CStr(r.Cells("call_status").Value)))
                         calls.Close()
                         info.Close()
                     End Sub)

        Assert.Equal({"Please,restart application to update new extention"}, Messages)
        Assert.Equal(1, CInt(Pos.Query("SELECT call_centre_device_id FROM sys_pos_master WHERE sys_pos_id = 1").Rows(0)(0)))
        Assert.Equal({"36912345 Answer"}, history)
    End Sub

    <Fact>
    Public Sub Call_centre_softphone_registration_fails_and_a_call_is_refused()
        ' The terminal's SIP extension, and at login the splash loads it and starts the softphone.
        Pos.Query("INSERT INTO sys_call_centre_devices (device_name, display_name, domain_name, domain_port, force_register, register_name, register_pass, user_name, call_code) VALUES (N'Front desk', N'Desk', N'pbx.local', 5060, 1, N'201', N'x', N'201', N'')")
        Pos.Query("UPDATE sys_pos_master SET call_centre_device_id = 1 WHERE sys_pos_id = 1")
        MelriLio.My.MyProject.Forms.frmsplash.load_sys_call_centre_devices(1)
        Pos.Main.Call_centre1.InitializeSoftPhone()
        Dim shown As String = Nothing
        OnTill(100D, Sub(till)
                         till.Run_Function(10)
                         Dim info = Application.OpenForms.OfType(Of MelriLio.frm_call_centre_information)().Single()
                         shown = info.txt_device_id.Text & " " & info.txt_device_name.Text & " " & info.txt_extention.Text & " " & info.txt_domain.Text
                         info.Button2.PerformClick()
                         Dim dialer = Application.OpenForms.OfType(Of MelriLio.frm_call)().Single()
                         Find(Of TextBox)(dialer, "TextBox1").Text = "36912345"
                         Find(Of Button)(dialer, "btn_call").PerformClick()
                         dialer.Close()
                         info.Close()
                     End Sub)

        ' The Ozeki stand-in has no SIP stack: the line's registration ends in an error.
        Assert.Equal(Ozeki.VoIP.RegState.Error, Pos.Main.Call_centre1.phoneLineInformation)
        Assert.Equal("1 Front desk 201 pbx.local", shown)
        Assert.Equal({"The phone line is not registered"}, Messages)
        Assert.Equal(0, CInt(Pos.Query("SELECT COUNT(*) FROM sys_call_history_master").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Caller_ID_shows_the_calling_customer_on_the_till()
        ' A customer whose address has the calling number, as the customer screen saves them.
        Pos.Query("INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar) VALUES (N'C1', N'Sara Ali', N'')")
        Pos.Query("INSERT INTO sys_address_master (address_id, objectid, address_type_id, mobile, modifiy_date) VALUES (N'A1', N'C1', 1, N'36912345', getdate())")
        Dim shown As String = Nothing
        OnTill(100D, Sub(till)
                         ' The number as the caller-ID box hands it over (no box is attached here).
                         till.Caller_ID("36912345")
                         Dim panel = All(till).OfType(Of MelriLio.usr_caller_id)().Single()
                         shown = panel.Visible & " " & panel.lbl_no.Text & " " & panel.lbl_name.Text & " " & panel.Customer_ID & " " & panel.address_id
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal("True 36912345 Sara Ali C1 A1", shown)
    End Sub

    ''' <summary>A call as the softphone hands it over (there is no SIP stack here): it notes what it is asked to do.</summary>
    Private Class NotedCall
        Implements Ozeki.VoIP.IPhoneCall
        Public ReadOnly Done As New List(Of String)
        Public ReadOnly Property DialInfo As New Ozeki.VoIP.DialInfo With {.CallerID = "36912345", .SIPCallerID = New Ozeki.VoIP.SIPCallerID With {.DisplayName = "201"}} Implements Ozeki.VoIP.IPhoneCall.DialInfo
        Public ReadOnly Property CallState As Ozeki.VoIP.CallState = Ozeki.VoIP.CallState.InCall Implements Ozeki.VoIP.IPhoneCall.CallState
        Public Event CallStateChanged As EventHandler(Of Ozeki.VoIP.CallStateChangedArgs) Implements Ozeki.VoIP.IPhoneCall.CallStateChanged
        Public Event DtmfReceived As EventHandler(Of Ozeki.VoIP.VoIPEventArgs(Of Ozeki.VoIP.DtmfInfo)) Implements Ozeki.VoIP.IPhoneCall.DtmfReceived
        Public Sub Answer() Implements Ozeki.VoIP.IPhoneCall.Answer
            Done.Add("Answer")
        End Sub
        Public Sub Reject() Implements Ozeki.VoIP.IPhoneCall.Reject
            Done.Add("Reject")
        End Sub
        Public Sub HangUp() Implements Ozeki.VoIP.IPhoneCall.HangUp
            Done.Add("HangUp")
        End Sub
        Public Sub Hold() Implements Ozeki.VoIP.IPhoneCall.Hold
            Done.Add("Hold")
        End Sub
        Public Sub Unhold() Implements Ozeki.VoIP.IPhoneCall.Unhold
            Done.Add("Unhold")
        End Sub
        Public Function Forward(target As String) As Boolean Implements Ozeki.VoIP.IPhoneCall.Forward
            Return False
        End Function
        Public Sub BlindTransfer(target As String) Implements Ozeki.VoIP.IPhoneCall.BlindTransfer
        End Sub
    End Class

    <Fact>
    Public Sub Call_centre_logs_a_call_put_on_hold_and_taken_off_it()
        Dim phone As New NotedCall
        OnTill(100D, Sub(till)
                         ' An incoming call on the till's call panel, answered, held and taken off hold.
                         Pos.Main.Call_centre1.phoneCall = phone
                         Pos.Main.Call_centre1.inComingCall = True
                         Dim panel As New MelriLio.usr_call_center()
                         till.Controls.Add(panel)
                         panel.BringToFront()
                         panel.Button13.PerformClick()
                         panel.btn_hold.PerformClick()
                         panel.btn_hold.PerformClick()
                         Pos.Main.Call_centre1.phoneCall = Nothing
                         panel.Dispose()
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal({"Answer", "Hold", "Unhold"}, phone.Done)
        Assert.Equal({"36912345 Answered", "36912345 Hold", "36912345 Un-Hold"}, Pos.Query("SELECT phone_no, call_status FROM sys_call_history_master ORDER BY call_history_id").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & " " & r(1).ToString()).ToArray())
    End Sub

    ''' <summary>The call panel with its cities, on the till, as an incoming call opens it.</summary>
    Private Shared Function CallPanel(till As MelriLio.frm_pos) As MelriLio.usr_call_center
        Dim panel As New MelriLio.usr_call_center()
        panel.load_cities_master()
        till.Controls.Add(panel)
        Return panel
    End Function
    ''' <summary>Two cities, Manama the branch's default (parameter 25), and these rows (parameter rows first).</summary>
    Private Sub Cities(parameters As String)
        Pos.Query("INSERT INTO sys_city_master (city_id, city_en_name, city_ar_name, branch_master_id, srv_amount, srv_percentage) VALUES (1, N'Manama', N'Manama', 1, 0, 0), (2, N'Riffa', N'Riffa', 1, 0, 0); INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 25, N'1')" & parameters)
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        MelriLio.My.MyProject.Forms.frmsplash.load_cities_master()
    End Sub

    <Fact>
    Public Sub Call_centre_takes_the_city_of_a_typed_block_when_the_branch_deducts_the_area()
        ' The area is taken from the block (parameter 57); block 221 is stored in Riffa.
        Cities(", (1, 1, 57, N'1'); INSERT INTO sys_address_master (address_id, objectid, address_type_id, city_id, block, modifiy_date) VALUES (N'A8', N'5', 1, 2, N'221', GETDATE())")
        Dim city As Object = Nothing
        OnTill(100D, Sub(till)
                         Dim panel = CallPanel(till)
                         panel.txt_block.Text = "221"
                         city = panel.cmb_city.SelectedValue
                         panel.Dispose()
                     End Sub)
        Assert.Empty(Messages)
        Assert.Equal(2, CInt(city))
    End Sub

    <Fact>
    Public Sub Call_centre_loads_a_calling_customer_at_the_address_with_the_calling_number()
        ' Customer 5, as the customer screen saves it, with an address in Manama and one in Riffa (service 1.5) that has the calling number.
        Cities("; UPDATE sys_city_master SET srv_amount = 1.5 WHERE city_id = 2; INSERT INTO sl_customer_master (customer_id, customer_name_en) VALUES (N'5', N'Sara Ali')")
        Pos.Query("INSERT INTO sys_address_master (address_id, objectid, address_type_id, city_id, block, mobile, modifiy_date) VALUES (N'A1', N'5', 1, 1, N'101', N'36900000', GETDATE()), (N'A2', N'5', 1, 2, N'221', N'36912345', GETDATE())")
        Dim shown As String = Nothing
        OnTill(100D, Sub(till)
                         Dim panel = CallPanel(till)
                         panel.find_customer("36912345")
                         shown = panel.txt_customer_name.Text & " " & panel.txt_block.Text & " " & panel.cmb_city.Text & " " & panel.address_id
                         ' The order takes the address's service charge and branch.
                         panel.Update_call_centre(2)
                         For Each d As DataRow In till.dst_job_order.Tables("delivery").Rows
                             shown &= " " & CDec(d("srv_amount")) & " " & d("branch_master_en_name").ToString()
                         Next
                     End Sub)
        Assert.Empty(Messages)
        Assert.Equal("Sara Ali 221 Riffa A2 1.500 Main Branch", shown)
        ' The other address keeps its city.
        Assert.Equal("A1 1 A2 2", String.Join(" ", Pos.Query("SELECT address_id, city_id FROM sys_address_master ORDER BY address_id").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & " " & r(1).ToString())))
    End Sub

    <Fact>
    Public Sub Call_centre_order_is_not_taken_when_the_customer_is_not_saved()
        Cities("")
        ' The database refuses the customer (its procedure is gone).
        Pos.Query("DROP PROCEDURE update_sl_customer_master")
        Dim kept As Boolean, open As Boolean
        OnTill(100D, Sub(till)
                         Dim panel = CallPanel(till), order = till.dst_job_order
                         panel.txt_customer_name.Text = "Huda Saleh"
                         panel.Update_call_centre(2)
                         ' The till's order is left as it was (no new order for the unsaved customer), and the panel stays.
                         kept = order Is till.dst_job_order : open = Not panel.IsDisposed
                         panel.Dispose()
                     End Sub)
        Assert.StartsWith("Could not find stored procedure 'update_sl_customer_master'.", Messages.Single())
        Assert.True(kept And open)
    End Sub

    <Fact>
    Public Sub Call_centre_saves_a_new_caller_with_the_typed_address()
        Cities("")
        OnTill(100D, Sub(till)
                         ' A number no customer has, as a call opens the panel on it; the agent types the name and the address, and picks the zone.
                         Dim panel = CallPanel(till)
                         panel.find_customer("36955555")
                         panel.txt_mobile.Text = "36955555"
                         panel.cmb_city.SelectedIndex = 0
                         panel.txt_customer_name.Text = "Huda Saleh"
                         panel.txt_block.Text = "305"
                         panel.txt_road.Text = "12"
                         panel.Update_call_centre(2)
                     End Sub)
        Assert.Empty(Messages)
        Assert.Equal("1 Huda Saleh 1 305 12 36955555", String.Join(" ", Pos.Query("SELECT c.customer_id, c.customer_name_en, a.city_id, a.block, a.road, a.mobile FROM sl_customer_master c JOIN sys_address_master a ON a.objectid = c.customer_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray))))
    End Sub

    <Fact>
    Public Sub Call_centre_order_button_logs_the_order_start_only_for_an_order_taken_on_a_call()
        ' Delivery orders from the call panel take order mode 2 (parameter 22); customer 5 has the calling number.
        Cities(", (1, 1, 22, N'2'); INSERT INTO sl_customer_master (customer_id, customer_name_en) VALUES (N'5', N'Sara Ali'); INSERT INTO sys_address_master (address_id, objectid, address_type_id, city_id, block, mobile, modifiy_date) VALUES (N'A1', N'5', 1, 1, N'101', N'36912345', GETDATE())")
        Dim thrown As Exception = Nothing, taken As String = Nothing
        OnTill(100D, Sub(till)
                         ' The panel as a call opens it. On the call, the order is taken and its start logged.
                         Pos.Main.Call_centre1.phoneCall = New NotedCall
                         Dim panel = CallPanel(till)
                         panel.find_customer("36912345")
                         panel.btn_ok.PerformClick()
                         ' The caller has hung up: the order is taken all the same, with no call to log.
                         Pos.Main.Call_centre1.phoneCall = Nothing
                         panel = CallPanel(till)
                         panel.find_customer("36912345")
                         Try
                             panel.btn_ok.PerformClick()
                         Catch ex As Exception
                             thrown = ex
                         End Try
                         taken = panel.IsDisposed & " " & till.lbl_customer.Text
                         ' On a call again, the database refuses the customer: no order, and no start logged.
                         Pos.Query("DROP PROCEDURE update_sl_customer_master")
                         Pos.Main.Call_centre1.phoneCall = New NotedCall
                         panel = CallPanel(till)
                         panel.find_customer("36912345")
                         panel.btn_ok.PerformClick()
                         Pos.Main.Call_centre1.phoneCall = Nothing
                         panel.Dispose()
                     End Sub)
        Assert.Null(thrown)
        Assert.Equal("True Sara Ali", taken)
        Assert.StartsWith("Could not find stored procedure 'update_sl_customer_master'.", Messages.Single())
        Assert.Equal({"36912345 5 Start Take Order"}, Pos.Query("SELECT phone_no, customer_id, call_status FROM sys_call_history_master ORDER BY call_history_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray())
    End Sub

    <Fact>
    Public Sub Call_centre_opened_again_keeps_the_idle_logout_running()
        Dim running As Boolean
        OnTill(100D, Sub(till)
                         till.Run_Function(10)
                         ' Its window is open: it is brought forward.
                         till.Run_Function(10)
                         running = till.Timer1.Enabled
                         Application.OpenForms.OfType(Of MelriLio.frm_call_centre_information)().Single().Close()
                     End Sub)
        Assert.True(running)
    End Sub

    <Fact>
    Public Sub A_privilege_login_cancelled_keeps_the_idle_logout_running()
        Dim running As New List(Of Boolean)
        OnTill(100D, Sub(till)
                         ' The cashier lacks the rights to a typed price (privilege 3), the opening balance (8) and the cash drawer (25), and cancels each login asked.
                         Pos.Query("UPDATE sys_privilage_type_value SET sys_privilage_value = N'0' WHERE sys_privilage_type_id = 1 AND sys_privilage_id IN (3, 8, 25)")
                         MelriLio.My.MyProject.Forms.frmsplash.load_sys_privilage_type_value(1)
                         For Each act As Action In {Sub() till.Run_Function(8), Sub() till.Run_Function(14), Sub() till.btn_price.PerformClick()}
                             WhenOpen(Function(f) TypeOf f Is MelriLio.frm_privilage_login, Sub(f) f.Close())
                             act()
                             running.Add(till.Timer1.Enabled)
                         Next
                     End Sub)
        Assert.Equal({True, True, True}, running)
    End Sub

    Private Shared Function All(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function
End Class
