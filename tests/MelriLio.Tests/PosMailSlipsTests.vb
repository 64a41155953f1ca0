' The customer screen's keypad for a missing block number, the Close Day sales
' mail's company and the Mail Settings page; the customer screen opened again on an
' order that has a customer. Each screen is opened as the program opens it: from the
' till (PosTill) or as frm_backoffice opens a page (by its sys_pages.form_name, from the POS
' assembly), behind the licence check.
Public Class PosMailSlipsTests
    Inherits PosTill

    ''' <summary>Lets the modal loops, timers and threads run until cond holds (at most 30 s).</summary>
    Private Shared Sub WaitFor(cond As Func(Of Boolean))
        Dim t = Now.AddSeconds(30)
        While Not cond() AndAlso Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Runs act once on the first form of type T, once it has been shown (Load and Shown have run);
    ''' what act raises is kept as a message and the form closed, so that no modal loop is left waiting.
    ''' </summary>
    Private Sub OnShown(Of T As Form)(act As Action(Of T))
        WhenOpen(Function(f) TypeOf f Is T AndAlso CBool(GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)),
                 Sub(f)
                     Try
                         act(DirectCast(f, T))
                     Catch ex As Exception
                         Messages.Add(ex.GetBaseException().Message)
                         f.Close()
                     End Try
                 End Sub)
    End Sub

    ''' <summary>Presses the order-mode dialog's Delivery button, as a click on it does.</summary>
    Private Shared Sub Delivery(f As Form)
        Dim modes = Find(Of MelriLio.pos_function_button)(f, "pos_function_button1")
        Dim items = CType(modes.GetType().GetProperty("Items").GetValue(modes), IEnumerable).Cast(Of Object)()
        Dim r As Drawing.Rectangle = items.First(Function(i) i.Item_Data IsNot Nothing AndAlso CStr(i.Item_Data("job_order_mode_en_name")) = "Delivery").Rec
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(modes, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0)})
    End Sub

    ''' <summary>The till's order-mode button, then Delivery on its dialog (the dialog closed where
    ''' Delivery did not end it).</summary>
    Private Sub ModeDelivery(till As MelriLio.frm_pos)
        OnShown(Of MelriLio.frm_select_job_order_mode)(
                 Sub(f)
                     Delivery(f)
                     If f.DialogResult <> DialogResult.OK Then f.Close()
                 End Sub)
        till.btn_job_order_mode.PerformClick()
    End Sub

    <Fact>
    Public Sub Customer_saved_without_a_block_number_asks_the_block_on_the_keypad()
        ' A delivery city, the branch's default (parameter 25), so that the screen can save.
        Pos.Query("INSERT INTO sys_city_master (city_id, city_en_name, city_ar_name, branch_master_id, srv_amount, srv_percentage) VALUES (1, N'Manama', N'Manama', 1, 0, 0); INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 25, N'1')")
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        MelriLio.My.MyProject.Forms.frmsplash.load_cities_master()
        Dim block As String = Nothing, title As String = Nothing
        OnTill(100D, Sub(till)
                         OnShown(Of MelriLio.frm_pos_customer_master)(
                                  Sub(c)
                                      OnShown(Of MelriLio.frm_qty)(
                                               Sub(q)
                                                   q.TextBox1.Text = "512"
                                                   Find(Of Button)(q, "btn_ok").PerformClick()
                                               End Sub)
                                      c.txt_mobile.Text = "39887766"
                                      c.btn_delivery.PerformClick()
                                      block = c.txt_block.Text
                                      title = c.Text
                                      c.Close()
                                  End Sub)
                         ' The order-mode dialog's Delivery button opens the customer screen.
                         OnShown(Of MelriLio.frm_select_job_order_mode)(
                                  Sub(f)
                                      Delivery(f)
                                      f.Close()
                                  End Sub)
                         till.btn_job_order_mode.PerformClick()
                     End Sub)
        Assert.Equal({"can not save information without block no ,please enter block no!"}, Messages)
        Assert.Equal("512", block)
        Assert.NotEqual("512", title)
    End Sub
    <Fact>
    Public Sub Customer_screen_reopened_on_an_order_shows_its_customer_and_Delivery_keeps_them()
        ' Layla Hassan at her address in Riffa; the branch's default delivery city (25) is Manama; the delivery mode (22).
        Pos.Query("INSERT INTO sys_city_master (city_id, city_en_name, city_ar_name, branch_master_id, srv_amount, srv_percentage) VALUES (1, N'Manama', N'Manama', 1, 0, 0), (2, N'Riffa', N'Riffa', 1, 0, 0); INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 25, N'1'), (1, 1, 22, N'2');" &
                  "INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar) VALUES (N'5', N'Layla Hassan', N'Layla Hassan'); INSERT INTO sys_address_master (address_id, objectid, address_type_id, city_id, block, road, mobile, modifiy_date) VALUES (N'A8', N'5', 1, 2, N'221', N'14', N'36005566', GETDATE())")
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        MelriLio.My.MyProject.Forms.frmsplash.load_cities_master()
        Dim shown As String() = Nothing, customer As String = Nothing
        OnTill(100D, Sub(till)
                         For Each again In {False, True}
                             OnShown(Of MelriLio.frm_pos_customer_master)(
                                      Sub(c)
                                          If again Then shown = {c.txt_customer_name.Text, c.txt_block.Text, c.txt_road.Text, c.cmb_city.Text} Else c.txt_mobile.Text = "36005566"
                                          ' Without a block the save would stop and ask it on the keypad: the screen is left then.
                                          If c.txt_block.Text = "" Then c.Close() Else c.btn_delivery.PerformClick()
                                      End Sub)
                             ModeDelivery(till)
                         Next
                         customer = till.lbl_customer.Text
                     End Sub)
        Assert.Equal({"Layla Hassan", "221", "14", "Riffa"}, shown)
        Assert.Equal("Layla Hassan", customer)
        Assert.Equal({"5,Layla Hassan,A8,2,221,14"}, Pos.Query("SELECT c.customer_id, c.customer_name_en, a.address_id, a.city_id, a.block, a.road FROM sl_customer_master c JOIN sys_address_master a ON a.objectid = c.customer_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)).ToArray())
        Assert.Empty(Messages)
    End Sub
    <Fact>
    Public Sub Customer_found_by_phone_in_the_finder_shows_the_address_picked()
        ' Layla's older address in Riffa; her newer one in Manama has the phone that is typed.
        Pos.Query("INSERT INTO sys_city_master (city_id, city_en_name, city_ar_name, branch_master_id, srv_amount, srv_percentage) VALUES (1, N'Manama', N'Manama', 1, 0, 0), (2, N'Riffa', N'Riffa', 1, 0, 0); INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 25, N'1');" &
                  "INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar) VALUES (N'5', N'Layla Hassan', N'Layla Hassan'); INSERT INTO sys_address_master (address_id, objectid, address_type_id, city_id, block, mobile, phone, modifiy_date) VALUES (N'A8', N'5', 1, 2, N'221', N'36005566', NULL, DATEADD(day, -1, GETDATE())), (N'A9', N'5', 1, 1, N'300', N'36005566', N'17001122', GETDATE())")
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        MelriLio.My.MyProject.Forms.frmsplash.load_cities_master()
        Dim shown As String() = Nothing
        OnTill(100D, Sub(till)
                         OnShown(Of MelriLio.frm_pos_customer_master)(
                                  Sub(c)
                                      c.txt_mobile.Text = "17001122"
                                      OnShown(Of MelriLio.frm_findcustomer)(
                                               Sub(d)
                                                   d.DataGridView1.Rows(0).Selected = True
                                                   d.btn_ok.PerformClick()
                                               End Sub)
                                      c.Button4.PerformClick()
                                      shown = {c.txt_mobile.Text, c.txt_block.Text, c.cmb_city.Text}
                                      c.Close()
                                  End Sub)
                         ModeDelivery(till)
                     End Sub)
        Assert.Equal({"36005566", "300", "Manama"}, shown)
    End Sub
    <Fact>
    Public Sub Close_day_mails_the_sales_report_under_the_company_name()
        ' The branch's open day and its mail receiver (parameter 38, encrypted as Mail Settings keeps it).
        Dim drop = IO.Path.Combine(Spool, "mail")
        Environment.SetEnvironmentVariable("MAXMAIL_DROP", drop)
        Dim settings = MaxSecurity.MySecurity.Crypt("pos;x;localhost;25;False;True;;manager@example.com")
        Pos.Query("INSERT INTO pos_shift_master (pos_shift_id, pos_shift_date, status, branch_master_id, company_master_id, emp_id, sys_pos_id, pos_shift_time) VALUES (1, CONVERT(date, GETDATE()), 1, 1, 1, 1, 1, GETDATE());" &
                  "INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 38, @p0)", settings)
        Dim f = Pos.Open(Of MelriLio.frm_closing_day)()
        f.btn_ok.PerformClick()
        WaitFor(Function() Messages.Contains("Mail Sent Successfuly"))
        f.Close()
        Environment.SetEnvironmentVariable("MAXMAIL_DROP", Nothing)
        Dim eml = IO.File.ReadAllText(IO.Directory.GetFiles(drop, "*.eml").Single())
        Assert.Contains("[Sales] For Company :Acme Foods", eml)
    End Sub

    <Fact>
    Public Sub Mail_settings_keep_what_is_typed_for_the_branch_mails()
        Dim f = Pos.Open(Of MelriLio.frmemailsetting)()
        f.txt_sender_mail.Text = "pos@example.com"
        f.txt_password.Text = "secret"
        f.txt_host_name.Text = "mail.example.com"
        f.txt_port.Text = "587"
        f.chk_send_after_shift.Checked = True
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_inputbox,
                 Sub(x)
                     DirectCast(x, MelriLio.frm_inputbox).TextBox1.Text = "ops@example.com"
                     DirectCast(x, MelriLio.frm_inputbox).btn_ok.PerformClick()
                 End Sub)
        f.btn_add_mail.PerformClick()
        f.Button2.PerformClick()
        f.Close()
        ' What the X report, Close Day and order-finder mails read.
        Dim m = MelriLio.mymodule.load_mail_parameters()
        Assert.Equal({"pos@example.com", "secret", "mail.example.com", "587", "True", "True", "ops@example.com"}, {m.id, m.pass, m.host, CStr(m.port), CStr(m.SSL), CStr(m.Send), String.Join(",", m.T_mail)})
        ' Opened again, the page shows them.
        f = Pos.Open(Of MelriLio.frmemailsetting)()
        Assert.Equal({"pos@example.com", "mail.example.com", "587"}, {f.txt_sender_mail.Text, f.txt_host_name.Text, f.txt_port.Text})
        Assert.Equal({"ops@example.com"}, f.lst_receiver.Items.Cast(Of String).ToArray())
        f.Close()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Delivery_to_a_city_made_on_the_cities_page_takes_the_customer_with_no_delivery_charge()
        ' Bahrain on Countries, Hamad Town on Cities (whose save writes login's city list again).
        Dim c = Pos.Open(Of MelriLio.frm_sys_country_master)()
        c.txt_country_name.Text = "Bahrain"
        c.txt_other_name.Text = "Bahrain"
        c.btn_update_record.PerformClick()
        c.Close()
        Dim t = Pos.Open(Of MelriLio.frm_sys_cities_master)()
        t.txt_city_name.Text = "Hamad Town"
        t.txt_other_name.Text = "Hamad Town"
        t.btn_update_record.PerformClick()
        t.Close()
        Assert.Equal({"Successfully inserted record", "Successfully inserted record"}, Messages)
        Messages.Clear()
        Dim customer As String = Nothing, charge As Object = Nothing
        OnTill(100D, Sub(till)
                         OnShown(Of MelriLio.frm_pos_customer_master)(
                                  Sub(f)
                                      f.txt_mobile.Text = "33445566"
                                      f.txt_customer_name.Text = "Omar Ali"
                                      f.cmb_city.SelectedIndex = f.cmb_city.FindStringExact("Hamad Town")
                                      f.txt_block.Text = "1205"
                                      f.txt_road.Text = "7"
                                      f.btn_delivery.PerformClick()
                                  End Sub)
                         ModeDelivery(till)
                         customer = till.lbl_customer.Text
                         charge = till.dst_job_order.Tables("delivery").Rows.Cast(Of DataRow).Select(Function(r) r("srv_amount")).FirstOrDefault()
                     End Sub)
        Assert.Empty(Messages)
        Assert.Equal("Omar Ali", customer)
        Assert.Equal(0D, CDec(charge))
    End Sub
End Class
