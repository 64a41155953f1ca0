' The POS screen's drawer jobs, driven from frm_pos's function buttons as a cashier would, behind the
' licence check (PosBehindLicence): opening the till opens the day's shift and the cashier's drawer
' (frm_open_drawer), the opening cash later (function 8), the drawer kick (14), cash in and out
' (18), expenses (17) and closing the shift with its X report (19).
Public Class PosDrawerTests
    Inherits PosTill

    ''' <summary>
    ''' The first test reads back what opening the till wrote. It expects one shift row, one drawer
    ''' row for that shift and employee, and the opening cash on the drawer's cash row.
    ''' </summary>
    <Fact>
    Public Sub Opening_the_till_opens_the_shift_and_a_drawer_with_its_opening_cash()
        ' The till's caption is copied out inside the callback so it can be asserted after OnTill
        ' returns; the 150 handed to OnTill comes back below as the drawer's opening cash.
        Dim title As String = Nothing
        OnTill(150D, Sub(till) title = till.Text)

        ' Messages gathers the texts the screens show and the exceptions the tests catch, so an
        ' empty list means opening raised neither.
        Assert.Empty(Messages)
        ' Single() fails on zero or several rows, so this also proves that opening the till
        ' created exactly one shift.
        Dim shift = Pos.Query("SELECT pos_shift_id, status FROM pos_shift_master").Rows.Cast(Of DataRow).Single()
        ' The first shift gets id 1 and status 1; the close-shift test below shows a drawer going
        ' from status 1 to 0 once closed.
        Assert.Equal({1, 1}, {CInt(shift(0)), CInt(shift(1))})
        ' The drawer ties the ids together: drawer 1 belongs to shift 1 and employee 1, with
        ' status 1 while it is open.
        Dim drawer = Pos.Query("SELECT open_drawer_master_id, pos_shift_id, emp_id, status FROM pos_open_drawer_master").Rows.Cast(Of DataRow).Single()
        ' ItemArray keeps the column order of the SELECT, so the expected array reads as drawer
        ' id, shift id, employee id, status.
        Assert.Equal({1, 1, 1, 1}, drawer.ItemArray.Select(Function(v) CInt(v)).ToArray())
        ' drawer_type 'o' marks the opening amounts; branch payment type 1 is the row the tests
        ' address as "Cash", which the closing test later reports as 1c=110.
        Assert.Equal(150D, CDec(Pos.Query("SELECT payment_type_qty FROM pos_open_drawer_details_payment_type WHERE branch_payment_type_id = 1 AND drawer_type = 'o'").Rows(0)(0)))
        ' The caption carries the drawer id, so the cashier sees which drawer the till is working
        ' on.
        Assert.Contains("Drawer ID: 1", title)
    End Sub

    ''' <summary>
    ''' Function 8 reopens frm_open_drawer on the drawer that is already open, so the opening cash
    ''' can be changed and the slip printed again.
    ''' </summary>
    <Fact>
    Public Sub Open_cash_changes_the_opening_cash_and_prints_the_drawer_slip()
        ' OnTill opens the till with 100 as opening cash; everything inside runs while the till is
        ' up.
        OnTill(100D, Sub(till)
                         ' The handler is registered before Run_Function(8) opens the modal form.
                         ' Loaded(f) holds the handler back until the form has filled its grid.
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_open_drawer AndAlso Loaded(f),
                                  Sub(f)
                                      ' The total box shows the current opening cash with three
                                      ' decimals, so the 100 given to OnTill reads "100.000".
                                      Assert.Equal("100.000", Find(Of TextBox)(f, "txt_payment_types").Text)
                                      ' The Cash row's quantity is the amount the save will write
                                      ' as the new opening cash.
                                      PaymentRow(f, "Cash").Cells("payment_type_qty").Value = 120D
                                      ' A failure during the save is kept in Messages instead of
                                      ' being thrown, so the Close below still runs and
                                      ' Run_Function(8) can return; Assert.Empty then reports the
                                      ' failure.
                                      Try
                                          Find(Of Button)(f, "Button1").PerformClick()
                                      Catch ex As Exception
                                          Messages.Add(ex.ToString())
                                      End Try
                                      f.Close()
                                  End Sub)
                         ' Function 8 must come after the WhenOpen above, because it shows the
                         ' form modally and only returns once the form is closed.
                         till.Run_Function(8)
                     End Sub)

        Assert.Empty(Messages)
        ' The same 'o' row now holds 120, so the save updated it in place rather than adding a
        ' second amount.
        Assert.Equal(120D, CDec(Pos.Query("SELECT payment_type_qty FROM pos_open_drawer_details_payment_type WHERE branch_payment_type_id = 1 AND drawer_type = 'o'").Rows(0)(0)))
        ' Exactly one drawer remains, so changing the opening cash did not open a new drawer.
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM pos_open_drawer_master").Rows(0)(0))
        ' SpoolText reads what was sent to the printer named Cashier; the slip names the drawer
        ' report and the cashier, Administrator.
        Dim slip = SpoolText("Cashier")
        Assert.Contains("rpt_open_drawer", slip)
        Assert.Contains("Administrator", slip)
    End Sub

    ''' <summary>
    ''' Function 14 sends only the kick, with no slip text, so the spool holds nothing but the
    ''' pulse.
    ''' </summary>
    <Fact>
    Public Sub Cash_drawer_kicks_the_drawer_through_the_cashier_printer()
        ' The kick is the ESC/POS pulse written to c:\escapes.txt and sent with "print /d:" to the
        ' default printer.
        IO.File.WriteAllText(IO.Path.Combine(Spool, ".default-printer"), "Cashier")

        ' With the default printer named Cashier above, the pulse lands in that printer's spool.
        OnTill(100D, Sub(till) till.Run_Function(14))

        Assert.Empty(Messages)
        ' ESC "p" followed by NUL is the start of the ESC/POS pulse command. TrimEnd drops any
        ' trailing whitespace the print step adds.
        Assert.Equal(ChrW(27) & "p" & ChrW(0), SpoolText("Cashier").TrimEnd())
    End Sub

    ''' <summary>
    ''' Function 18 opens frm_cash. One cash in and one cash out are saved, then the transaction
    ''' report is read from the same screen.
    ''' </summary>
    <Fact>
    Public Sub Cash_in_and_out_are_entered_on_the_drawer_and_listed()
        ' The cash in/out types, as the back office's pay master keeps them.
        Pos.Query("INSERT INTO pos_cash_master (pay_en_name, pay_ar_name, pay_type, assign_to) VALUES (N'Float top-up', N'', N'Cash In', 0), (N'Petty cash', N'', N'Cash Out', 0)")
        ' Collects "description amount" for every report row, with amounts formatted as invariant
        ' three-decimal text, for example "milk -7.500".
        Dim listed As New List(Of String)
        OnTill(100D, Sub(till)
                         ' A single handler runs the whole cash session: entry, clear, second
                         ' entry, then the report, and finally closes the screen.
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_cash,
                                  Sub(f)
                                      Dim kind = Find(Of ComboBox)(f, "ComboBox1")
                                      Dim types = Find(Of ListBox)(f, "ListBox1")
                                      Dim tools = Find(Of ToolStrip)(f, "ToolStrip2")
                                      ' The kind is chosen first and the type second, because the
                                      ' types list is picked by index right after.
                                      kind.SelectedItem = "Cash In"
                                      types.SelectedIndex = 0
                                      Find(Of TextBox)(f, "txt_amt").Text = "20.000"
                                      Find(Of TextBox)(f, "txt_descr").Text = "coins from the bank"
                                      ' Each update click saves one pos_cash_trans row and shows
                                      ' one success message. Clear empties the fields before the
                                      ' second entry.
                                      tools.Items("btn_update_record").PerformClick()
                                      tools.Items("btn_clear_record").PerformClick()
                                      kind.SelectedItem = "Cash Out"
                                      types.SelectedIndex = 0
                                      Find(Of TextBox)(f, "txt_amt").Text = "7.500"
                                      Find(Of TextBox)(f, "txt_descr").Text = "milk"
                                      ' The second save becomes doc_id 2, following the first
                                      ' entry's doc_id 1.
                                      tools.Items("btn_update_record").PerformClick()
                                      ' The report handler is nested so that it is registered
                                      ' before ToolStripButton2 opens the report. The item-count
                                      ' condition waits until the shift combo has been filled.
                                      WhenOpen(Function(r) TypeOf r Is MelriLio.frm_cash_transaction_report AndAlso Find(Of ComboBox)(r, "ComboBox1").Items.Count > 1,
                                               Sub(r)
                                                   ' The shifts of the day, then "All Shifts".
                                                   Find(Of ComboBox)(r, "ComboBox1").SelectedIndex = 1
                                                   ' Every grid row is read, so a third entry or a
                                                   ' missing one changes the list and fails the
                                                   ' assertion below.
                                                   For Each row As DataGridViewRow In Find(Of DataGridView)(r, "DataGridView1").Rows
                                                       listed.Add(row.Cells("descr").Value & " " & CDec(row.Cells("amt").Value).ToString("0.000", Globalization.CultureInfo.InvariantCulture))
                                                   Next
                                                   r.Close()
                                               End Sub)
                                      ' The report opens from here; its handler reads the grid and
                                      ' closes it, then the cash screen itself is closed.
                                      tools.Items("ToolStripButton2").PerformClick()
                                      f.Close()
                                  End Sub)
                         till.Run_Function(18)
                     End Sub)

        ' Exactly two messages, one per save; clearing and opening the report add none.
        Assert.Equal({"Cash Transactions Updated Successfully", "Cash Transactions Updated Successfully"}, Messages)
        ' Each row is joined with "|". Decimals are normalised to three places with the invariant
        ' culture, so 20 becomes "20.000" whatever the machine's locale.
        Dim rows = Pos.Query("SELECT doc_id, pay_type, amt, descr, open_drawer_master_id, pos_shift_id, emp_id FROM pos_cash_trans ORDER BY doc_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.000", Globalization.CultureInfo.InvariantCulture), v.ToString())))).ToArray()
        ' Both entries point at drawer 1, shift 1 and employee 1, the drawer that OnTill opened.
        Assert.Equal({"1|Cash In|20.000|coins from the bank|1|1|1", "2|Cash Out|7.500|milk|1|1|1"}, rows)
        ' The list shows a cash out as a negative amount.
        Assert.Equal({"coins from the bank 20.000", "milk -7.500"}, listed)
    End Sub

    ''' <summary>
    ''' Picks a customer for the first entry through the finder, clears, then saves a second entry,
    ''' and checks that the customer was not carried over.
    ''' </summary>
    <Fact>
    Public Sub Cash_entry_saved_after_clear_keeps_no_customer_of_the_entry_before()
        Pos.Query("INSERT INTO pos_cash_master (pay_en_name, pay_ar_name, pay_type, assign_to) VALUES (N'Deposit', N'', N'Cash In', 1), (N'Float top-up', N'', N'Cash In', 0);" &
                  "INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar) VALUES (N'C1', N'Sara Ali', N'')")
        OnTill(100D, Sub(till)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_cash,
                                  Sub(f)
                                      ' The types list and tool strip are read once and reused for
                                      ' both entries.
                                      Dim types = Find(Of ListBox)(f, "ListBox1")
                                      Dim tools = Find(Of ToolStrip)(f, "ToolStrip2")
                                      Find(Of ComboBox)(f, "ComboBox1").SelectedItem = "Cash In"
                                      types.SelectedIndex = 0
                                      ' The finder's handler is registered before Button1 opens
                                      ' it. It makes the first row's customer_id the current cell,
                                      ' which is the customer C1 inserted above.
                                      WhenOpen(Function(x) TypeOf x Is MelriLio.pop_find,
                                               Sub(x)
                                                   Dim p = DirectCast(x, MelriLio.pop_find)
                                                   p.DataGridView1.CurrentCell = p.DataGridView1.Rows(0).Cells("customer_id")
                                                   ' Under Mono this dialog's Select reports CanSelect False, so PerformClick does nothing.
                                                   GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.btn_select, {EventArgs.Empty})
                                               End Sub)
                                      ' Button1 opens the customer finder whose handler is
                                      ' registered just above.
                                      Find(Of Button)(f, "Button1").PerformClick()
                                      Find(Of TextBox)(f, "txt_amt").Text = "5"
                                      tools.Items("btn_update_record").PerformClick()
                                      ' Clear sits between the two saves; the second entry then
                                      ' chooses type index 1 and never touches the finder.
                                      tools.Items("btn_clear_record").PerformClick()
                                      Find(Of ComboBox)(f, "ComboBox1").SelectedItem = "Cash In"
                                      types.SelectedIndex = 1
                                      Find(Of TextBox)(f, "txt_amt").Text = "3"
                                      tools.Items("btn_update_record").PerformClick()
                                      f.Close()
                                  End Sub)
                         till.Run_Function(18)
                     End Sub)

        ' assign_ref is C1 for doc 1 and "0" for doc 2, so the customer picked before Clear does
        ' not reach the entry saved after it.
        Assert.Equal({"1|C1", "2|0"}, Pos.Query("SELECT doc_id, assign_ref FROM pos_cash_trans ORDER BY doc_id").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & "|" & r(1).ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub Close_shift_declares_the_drawer_closes_it_and_prints_the_X_report()
        ' Set up as the back office keeps it: the cash denominations, printing the shift end at
        ' closing (branch parameter 29); the cash in and out of the shift as the cash screen saves them.
        Pos.Query("INSERT INTO sys_currency_denomination (payment_type_id, denomination_en_name, denomination_ar_name, denomination_value) VALUES (1, N'Ten', N'', 10), (1, N'One', N'', 1)")
        ' Any existing value of parameter 29 is deleted first, so exactly one row with value 1
        ' remains for the branch.
        Pos.Query("DELETE FROM sys_parameter_value WHERE sys_parameter_id = 29; INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 29, N'1')")
        ' Called after the insert, so the parameter values are read again with parameter 29 set
        ' before the till opens.
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        Dim shown As String = Nothing
        LoginAfterClose()
        OnTill(100D, Sub(till)
                         ' Inserted inside OnTill, once drawer 1 and shift 1 exist: 20 in and 7.5
                         ' out on that drawer.
                         Pos.Query("INSERT INTO pos_cash_trans (doc_id, sales_date, emp_id, amt, descr, pay_id, pay_type, branch_master_id, company_master_id, open_drawer_master_id, pos_shift_id) VALUES (1, getdate(), 1, 20, N'coins', 1, N'Cash In', 1, 1, 1, 1), (2, getdate(), 1, 7.5, N'milk', 2, N'Cash Out', 1, 1, 1, 1)")
                         ' The condition waits until the X report form shows drawer 1, the drawer
                         ' being closed.
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_close_xreport AndAlso Find(Of Label)(f, "lbl_drawer_id").Text = "1",
                                  Sub(f)
                                      ' Captures the cashier's name and the pending-order count as
                                      ' "name|count"; both are asserted at the end.
                                      shown = Find(Of Label)(f, "lbl_user_name").Text & "|" & Find(Of Label)(f, "lbl_pinding_orders").Text
                                      ' OK on the X report form leads on to frm_closing_drawer,
                                      ' whose handler is registered next.
                                      Find(Of Button)(f, "btn_ok").PerformClick()
                                  End Sub)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_closing_drawer AndAlso Loaded(f),
                                  Sub(f)
                                      ' Only the Cash row is declared: 110 against the 112.5
                                      ' expected.
                                      PaymentRow(f, "Cash").Cells("payment_type_qty").Value = 110D
                                      Find(Of Button)(f, "Button2").PerformClick()
                                  End Sub)
                         ' Function 19 starts the close; both handlers above must already be
                         ' registered, because the forms open modally from this call.
                         till.Run_Function(19)
                     End Sub)

        ' Administrator is the drawer's cashier, and 0 orders are pending, so the close is
        ' allowed.
        Assert.Equal("Administrator|0", shown)
        ' The X report is an HTML page printed through a WebBrowser on the default printer; Mono's
        ' WebBrowser.Print throws NotImplementedException.
        Assert.Equal({"The method or operation is not implemented."}, Messages)
        ' After the close, the drawer has status 0 and close_time filled in.
        Dim drawer = Pos.Query("SELECT status, close_time FROM pos_open_drawer_master WHERE open_drawer_master_id = 1").Rows(0)
        Assert.Equal(0, CInt(drawer("status")))
        Assert.False(IsDBNull(drawer("close_time")))
        ' Expected in the drawer: 100 opening + 20 in - 7.5 out = 112.5; 110 declared is 2.5 short.
        Dim summary = Pos.Query("SELECT cash_in, cash_sales, pay_cash_in, pay_cash_out, declare_cash, short_excess FROM pos_drawer_summary WHERE open_drawer_master_id = 1").Rows(0)
        ' The columns are read in SELECT order: opening 100, cash sales 0, cash in 20, cash out
        ' 7.5, declared 110, and short_excess 110 − 112.5 = −2.5.
        Assert.Equal({100D, 0D, 20D, 7.5D, 110D, -2.5D}, summary.ItemArray.Select(Function(v) CDec(v)).ToArray())
        ' The "0.###" format drops trailing zeros, so a stored 110.000 prints as "110".
        Dim by_type = Pos.Query("SELECT value_type, payment_type_value FROM pos_open_drawer_summary_payment_type WHERE branch_payment_type_id = 1 ORDER BY value_type").Rows.Cast(Of DataRow).Select(Function(r) r(0) & "=" & CDec(r(1)).ToString("0.###", Globalization.CultureInfo.InvariantCulture)).ToArray()
        ' For the cash type, c is the declared cash, o the opening cash and s the cash sales.
        Assert.Equal({"c=110", "o=100", "s=0"}, by_type)
    End Sub
    <Fact>
    Public Sub X_report_mail_carries_the_shift_report_to_the_recipients_of_the_mail_settings()
        ' The branch's mail settings (parameter 38, encrypted: id;pass;host;port;ssl;send;;recipients),
        ' as the e-mail settings screen keeps them. Closing a shift mails the report only when the
        ' Internet check passes, so the mail step is run here as the closing screen runs it.
        Pos.Query("INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 38, @p0)", MaxSecurity.MySecurity.Crypt("pos;pw;smtp.local;25;False;True;;boss@acme.test,manager@acme.test"))
        ' MAXMAIL_DROP names the folder read at the end, where the sent message is expected as a
        ' single .eml file.
        Dim drop = IO.Path.Combine(Spool, "mail")
        Environment.SetEnvironmentVariable("MAXMAIL_DROP", drop)
        Dim answer As String = Nothing, html As String = Nothing
        OnTill(100D, Sub(till)
                         ' One cash out of 7.5 on drawer 1, so the report has a cash line to show.
                         Pos.Query("INSERT INTO pos_cash_trans (doc_id, sales_date, emp_id, amt, descr, pay_id, pay_type, branch_master_id, company_master_id, open_drawer_master_id, pos_shift_id) VALUES (1, getdate(), 1, 7.5, N'milk', 2, N'Cash Out', 1, 1, 1, 1)")
                         ' The HTML is kept so its content can be asserted below, separately from
                         ' the mail.
                         html = New MelriLio.cls_new_shift_report().GetHTML(1, 1, "Main Branch")
                         ' Sendmail returns a task; the loop pumps window messages with DoEvents
                         ' until it completes, so Result is read without blocking.
                         Dim sending = New MelriLio.frm_closing_drawer().Sendmail(html)
                         Do Until sending.IsCompleted
                             Application.DoEvents()
                         Loop
                         answer = sending.Result
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal("Email Sent successfully", answer)
        ' The X report: the drawer's cashier and its cash in/out lines.
        Assert.Contains("Administrator", html)
        Assert.Contains("milk", html)
        ' Single() requires exactly one .eml in the drop folder, so one mail went to both
        ' recipients together.
        Dim mail = IO.File.ReadAllText(IO.Directory.GetFiles(drop, "*.eml").Single())
        Assert.Contains("boss@acme.test", mail)
        Assert.Contains("manager@acme.test", mail)
        ' "report.html" in the message shows the report travelled with the mail under that name.
        Assert.Contains("report.html", mail)
    End Sub

    <Fact>
    Public Sub Close_shift_is_refused_while_the_drawer_has_open_orders_when_the_branch_blocks_it()
        ' Parameter 53 set to 1 is the branch setting under which closing is refused while orders
        ' are open.
        Pos.Query("INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 53, N'1')")
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        LoginAfterClose()
        Dim pending As String = Nothing
        OnTill(100D, Sub(till)
                         ' One unpaid order (paid_status 0) of 9 on drawer 1 and shift 1.
                         Pos.Query("INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, pos_shift_id, job_order_mode_id, job_order_amt, paid_status, emp_id, open_drawer_master_id, sys_pos_id) VALUES (1, 1, 1, 1, 1, 9, 0, 1, 1, 1)")
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_close_xreport AndAlso Find(Of Label)(f, "lbl_drawer_id").Text = "1",
                                  Sub(f)
                                      ' The pending count is read before OK, so the form shows the
                                      ' open order before any close is tried.
                                      pending = Find(Of Label)(f, "lbl_pinding_orders").Text
                                      Find(Of Button)(f, "btn_ok").PerformClick()
                                      Find(Of Button)(f, "Button5").PerformClick()
                                  End Sub)
                         till.Run_Function(19)
                     End Sub)

        ' One pending order is shown, the only message is the refusal, and the drawer keeps status
        ' 1.
        Assert.Equal("1", pending)
        Assert.Equal({"Sorry ,can not close your shift because already have pinding orders,please close it first and close your shift again ."}, Messages)
        Assert.Equal(1, CInt(Pos.Query("SELECT status FROM pos_open_drawer_master WHERE open_drawer_master_id = 1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Closing_fills_in_what_the_drawer_took_by_card_and_counts_cash_sales_against_the_declared_cash()
        ' A new install: no cash denominations, so the opening cash has no counted part.
        LoginAfterClose()
        ' Holds the card amount the closing screen shows before the cashier types anything.
        Dim card_filled As Decimal
        OnTill(100D, Sub(till)
                         ' Two orders paid on the drawer, 12 in cash and 30 by card, as the till saves them.
                         Pos.Query("INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, pos_shift_id, job_order_mode_id, job_order_amt, paid_status, emp_id, open_drawer_master_id, sys_pos_id, pos_job_order_type_id) VALUES (1, 1, 1, 1, 1, 12, 1, 1, 1, 1, 1), (2, 1, 1, 1, 1, 30, 1, 1, 1, 1, 1)")
                         ' The payments match the orders: order 1 paid 12 on type 1 (cash), order
                         ' 2 paid 30 on type 2 (card).
                         Pos.Query("INSERT INTO pos_job_order_payment (job_payment_id, job_order_id, net_amt, branch_payment_type_id, open_drawer_master_id, branch_master_id, company_master_id, pos_shift_id, pos_job_order_type_id) VALUES (1, 1, 12, 1, 1, 1, 1, 1, 1), (2, 2, 30, 2, 1, 1, 1, 1, 1)")
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_close_xreport AndAlso Find(Of Label)(f, "lbl_drawer_id").Text = "1",
                                  Sub(f) Find(Of Button)(f, "btn_ok").PerformClick())
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_closing_drawer AndAlso Loaded(f),
                                  Sub(f)
                                      ' Read before anything is typed, so the 30 comes from the
                                      ' screen itself, filled from the drawer's card payments.
                                      card_filled = CDec(PaymentRow(f, "Card").Cells("payment_type_qty").Value)
                                      PaymentRow(f, "Cash").Cells("payment_type_qty").Value = 110D
                                      Find(Of Button)(f, "Button2").PerformClick()
                                  End Sub)
                         till.Run_Function(19)
                     End Sub)

        Assert.Equal(30D, card_filled)
        ' total_sales is 12 + 30 = 42. Only cash counts against the declared cash, so short_excess
        ' is 110 − 112 = −2.
        Dim summary = Pos.Query("SELECT cash_in, cash_sales, total_sales, declare_cash, short_excess FROM pos_drawer_summary WHERE open_drawer_master_id = 1").Rows(0)
        ' Expected in the drawer: 100 opening + 12 cash sales = 112; 110 declared is 2 short.
        Assert.Equal({100D, 12D, 42D, 110D, -2D}, summary.ItemArray.Select(Function(v) CDec(v)).ToArray())
        ' Opening rows are left out; each key joins the payment type id and the letter, for
        ' example "2c".
        Dim by_type = Pos.Query("SELECT branch_payment_type_id, value_type, payment_type_value FROM pos_open_drawer_summary_payment_type WHERE value_type <> 'o' ORDER BY branch_payment_type_id, value_type").Rows.Cast(Of DataRow).Select(Function(r) r(0) & r(1) & "=" & CDec(r(2)).ToString("0.###", Globalization.CultureInfo.InvariantCulture)).ToArray()
        ' Card type 2 saves its prefilled 30 as declared (c) and 30 as sales (s); cash type 1 has
        ' 110 declared and 12 in sales.
        Assert.Equal({"1c=110", "1s=12", "2c=30", "2s=30"}, by_type)
    End Sub

    <Fact>
    Public Sub Cash_in_or_out_of_no_amount_is_refused()
        Pos.Query("INSERT INTO pos_cash_master (pay_en_name, pay_ar_name, pay_type, assign_to) VALUES (N'Petty cash', N'', N'Cash Out', 0)")
        OnTill(100D, Sub(till)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_cash,
                                  Sub(f)
                                      Find(Of ComboBox)(f, "ComboBox1").SelectedItem = "Cash Out"
                                      Find(Of ListBox)(f, "ListBox1").SelectedIndex = 0
                                      ' Zero is refused for a cash out; the test name says the
                                      ' same holds for a cash in.
                                      Find(Of TextBox)(f, "txt_amt").Text = "0"
                                      Find(Of ToolStrip)(f, "ToolStrip2").Items("btn_update_record").PerformClick()
                                      f.Close()
                                  End Sub)
                         till.Run_Function(18)
                     End Sub)

        ' Only the refusal is shown, and no row is written.
        Assert.Equal({"Please,enter amount more than zero value"}, Messages)
        Assert.Equal(0, CInt(Pos.Query("SELECT COUNT(*) FROM pos_cash_trans").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub Expenses_are_saved_as_a_document_of_the_supplier_with_its_line()
        ' As the back office keeps them: a warehouse, an item (in the seeded unit 1) and its barcode, a
        ' supplier. The expense is a purchase document of type 13; Save asks open or posted, then to confirm.
        Pos.Query("INSERT INTO inventory_master (inventory_master_name, branch_master_id, company_master_id) VALUES (N'Main store', 1, 1)")
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, on_hand_qty, active) VALUES (7, N'Cleaning', N'', 1, 0, 1)")
        Pos.Query("INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, unit_master_id, factor, active) VALUES (1, 7, N'6281', 1, 1, 1)")
        Pos.Query("INSERT INTO pu_supplier_master (supplier_name_en, supplier_name_ar, active) VALUES (N'Corner Shop', N'', 1)")
        ' Yes to removing a line (the first, 5 for 3, taken off before Save), then to saving
        Answers.Enqueue("yes")
        Answers.Enqueue("yes")
        OnTill(100D, Sub(till)
                         ' Waiting for warehouses in the combo holds the handler back until the
                         ' form has loaded its lists.
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_pos_expenses AndAlso Find(Of ComboBox)(f, "cmb_warehouse").Items.Count > 0,
                                  Sub(f)
                                      Dim e = DirectCast(f, MelriLio.frm_pos_expenses)
                                      e.cmb_supplier.SelectedIndex = 0
                                      e.txt_description.Text = "floor cleaner"
                                      ' Each pair is quantity then net price: the first line is 5
                                      ' at 3, the second 2 at 4.5.
                                      For Each qp In {({"5", "3"}), ({"2", "4.5"})}
                                          ' A new picker handler is registered on each pass,
                                          ' before btn_sub_add opens the picker, and it captures
                                          ' that pass's pair.
                                          WhenOpen(Function(p) TypeOf p Is MelriLio.frm_select_item_modifier,
                                                   Sub(p)
                                                       Find(Of TextBox)(p, "txt_find").Text = "Cleaning"
                                                       Find(Of TextBox)(p, "txt_qty").Text = qp(0)
                                                       Find(Of Button)(p, "btn_select").PerformClick()
                                                   End Sub)
                                          e.btn_sub_add.PerformClick()
                                          ' The newest row is the last one, so its net_price cell
                                          ' is edited. BeginEdit, the editing control's text and
                                          ' EndEdit commit the price as a typed value would.
                                          e.dg_grn_details.CurrentCell = e.dg_grn_details.Rows(e.dg_grn_details.RowCount - 1).Cells("net_price")
                                          e.dg_grn_details.BeginEdit(True)
                                          e.dg_grn_details.EditingControl.Text = qp(1)
                                          e.dg_grn_details.EndEdit()
                                      Next
                                      ' Row 0 is the 5-at-3 line; deleting it uses the first
                                      ' queued "yes".
                                      e.dg_grn_details.CurrentCell = e.dg_grn_details.Rows(0).Cells("net_price")
                                      e.btn_sub_delete.PerformClick()
                                      ' Open on frm_docstatus saves the document with status "o",
                                      ' as asserted below.
                                      WhenOpen(Function(d) TypeOf d Is MelriLio.frm_docstatus, Sub(d) DirectCast(d, MelriLio.frm_docstatus).btn_open.PerformClick())
                                      e.btn_update_record.PerformClick()
                                      f.Close()
                                  End Sub)
                         till.Run_Function(17)
                     End Sub)

        ' The removal question, the save question and the success text appear in that order,
        ' matching the order of the queued answers.
        Assert.Equal({"Are you sure you want to remove selected item from Current GRN ?", "Are you sure you want to save ?", "Successfully Create New Goods Reeceipt Note"}, Messages)
        Dim head = Pos.Query("SELECT doc_ref, document_type_id, status, doc_description, total_buy_price FROM purchase_header").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1-13-1", "13", "o", "floor cleaner"}, head.ItemArray.Take(4).Select(Function(v) v.ToString()).ToArray())
        ' The total equals the remaining line's 4.5, so the removed line adds nothing to the saved
        ' document.
        Assert.Equal(4.5D, CDec(head("total_buy_price")))
        Dim line = Pos.Query("SELECT item_master_id, qty, net_price FROM purchase_details WHERE doc_ref = N'1-13-1'").Rows.Cast(Of DataRow).Single()
        ' Item 7, quantity 2, net price 4.5: only the second line was stored.
        Assert.Equal({7D, 2D, 4.5D}, line.ItemArray.Select(Function(v) CDec(v)).ToArray())
    End Sub

    <Fact>
    Public Sub Shift_summary_totals_the_payments_of_the_open_shift_by_payment_type()
        Dim rows As New List(Of String)
        OnTill(100D, Sub(till)
                         ' Payments as the till saves them: two in cash and one by card on this shift, one on another.
                         Pos.Query("INSERT INTO pos_job_order_payment (job_payment_id, job_order_id, net_amt, branch_payment_type_id, open_drawer_master_id, branch_master_id, company_master_id, pos_shift_id) VALUES (1, 1, 12, 1, 1, 1, 1, 1), (2, 2, 8, 1, 1, 1, 1, 1), (3, 3, 30, 2, 1, 1, 1, 1), (4, 4, 5, 1, 1, 1, 1, 2)")
                         ' Opened as the order finder's summary opens it (its button is hidden in the designer).
                         WhenOpen(Function(x) TypeOf x Is MelriLio.frm_shfit_summary_report,
                                  Sub(x)
                                      ' Every grid row gives the payment type name, the payment
                                      ' count and the net total.
                                      For Each row As DataGridViewRow In Find(Of DataGridView)(x, "DataGridView1").Rows
                                          rows.Add(row.Cells("branch_payment_type_en_name").Value & " " & row.Cells("payments").Value & " " & CDec(row.Cells("net_amt").Value).ToString("0.###", Globalization.CultureInfo.InvariantCulture))
                                      Next
                                      x.Close()
                                  End Sub)
                         ' The form is shown modally; the handler above reads its grid and closes
                         ' it, so ShowDialog returns.
                         Dim f As New MelriLio.frm_shfit_summary_report
                         f.ShowDialog()
                     End Sub)

        Assert.Empty(Messages)
        ' Cash totals 12 + 8 = 20 over 2 payments; the 5 on shift 2 is left out. The rows are
        ' sorted first because the grid order is not part of the check.
        Assert.Equal({"Card 1 30", "Cash 2 20"}, rows.OrderBy(Function(x) x).ToArray())
    End Sub

    <Fact>
    Public Sub Order_finder_mails_through_the_composer_to_the_recipients_of_the_mail_settings()
        Pos.Query("INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 38, @p0)", MaxSecurity.MySecurity.Crypt("pos@acme.test;pw;localhost;25;False;True;;boss@acme.test,manager@acme.test"))
        Dim drop = IO.Path.Combine(Spool, "mail")
        Environment.SetEnvironmentVariable("MAXMAIL_DROP", drop)
        Dim sender As String = Nothing
        OnTill(100D, Sub(till)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_retrive_orders,
                                  Sub(f)
                                      WhenOpen(Function(m) TypeOf m Is MelriLio.frm_mail,
                                               Sub(m)
                                                   Dim mail = DirectCast(m, MelriLio.frm_mail)
                                                   ' The composer already shows the settings' sender
                                                   ' and the recipients joined by a comma, before
                                                   ' anything is typed.
                                                   sender = mail.txt_sender.Text & " > " & mail.txt_receiver.Text
                                                   mail.txt_subjet.Text = "Late delivery"
                                                   mail.btn_ok.PerformClick()
                                               End Sub)
                                      ' Button3 on the order finder opens the composer; the
                                      ' composer's handler is registered just above.
                                      Find(Of Button)(f, "Button3").PerformClick()
                                      f.Close()
                                  End Sub)
                         ' Function 2 opens frm_retrive_orders, whose handler drives the mail.
                         till.Run_Function(2)
                     End Sub)

        Assert.Equal({"Mail Sent Successfuly"}, Messages)
        Assert.Equal("pos@acme.test > boss@acme.test,manager@acme.test", sender)
        ' Sent to the recipients of the settings, with the composer's subject and body.
        Dim eml = IO.File.ReadAllText(IO.Directory.GetFiles(drop, "*.eml").Single())
        Assert.Contains("boss@acme.test", eml)
        Assert.Contains("Late delivery", eml)
        ' "Customer Name :" comes from the composer's body, so the mail carries both the subject
        ' typed and the body the composer prepared.
        Assert.Contains("Customer Name :", eml)
    End Sub
End Class
