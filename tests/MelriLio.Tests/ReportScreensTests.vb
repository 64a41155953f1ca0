' Back office, reports, behind the licence check (PosBehindLicence): each report screen opened as Back Office opens it (the form its sys_pages row names, from
' the POS assembly), its period and branch filled, its button pressed, and the report stand-in's text
' in the preview window read back.
Imports System.Windows.Forms

Public Class ReportScreensTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a new instance, so every test has its own Pos. The orders, payments and
    ''' documents a test inserts are seen only by that test.
    ''' </summary>
    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>
    ''' These are the texts of the program's message boxes, in the order they appeared. Preview
    ''' asserts that the list is empty, so an error box raised by a report screen fails the test
    ''' before any viewer is read.
    ''' </summary>
    Private ReadOnly Shown As New List(Of String)
    ''' <summary>
    ''' These are the boxes already recorded, so a box still visible on a later tick is not added to
    ''' Shown twice.
    ''' </summary>
    Private ReadOnly Noted As New HashSet(Of Form)
    Private ReadOnly Watch As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Field initializers run when the instance is created, before the constructor body. This list
    ''' therefore holds the forms open before the test, and Dispose leaves those open.
    ''' </summary>
    Private ReadOnly Before As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()

    Public Sub New()
        ' The screens report an error in the program's own message form (frmmessage): it is noted and closed.
        AddHandler Watch.Tick, Sub()
                                   ' The box is matched by type name, and every visible one is
                                   ' closed rather than answered. The screen then carries on as if
                                   ' the box had been dismissed.
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name = "frmmessage").ToList()
                                       ' The message text is read from the box's LinkLabel1.
                                       If Noted.Add(f) Then Shown.Add(Find(Of Control)(f, "LinkLabel1").Text)
                                       f.Close()
                                   Next
                               End Sub
        Watch.Start()
    End Sub

    ''' <summary>The form that the Back Office page names, made as frm_backoffice makes it, shown with the period set (in its date pickers or MyDate boxes).</summary>
    Private Function OpenPage(pageId As Integer, from As Date, till As Date) As Form
        ' The page id is passed as @p0. Only pages under parent page 6 are found, and Rows(0)
        ' throws when the id is not listed there.
        Dim name = CStr(Pos.Query("SELECT form_name FROM sys_pages WHERE page_id = @p0 AND parent_page_id = 6", pageId).Rows(0)(0))
        ' The form is built by reflection, as "MelriLio." followed by the name in sys_pages, from
        ' the assembly that holds frmsplash.
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & name), Form)
        f.Show()
        ' Messages queued by Show are pumped here, before the period is set.
        Application.DoEvents()
        ' Each screen names its period boxes dt_from and dt_to. They are either DateTimePicker or
        ' MyDate, and any other type makes the DirectCast throw.
        For Each d In {("dt_from", from), ("dt_to", till)}
            Dim c = Find(Of Control)(f, d.Item1)
            If TypeOf c Is DateTimePicker Then DirectCast(c, DateTimePicker).Value = d.Item2 Else DirectCast(c, MelriLio.MyDate).Value = d.Item2
        Next
        Return f
    End Function

    ''' <summary>Presses the button (or the tool-strip button) and gives the text of the preview it opens.</summary>
    Private Function Preview(f As Form, button As String) As String
        ' This snapshot is taken before the press. It lets the viewer found afterwards be the one
        ' this press opened, even when the same screen is previewed several times and earlier
        ' viewers are still open.
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim found = f.Controls.Find(button, True)
        ' A control with the button's name is used when one exists. Otherwise the item of that
        ' name on the screen's single ToolStrip1 is pressed, and Single throws if there is no
        ' ToolStrip1 or more than one.
        If found.Length > 0 Then DirectCast(found(0), Button).PerformClick() Else f.Controls.Find("ToolStrip1", True).Cast(Of ToolStrip)().Single().Items(button).PerformClick()
        ' Messages are pumped once, so the viewer opened by the press is listed among the open
        ' forms.
        Application.DoEvents()
        Assert.Empty(Shown)
        ' This takes the newest frm_rpt_view that was not open before the press. Last throws when
        ' the press opened none.
        Dim viewer = Application.OpenForms.Cast(Of Form)().Last(Function(x) TypeOf x Is MelriLio.frm_rpt_view AndAlso Not before.Contains(x))
        ' The text is read from the first child of CrystalReportViewer1. The tests search it for
        ' lines such as "Report: name", "Table name (n rows)" and "name = value".
        Return Find(Of Control)(viewer, "CrystalReportViewer1").Controls(0).Text
    End Function

    ''' <summary>
    ''' This inserts one order with one line. The order's tran and net amounts are both amount, its
    ''' cost is 4, and sales_date and stamp are both day. The last-modified employee and stamp stay
    ''' NULL unless modifiedBy is given, and then the stamp is day too.
    ''' </summary>
    Private Sub Order(id As Integer, branch As Integer, day As String, Optional type As Integer = 1, Optional amount As Decimal = 10, Optional modifiedBy As Object = Nothing)
        Pos.Query("INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, job_order_ref, job_order_mode_id, job_order_tran_amt, job_order_amt, job_order_cost, emp_id, pos_job_order_type_id, sales_date, stamp, last_modifiy_emp_id, last_modifiy_stamp) " &
                  "VALUES (@p0, @p1, 1, @p2, 1, @p3, @p3, 4, 1, @p4, @p5, @p5, @p6, @p7)",
                  id, branch, "R-" & id, amount, type, day, If(modifiedBy, DBNull.Value), If(modifiedBy Is Nothing, DBNull.Value, CObj(day)))
        ' The line reuses the order id as its own id, so each order has exactly one line and order
        ' ids must differ within a test. The line holds qty 2 at amount/2. For example, amount 10
        ' gives 2 × 5.0 with a net price of 10.
        Pos.Query("INSERT INTO pos_job_order_tran (job_order_tran_id, job_order_id, item_master_id, qty, unit_price, net_price, stnd_cost, item_master_en_name, branch_master_id, company_master_id, drawer_branch_master_id, job_order_tran_type_id) " &
                  "VALUES (@p0, @p0, 1, 2, @p1, @p2, 2, @p3, @p4, 1, @p4, 1)", id, amount / 2, amount, "Item of " & id, branch)
    End Sub

    ''' <summary>
    ''' Both net_amt and paid are set to amount, on the order's branch and drawer.
    ''' </summary>
    Private Sub Payment(id As Integer, order As Integer, branch As Integer, day As String, paymentType As Integer, amount As Decimal)
        Pos.Query("INSERT INTO pos_job_order_payment (job_payment_id, job_order_id, net_amt, paid, emp_id, branch_payment_type_id, branch_master_id, company_master_id, drawer_branch_master_id, sales_date) " &
                  "VALUES (@p0, @p1, @p2, @p2, 1, @p3, @p4, 1, @p4, @p5)", id, order, amount, paymentType, branch, day)
    End Sub

    <Fact>
    Public Sub Sales_by_payment_method_lists_the_period_s_payments_with_their_payment_type()
        ' The February payment falls outside the January period, which leaves the single row of
        ' payment 101.
        Order(101, 1, "2025-01-10") : Payment(101, 101, 1, "2025-01-10", 2, 12.5D)
        Order(102, 1, "2025-02-10") : Payment(102, 102, 1, "2025-02-10", 1, 7D)
        Dim f = OpenPage(601, #1/1/2025#, #1/31/2025#)
        ' The branch is picked only after OpenPage has set the period.
        Find(Of ComboBox)(f, "cmb_branch_master").SelectedValue = 1

        Dim text = Preview(f, "Button6")

        Assert.Contains("Report: rpt_sales_payment_mode_wise_en.rpt", text)
        Assert.Contains("Table sales_payment_mode_wise (1 rows)", text)
        Assert.Contains("Administrator | 1 | Main Branch | Main Branch | 2 | ", text)
        ' Payment type 2 is listed as Card, and 12.5 is shown with three decimals.
        Assert.Contains("| 12.500 | Card | Card |", text)
        ' The period start reaches the report as a fromdate parameter written day/month name/year.
        Assert.Contains("fromdate = 01/Jan/2025", text)
    End Sub

    <Fact>
    Public Sub Payment_summary_takes_the_single_branch_layout_for_a_branch_and_the_summary_for_all_branches()
        ' Branch 2 is inserted with an explicit id, so IDENTITY_INSERT is switched on just for
        ' this insert and off again.
        Pos.Query("SET IDENTITY_INSERT sys_branch_master ON; INSERT INTO sys_branch_master (branch_master_id, company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (2, 1, N'Second', N'Second'); SET IDENTITY_INSERT sys_branch_master OFF")
        Order(111, 1, "2025-03-05") : Payment(111, 111, 1, "2025-03-05", 1, 5D)
        Order(112, 2, "2025-03-06") : Payment(112, 112, 2, "2025-03-06", 1, 6D)
        Dim f = OpenPage(600, #3/1/2025#, #3/31/2025#)
        Dim branch = Find(Of ComboBox)(f, "cmb_branch_master")

        ' Branch 1 picks the single-branch layout. Value 0, set below on the same screen, picks
        ' all branches and the summary layout.
        branch.SelectedValue = 1
        Dim one = Preview(f, "Button6")
        branch.SelectedValue = 0
        Dim all = Preview(f, "Button6")

        ' CheckBox1 is left unticked, so the layout chosen depends on the branch alone.
        Assert.True(Find(Of CheckBox)(f, "CheckBox1").Checked = False)
        Assert.Contains("Report: rpt_payment_summary_single_en.rpt", one)
        Assert.Contains("Table payment_summary (1 rows)", one)
        Assert.Contains("Report: rpt_payment_summary_en.rpt", all)
        Assert.Contains("Table payment_summary (2 rows)", all)
        ' The 6.000 paid at branch 2 shows only in the all-branches summary.
        Assert.Contains("| Second | Second | 6.000 |", all)
    End Sub

    <Fact>
    Public Sub Sales_by_voucher_lists_the_orders_paid_by_voucher()
        Order(121, 1, "2025-04-07", amount:=30)
        ' The voucher payment has the same id as its order (121), and its 30 matches the order
        ' amount.
        Pos.Query("INSERT INTO pos_job_order_payment_voucher (job_payment_id, job_order_id, voucher_no, net_amt, emp_id, branch_master_id, company_master_id) VALUES (121, 121, N'V-77', 30, 1, 1, 1)")
        Dim f = OpenPage(606, #4/1/2025#, #4/30/2025#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table load_pos_job_order_payment_voucher (1 rows)", text)
        Assert.Contains("121 | 121 | R-121 | V-77 | 30.000 |", text)
    End Sub

    <Fact>
    Public Sub Staff_food_lists_each_employee_s_charged_orders_and_opens_their_lines()
        Order(131, 1, "2025-05-03", amount:=16)
        Pos.Query("INSERT INTO pos_job_order_payment_employee (job_payment_id, job_order_id, emp_id, net_amt, branch_master_id, company_master_id) VALUES (131, 131, 1, 16, 1, 1)")
        ' No button is pressed. The grid already holds the employee's row once OpenPage has set
        ' the period.
        Dim f = OpenPage(611, #5/1/2025#, #5/31/2025#)
        Dim grid = Find(Of DataGridView)(f, "DataGridView1")

        Assert.Equal("Administrator", grid.Rows(0).Cells("emp_name").Value)
        ' The values are formatted with InvariantCulture so the decimal separator is a point.
        ' tran_cost 4.000 is the order cost that Order inserts.
        Assert.Equal({"16.000", "4.000"}, {"net_amt", "tran_cost"}.Select(Function(c) String.Format(Globalization.CultureInfo.InvariantCulture, "{0}", grid.Rows(0).Cells(c).Value)).ToArray())
        Find(Of Button)(f, "Button2").PerformClick()
        ' Button2 opens a details form, found by type name as the newest one open.
        Dim details = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType().Name = "frm_staff_food_details")
        Dim text = Preview(details, "Button1")

        Assert.Contains("emp_name = Administrator", text)
        Assert.Contains("Table load_rpt_pos_staff_food__details_report (1 rows)", text)
        Assert.Contains("| Item of 131 |", text)
    End Sub

    <Fact>
    Public Sub Modified_orders_lists_only_the_orders_changed_after_their_first_save()
        ' Only order 141 gets a last-modified employee and stamp. Order 142 keeps NULLs, so the
        ' report lists one row.
        Order(141, 1, "2025-06-02", modifiedBy:=1)
        Order(142, 1, "2025-06-02")
        Dim f = OpenPage(609, #6/1/2025#, #6/30/2025#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table rpt_modifiy_transactions (1 rows)", text)
        Assert.Contains("141 | R-141 |", text)
    End Sub

    <Fact>
    Public Sub Cancelled_transactions_are_the_return_orders_with_the_lines_they_take_back()
        Order(151, 1, "2025-07-01")
        ' Order 152, of type 2 with amount -10, is the return. The row in
        ' pos_job_order_tran_return ties the line of order 151 to it.
        Order(152, 1, "2025-07-02", type:=2, amount:=-10)
        Pos.Query("INSERT INTO pos_job_order_tran_return (job_order_tran_id, job_order_id, item_master_id, qty, return_job_order_id, branch_master_id, company_master_id, drawer_branch_master_id) VALUES (151, 151, 1, 2, 152, 1, 1, 1)")
        Dim f = OpenPage(608, #7/1/2025#, #7/31/2025#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table rpt_canceled_trans (1 rows)", text)
        Assert.Contains("152 | R-152 |", text)
        Assert.Contains("| Item of 152 | ", text)
        ' The return row names the order it takes back (151) and carries the negative amount.
        Assert.Contains("| 151 | -10.000", text)
    End Sub

    <Fact>
    Public Sub Orders_by_user_lists_the_period_s_orders_of_the_user_picked()
        Order(161, 1, "2025-08-04", amount:=21)
        Dim f = OpenPage(604, #8/1/2025#, #8/31/2025#)
        ' User 1 is picked in cmb_driver. The report shows this user as Administrator.
        Find(Of ComboBox)(f, "cmb_driver").SelectedValue = 1

        ' This screen previews with Button1, not Button6.
        Dim text = Preview(f, "Button1")

        Assert.Contains("Table order_user_wise (1 rows)", text)
        Assert.Contains("161 | 1 | Take Away |", text)
        Assert.Contains("| Administrator | 1", text)
    End Sub

    <Fact>
    Public Sub Sales_item_summary_totals_the_period_s_items_for_every_item_when_none_is_picked()
        Order(171, 1, "2025-10-03", amount:=8)
        ' The November order falls outside the October period, so one row remains. It totals qty 2
        ' and amount 8 from order 171's single line.
        Order(172, 1, "2025-11-04", amount:=6)
        Dim f = OpenPage(605, #10/1/2025#, #10/31/2025#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table rpt_sales_item_summary (1 rows)", text)
        Assert.Contains("1 | Item of 171 |", text)
        Assert.Contains("| 2.000 | 8.000 |", text)
    End Sub

    <Fact>
    Public Sub Payments_against_orders_asks_for_a_payment_type_and_keeps_to_those_ticked()
        Order(181, 1, "2025-12-02", amount:=9)
        Payment(181, 181, 1, "2025-12-02", 1, 4D) : Payment(182, 181, 1, "2025-12-02", 2, 5D)
        Dim f = OpenPage(607, #12/1/2025#, #12/31/2025#)
        ' The button is pressed directly rather than through Preview. A message box is expected
        ' here, and no viewer.
        Find(Of Button)(f, "Button6").PerformClick()
        Application.DoEvents()
        Assert.Equal({"please,select payment method !"}, Shown.ToArray())
        ' Shown is emptied so that Preview's Assert.Empty checks only the second press.
        Shown.Clear()
        Dim types = Find(Of CheckedListBox)(f, "CheckedListBox1")
        ' With item 1 ticked, the report keeps payment 182 of type 2 (5.000) and leaves out the
        ' 4.000 of type 1.
        types.SetItemChecked(1, True)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table rpt_payment_vs_order_summary_report (1 rows)", text)
        Assert.Contains("181 | R-181 | 1 | Main Branch |", text)
        Assert.Contains("| 182 | 2 | Card | Card | 5.000", text)
    End Sub

    <Fact>
    Public Sub Sales_by_order_mode_lists_the_period_s_paid_orders_with_their_mode()
        Order(191, 1, "2024-01-09", amount:=11) : Payment(191, 191, 1, "2024-01-09", 1, 11D)
        Dim f = OpenPage(602, #1/1/2024#, #1/31/2024#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table sales_order_mode_wise (1 rows)", text)
        Assert.Contains("1 | 191 | 1 | Take Away | 11.000 |", text)
    End Sub

    <Fact>
    Public Sub Sales_reports_of_all_branches_keep_to_the_company_picked()
        ' Company 2 and its branch 2 are inserted with explicit ids, each inside its own
        ' IDENTITY_INSERT on/off pair.
        Pos.Query("SET IDENTITY_INSERT sys_company_master ON; INSERT INTO sys_company_master (company_master_id, company_master_en_name) VALUES (2, N'Other'); SET IDENTITY_INSERT sys_company_master OFF;" &
                  "SET IDENTITY_INSERT sys_branch_master ON; INSERT INTO sys_branch_master (branch_master_id, company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (2, 2, N'Other', N'Other'); SET IDENTITY_INSERT sys_branch_master OFF")
        Order(121, 1, "2025-04-10") : Payment(121, 121, 1, "2025-04-10", 1, 5D)
        Order(122, 2, "2025-04-11") : Payment(122, 122, 2, "2025-04-11", 1, 6D)
        ' Order 122 and its payment are moved to company 2 after being inserted. With all branches
        ' picked, each screen must count only order 121.
        Pos.Query("UPDATE pos_job_order_master SET company_master_id = 2 WHERE job_order_id = 122; UPDATE pos_job_order_payment SET company_master_id = 2 WHERE job_order_id = 122")
        ' Each tuple holds a page id, the table its report shows, and the button that previews it.
        For Each page In {(600, "payment_summary", "Button6"), (601, "sales_payment_mode_wise", "Button6"), (602, "sales_order_mode_wise", "Button6"), (604, "order_user_wise", "Button1")}
            Dim f = OpenPage(page.Item1, #4/1/2025#, #4/30/2025#)
            Find(Of ComboBox)(f, "cmb_branch_master").SelectedValue = 0
            Assert.Contains("Table " & page.Item2 & " (1 rows)", Preview(f, page.Item3))
        Next
    End Sub

    <Fact>
    Public Sub Cashier_status_gives_each_cashier_s_orders_collected_and_open_amounts()
        Order(201, 1, "2024-02-05", amount:=20) : Payment(201, 201, 1, "2024-02-05", 1, 20D)
        Order(202, 1, "2024-02-06", amount:=7)
        ' The February 2024 period covers the 29th because 2024 is a leap year.
        Dim f = OpenPage(612, #2/1/2024#, #2/29/2024#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table load_rpt_cashier_status_report (1 rows)", text)
        ' The cashier has two orders totalling 27 (20 + 7). Of this, 20 was paid by payment 201,
        ' and 7 for order 202 is still open.
        Assert.Contains("1 | Administrator | 2 | 27.000 | 20.000 | 7.000", text)
    End Sub

    <Fact>
    Public Sub Delivery_summary_gives_each_driver_s_delivered_orders()
        Order(211, 1, "2024-03-03", amount:=14)
        ' The delivery row puts order 211 with driver emp 1 on branch 1.
        Pos.Query("INSERT INTO pos_delivery_master_orders (emp_id, job_order_id, branch_master_id, shift_branch_master_id) VALUES (1, 211, 1, 1)")
        Dim f = OpenPage(613, #3/1/2024#, #3/31/2024#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table rpt_delivery_summary_report (1 rows)", text)
        Assert.Contains("1 | Administrator | 1 | Main Branch | Main Branch | 1 | 14.000 |", text)
    End Sub

    <Fact>
    Public Sub Delivery_customers_lists_the_customers_who_ordered_in_the_period()
        Pos.Query("INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar) VALUES (N'C-5', N'Omar', N'Omar')")
        Order(221, 1, "2024-04-04", amount:=12)
        ' The customer is set on the order after Order has inserted it, which leaves the order a
        ' NULL customer.
        Pos.Query("UPDATE pos_job_order_master SET customer_id = N'C-5' WHERE job_order_id = 221")
        Dim f = OpenPage(615, #4/1/2024#, #4/30/2024#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table load_delivery_customer_report (1 rows)", text)
        Assert.Contains("C-5 | Omar | Omar | 1 | 12.000 |", text)
    End Sub

    <Fact>
    Public Sub Customer_statement_lists_the_credit_customers_charges_of_the_period()
        Pos.Query("INSERT INTO sl_customer_master (customer_id, customer_name_en) VALUES (N'C-9', N'Huda')")
        Order(231, 1, "2024-05-05", amount:=18) : Payment(231, 231, 1, "2024-05-05", 1, 18D)
        ' The customer row charges C-9 with all 18 of order 231. Net balance also stays 18.
        Pos.Query("INSERT INTO pos_job_order_payment_customer (job_payment_id, job_order_id, customer_id, net_amt, net_balance, emp_id, branch_master_id, company_master_id) VALUES (231, 231, N'C-9', 18, 18, 1, 1, 1)")
        ' A charge of another company (2) stays out of the statement of the company picked.
        Order(232, 2, "2024-05-05", amount:=20) : Payment(232, 232, 2, "2024-05-05", 1, 20D)
        ' Charge 232 goes to company 2 and branch 2, for the same customer and day. The statement
        ' keeps one row, that of charge 231.
        Pos.Query("SET IDENTITY_INSERT sys_company_master ON; INSERT INTO sys_company_master (company_master_id, company_master_en_name) VALUES (2, N'Other'); SET IDENTITY_INSERT sys_company_master OFF; " &
                  "INSERT INTO pos_job_order_payment_customer (job_payment_id, job_order_id, customer_id, net_amt, net_balance, emp_id, branch_master_id, company_master_id) VALUES (232, 232, N'C-9', 20, 20, 1, 2, 2)")
        Dim f = OpenPage(616, #5/1/2024#, #5/31/2024#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("Table customer_statement (1 rows)", text)
        Assert.Contains("231 | 1 | 1 | C-9 | 18.000 | 1 | 18.000 | Huda |", text)
        Assert.Contains("curr = 3", text)
    End Sub

    <Fact>
    Public Sub Modifiers_report_previews_the_period_s_taken_off_lines_through_the_rdlc_viewer()
        ' A shift is added for the order, and item 1 is added only when it is not there already.
        Pos.Query("INSERT INTO pos_shift_master (pos_shift_id, pos_shift_date, branch_master_id, company_master_id) VALUES (241, '2024-06-06', 1, 1); " &
                  "IF NOT EXISTS (SELECT 1 FROM inv_item_master WHERE item_master_id = 1) INSERT INTO inv_item_master (item_master_id, item_master_en_name) VALUES (1, N'Burger')")
        Order(241, 1, "2024-06-06")
        ' The order is moved onto shift 241, and its line is turned into qty -1 by employee 1.
        ' This is the line the report lists.
        Pos.Query("UPDATE pos_job_order_master SET pos_shift_id = 241 WHERE job_order_id = 241; UPDATE pos_job_order_tran SET qty = -1, emp_id = 1 WHERE job_order_id = 241")
        Dim f = OpenPage(610, #6/1/2024#, #6/30/2024#)

        ' The button is pressed directly rather than through Preview, because this screen opens
        ' pop_report_viewer and Preview looks only for frm_rpt_view.
        Find(Of Button)(f, "Button6").PerformClick()
        Application.DoEvents()

        Assert.Empty(Shown)
        Dim viewer = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType().Name = "pop_report_viewer")
        ' The report name, parameters and data sources are read from the first child of
        ' ReportViewer1.
        Dim text = Find(Of Control)(viewer, "ReportViewer1").Controls(0).Text
        Assert.Contains("Report: MelriLio.rpt_pos_modifierd_items.rdlc", text)
        Assert.Contains("fromdate = 01/Jun/2024", text)
        Assert.Contains("Data source load_pos_modifires_report (1 rows)", text)
        Assert.Contains("| 1 | 241 | Administrator |", text)
    End Sub

    <Fact>
    Public Sub Modifiers_report_of_all_branches_takes_every_branch_s_lines()
        Pos.Query("INSERT INTO pos_shift_master (pos_shift_id, pos_shift_date, branch_master_id, company_master_id) VALUES (242, '2024-06-06', 1, 1); " &
                  "IF NOT EXISTS (SELECT 1 FROM inv_item_master WHERE item_master_id = 1) INSERT INTO inv_item_master (item_master_id, item_master_en_name) VALUES (1, N'Burger')")
        Order(242, 1, "2024-06-06")
        Pos.Query("UPDATE pos_job_order_master SET pos_shift_id = 242 WHERE job_order_id = 242; UPDATE pos_job_order_tran SET qty = -1, emp_id = 1 WHERE job_order_id = 242")
        Dim f = OpenPage(610, #6/1/2024#, #6/30/2024#)
        ' Value 0 picks all branches. The branch 1 line must still be the one row.
        Find(Of ComboBox)(f, "cmb_branch_master").SelectedValue = 0

        Find(Of Button)(f, "Button6").PerformClick()
        Application.DoEvents()

        Assert.Empty(Shown)
        Dim viewer = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType().Name = "pop_report_viewer")
        Assert.Contains("Data source load_pos_modifires_report (1 rows)", Find(Of Control)(viewer, "ReportViewer1").Controls(0).Text)
    End Sub

    <Fact>
    Public Sub Closing_inventory_lists_the_stock_counts_of_the_period_typed_in_its_date_boxes()
        ' Two stock counts of type 9 are inserted, one in July and one in August, each with one
        ' line of 6 at 9. Only CL-9 falls in the July period.
        Pos.Query("INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, status) VALUES (N'CL-9', 9, '2024-07-07', 1, N'p'), (N'CL-10', 9, '2024-08-08', 1, N'p'); " &
                  "INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, qty, net_price) SELECT doc_id, doc_ref, 1, 6, 9 FROM purchase_header WHERE document_type_id = 9")
        Dim f = OpenPage(624, #7/1/2024#, #7/31/2024#)

        Dim text = Preview(f, "btn_preview_report")

        Assert.Contains("Table rpt_closing_inventory_report (1 rows)", text)
        Assert.Contains("CL-9 | 07/07/2024 00:00:00 |", text)
        Assert.Contains("| 6.000 | 9.000", text)
    End Sub

    <Fact>
    Public Sub Closing_inventory_keeps_to_the_items_bought_from_the_suppliers_picked()
        ' Rye is received from North Mill and Oats from South Mill. A July count then holds both
        ' items, Rye 6 and Oats 4.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name) VALUES (31, N'Rye'), (32, N'Oats'); " &
                  "INSERT INTO pu_supplier_master (supplier_name_en) VALUES (N'North Mill'), (N'South Mill'); " &
                  "INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, status, supplier_id) " &
                  "SELECT N'G-' + supplier_name_en, 5, '2024-06-06', 1, N'p', supplier_id FROM pu_supplier_master WHERE supplier_name_en LIKE N'% Mill'; " &
                  "INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, qty) SELECT doc_id, doc_ref, CASE doc_ref WHEN N'G-North Mill' THEN 31 ELSE 32 END, 5 FROM purchase_header WHERE document_type_id = 5; " &
                  "INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, status, supplier_id) VALUES (N'CL-11', 9, '2024-07-07', 1, N'p', 0); " &
                  "INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, qty, net_price) SELECT doc_id, doc_ref, 31, 6, 9 FROM purchase_header WHERE document_type_id = 9; " &
                  "INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, qty, net_price) SELECT doc_id, doc_ref, 32, 4, 9 FROM purchase_header WHERE document_type_id = 9")
        Dim f = OpenPage(624, #7/1/2024#, #7/31/2024#)
        ' what the second Select writes: the suppliers ticked, each followed by a comma
        Find(Of TextBox)(f, "txt_supplier").Text = Pos.Query("SELECT supplier_id FROM pu_supplier_master WHERE supplier_name_en = N'South Mill'").Rows(0)(0).ToString() & ","

        Dim text = Preview(f, "btn_preview_report")

        Assert.Contains("Table rpt_closing_inventory_report (1 rows)", text)
        Assert.Contains("| 32 | Oats |", text)
        Assert.DoesNotContain("Rye", text)
    End Sub

    <Fact>
    Public Sub Goods_received_lists_the_period_s_posted_notes_with_their_lines()
        ' GRN-7 has status p and GRN-8 status o. Only GRN-7 appears, though both fall in the
        ' period.
        Pos.Query("INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, status) VALUES (N'GRN-7', 5, '2024-09-09', 1, N'p'), (N'GRN-8', 5, '2024-09-10', 1, N'o'); " &
                  "INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, qty, buy_price) SELECT doc_id, doc_ref, 1, 4, 2.5 FROM purchase_header WHERE document_type_id = 5")
        Dim f = OpenPage(621, #9/1/2024#, #9/30/2024#)

        Dim text = Preview(f, "btn_preview_report")

        Assert.Contains("Report: rpt_grn_header_by_doc_ref_branch_columns.rpt", text)
        Assert.Contains("Table load_inv_transfere_header_report (1 rows)", text)
        Assert.Contains("| GRN-7 | 09/09/2024 00:00:00 | 1 | Main Branch |", text)
        ' The line's total is qty × price: 4 × 2.5 = 10.
        Assert.Contains("| 4.000 |  | 2.50000 | 10.00000", text)
    End Sub

    <Fact>
    Public Sub Stock_allocation_lists_the_period_s_documents_with_their_lines()
        ' The document has status o and is still listed, unlike the open goods received note
        ' above.
        Pos.Query("INSERT INTO inv_stock_allocation_header (doc_ref, doc_date, branch_master_id, status) VALUES (N'AL-3', '2024-10-10', 1, N'o'); " &
                  "INSERT INTO inv_stock_allocation_details (doc_id, doc_ref, item_master_id, qty, cost) SELECT doc_id, doc_ref, 1, 2, 3 FROM inv_stock_allocation_header")
        Dim f = OpenPage(623, #10/1/2024#, #10/31/2024#)

        Dim text = Preview(f, "btn_preview_report")

        Assert.Contains("Report: rpt_load_inv_stock_allocation_by_doc_ref_report.rpt", text)
        Assert.Contains("Table load_inv_stock_allocation_report (1 rows)", text)
        Assert.Contains("| AL-3 | 10/10/2024 00:00:00 | 1 | Main Branch |", text)
    End Sub

    <Fact>
    Public Sub Drivers_report_lists_the_deliveries_of_the_driver_picked()
        ' Employee 5 is given position 3, which equals the value stored for parameter 31 on branch
        ' 1. City 77 is added only when missing, and address A-77 belongs to it.
        Pos.Query("INSERT INTO hr_employee_master (emp_id, emp_name, active, hr_emp_position_master_id) VALUES (5, N'Driver Dan', 1, 3); " &
                  "INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 31, N'3'); " &
                  "IF NOT EXISTS (SELECT 1 FROM sys_city_master WHERE city_id = 77) INSERT INTO sys_city_master (city_id, city_en_name) VALUES (77, N'Harbour'); " &
                  "INSERT INTO sys_address_master (address_id, city_id, block, mobile) VALUES (N'A-77', 77, N'12', N'555')")
        Order(251, 1, "2024-11-11", amount:=13)
        Pos.Query("UPDATE pos_job_order_master SET address_id = N'A-77' WHERE job_order_id = 251; " &
                  "INSERT INTO pos_delivery_master_orders (emp_id, job_order_id, branch_master_id, shift_branch_master_id) VALUES (5, 251, 1, 1)")
        ' A delivery of another company's branch (9) stays out of All Branches.
        Order(252, 9, "2024-11-11", amount:=14)
        ' Order 252, at branch 9 of company 2, has the same driver and address. It must not appear
        ' with all branches picked.
        Pos.Query("UPDATE pos_job_order_master SET address_id = N'A-77', company_master_id = 2 WHERE job_order_id = 252; " &
                  "INSERT INTO pos_delivery_master_orders (emp_id, job_order_id, branch_master_id, shift_branch_master_id) VALUES (5, 252, 9, 9)")
        Dim f = OpenPage(614, #11/1/2024#, #11/30/2024#)
        Find(Of ComboBox)(f, "cmb_branch_master").SelectedValue = 0
        Find(Of ComboBox)(f, "cmb_driver").SelectedValue = 5

        Dim text = Preview(f, "Button1")

        Assert.Contains("Table driver_report (1 rows)", text)
        Assert.Contains("R-251 |  | 13.000 |  |  | A-77 | 77 | Harbour |", text)
        ' The driver's row carries block 12 from address A-77.
        Assert.Contains("| Driver Dan | 5 | 251 | 1 | 12 |", text)
    End Sub

    <Fact>
    Public Sub Sales_orders_gives_the_lines_in_detail_or_one_row_an_order_in_summary()
        Pos.Query("INSERT INTO sl_customer_master (customer_id, customer_name_en, cr_no) VALUES (N'C-26', N'Laila', N'CR-1')")
        Order(261, 1, "2024-12-12", amount:=10)
        Pos.Query("UPDATE pos_job_order_master SET customer_id = N'C-26' WHERE job_order_id = 261")
        Dim f = OpenPage(603, #12/1/2024#, #12/31/2024#)

        Dim details = Preview(f, "Button6")
        ' The same screen is previewed again with rd_summary checked. This switches the report and
        ' table from the line-level sales_orders to sales_order_summary.
        Find(Of RadioButton)(f, "rd_summary").Checked = True
        Dim summary = Preview(f, "Button6")

        Assert.Contains("Report: rpt_sales_orders.rpt", details)
        Assert.Contains("Table sales_orders (1 rows)", details)
        Assert.Contains("| 261 | Laila | CR-1 | Item of 261 | 10.000 |", details)
        Assert.Contains("Report: rpt_sales_order_summary.rpt", summary)
        Assert.Contains("Table sales_order_summary (1 rows)", summary)
        Assert.Contains("261 | 1 | Take Away | 10.000 |", summary)
    End Sub

    <Fact>
    Public Sub Sales_orders_details_take_the_line_discount_off_the_net_amount()
        Order(262, 1, "2024-12-12", amount:=10)
        ' A line discount of 3 takes the line's 10 down to a net of 7.
        Pos.Query("UPDATE pos_job_order_tran SET line_discount = 3, net_price = 7 WHERE job_order_id = 262")
        Dim f = OpenPage(603, #12/1/2024#, #12/31/2024#)

        Dim details = Preview(f, "Button6")

        Assert.Contains("Table sales_orders (1 rows)", details)
        Assert.Contains("| Item of 262 | 10.000 | 3.000 | 7.000 |", details)
    End Sub

    <Fact>
    Public Sub Sales_orders_keep_to_the_company_and_branch_picked()
        ' SCOPE_IDENTITY returns the id given to the new North branch, which order 264 then uses.
        Dim north = CInt(Pos.Query("INSERT INTO sys_branch_master (company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (1, N'North', N'North'); SELECT SCOPE_IDENTITY()").Rows(0)(0))
        Order(263, 1, "2024-12-12")
        Order(264, north, "2024-12-12")
        ' an order of another company's branch (9)
        Order(265, 9, "2024-12-12")
        ' Order 265 and its line are moved to company 2, so no choice of branch should list it.
        Pos.Query("UPDATE pos_job_order_master SET company_master_id = 2 WHERE job_order_id = 265; UPDATE pos_job_order_tran SET company_master_id = 2 WHERE job_order_id = 265")
        Dim f = OpenPage(603, #12/1/2024#, #12/31/2024#)
        Find(Of ComboBox)(f, "cmb_branch_master").SelectedValue = 1

        Dim details = Preview(f, "Button6")
        Find(Of RadioButton)(f, "rd_summary").Checked = True
        Dim summary = Preview(f, "Button6")
        Find(Of ComboBox)(f, "cmb_branch_master").SelectedValue = 0
        Dim allBranches = Preview(f, "Button6")

        Assert.Contains("Table sales_orders (1 rows)", details)
        Assert.Contains("| Item of 263 |", details)
        Assert.Contains("Table sales_order_summary (1 rows)", summary)
        Assert.Contains("263 | 1 | Take Away |", summary)
        ' All branches gives orders 263 and 264, one row each. Order 265 of company 2 stays out.
        Assert.Contains("Table sales_order_summary (2 rows)", allBranches)
        Assert.DoesNotContain("265 | 9 |", allBranches)
    End Sub

    <Fact>
    Public Sub Item_status_gives_each_item_s_last_count_receipts_sales_and_expected_stock()
        ' A count of 10 is inserted on 28 Feb with factor 1, and a receipt of 5 with factor 2 (10
        ' units) on 5 Mar.
        Pos.Query("IF NOT EXISTS (SELECT 1 FROM inv_item_master WHERE item_master_id = 1) INSERT INTO inv_item_master (item_master_id, item_master_en_name) VALUES (1, N'Burger'); " &
                  "INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, status) VALUES (N'CL-2', 9, '2023-02-28', 1, N'p'), (N'GRN-2', 5, '2023-03-05', 1, N'p'); " &
                  "INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, qty, factor) SELECT doc_id, doc_ref, 1, CASE document_type_id WHEN 9 THEN 10 ELSE 5 END, CASE document_type_id WHEN 9 THEN 1 ELSE 2 END FROM purchase_header WHERE doc_ref IN (N'CL-2', N'GRN-2')")
        Order(271, 1, "2023-03-10")
        ' The period asked for is 15–20 March. The asserted parameters show the screen reporting
        ' the whole month, from 1 to 31 March.
        Dim f = OpenPage(625, #3/15/2023#, #3/20/2023#)

        Dim text = Preview(f, "Button6")

        Assert.Contains("fromdate = 01/Mar/2023", text)
        Assert.Contains("todate = 31/Mar/2023", text)
        Assert.Contains("Table inventory_item_status_report (1 rows)", text)
        ' The row works out to the counted 10, received 5 × 2 = 10, and sold 2 (order 271's qty),
        ' which leaves 10 + 10 − 2 = 18 expected.
        Assert.Contains("| 10.000 | 10.000 | 2.000 | 18.000", text)
    End Sub

    <Fact>
    Public Sub Purchase_invoices_lists_the_period_s_invoices_with_their_lines()
        ' An invoice of type 7 from Fresh Farms is inserted with a line of 5 at 2 and a net of 10.
        Pos.Query("INSERT INTO pu_supplier_master (supplier_name_en) VALUES (N'Fresh Farms'); " &
                  "INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, status, supplier_id) SELECT N'INV-4', 7, '2022-05-05', 1, N'p', supplier_id FROM pu_supplier_master WHERE supplier_name_en = N'Fresh Farms'; " &
                  "INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, qty, buy_price, net_price) SELECT doc_id, doc_ref, 1, 5, 2, 10 FROM purchase_header WHERE doc_ref = N'INV-4'")
        Dim f = OpenPage(619, #5/1/2022#, #5/31/2022#)

        Dim text = Preview(f, "btn_preview_report")

        Assert.Contains("Report: rpt_purchase_header_report.rpt", text)
        Assert.Contains("Table purchase_header_report (1 rows)", text)
        Assert.Contains("| INV-4 | 05/05/2022 00:00:00 | 1 | Main Branch |", text)
        Assert.Contains("| Fresh Farms |", text)
        Assert.Contains("| 5.000 | 2.00000 |  | 10.000", text)
    End Sub

    <Fact>
    Public Sub Purchase_requests_lists_the_posted_requests_of_the_period_for_all_branches()
        ' PR-5 is posted and PR-6 open. Both have a line of 3 with factor 2, and only PR-5 is
        ' listed.
        Pos.Query("INSERT INTO inv_transfere_header (doc_ref, document_type_id, doc_date, status, branch_master_id) VALUES (N'PR-5', 1, '2022-06-06', N'p', 1), (N'PR-6', 1, '2022-06-07', N'o', 1); " &
                  "INSERT INTO inv_transfere_details (doc_id, doc_ref, item_master_id, qty, factor) SELECT doc_id, doc_ref, 1, 3, 2 FROM inv_transfere_header WHERE doc_ref IN (N'PR-5', N'PR-6')")
        Dim f = OpenPage(617, #6/1/2022#, #6/30/2022#)

        Dim text = Preview(f, "btn_preview_report")

        Assert.Contains("Table load_inv_pr_report (1 rows)", text)
        Assert.Contains("| PR-5 | 06/06/2022 00:00:00 |", text)
        ' The listed line shows factor 2, qty 3 and their product 6.
        Assert.Contains("| 2.000 | 3.000 | 6.000 |", text)
        ' The screen sets the period after giving the viewer its report: shown again, the viewer shows it.
        Dim viewer As Object = Find(Of Control)(Application.OpenForms.OfType(Of MelriLio.frm_rpt_view)().Last(), "CrystalReportViewer1")
        viewer.RefreshReport()
        Assert.Matches("fromdate = [^\r\n]*2022", viewer.Controls(0).Text)
    End Sub

    <Fact>
    Public Sub Goods_received_by_supplier_keeps_to_the_suppliers_picked()
        Pos.Query("IF NOT EXISTS (SELECT 1 FROM inv_unit_master WHERE unit_master_id = 1) INSERT INTO inv_unit_master (unit_master_id, unit_master_en_name) VALUES (1, N'Piece'); " &
                  "IF NOT EXISTS (SELECT 1 FROM inv_item_master WHERE item_master_id = 1) INSERT INTO inv_item_master (item_master_id, item_master_en_name) VALUES (1, N'Burger'); " &
                  "UPDATE inv_item_master SET unit_master_id = 1 WHERE item_master_id = 1; " &
                  "INSERT INTO inventory_master (inventory_master_name, branch_master_id, company_master_id) VALUES (N'Main Store', 1, 1); " &
                  "INSERT INTO pu_supplier_master (supplier_name_en) VALUES (N'North Mill'), (N'South Mill'); " &
                  "INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, inventory_master_id, status, supplier_id, emp_id) " &
                  "SELECT N'G-' + supplier_name_en, 5, '2022-07-07', 1, (SELECT MAX(inventory_master_id) FROM inventory_master), N'p', supplier_id, 1 FROM pu_supplier_master WHERE supplier_name_en LIKE N'% Mill'; " &
                  "INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, unit_master_id, qty, buy_price) SELECT doc_id, doc_ref, 1, 1, 8, 1.5 FROM purchase_header WHERE doc_ref LIKE N'G-%'")
        ' Page 620 is opened without OpenPage because its period boxes are named dt_fromdate and
        ' dt_todate. Its sys_pages row is looked up by id alone.
        Dim name = CStr(Pos.Query("SELECT form_name FROM sys_pages WHERE page_id = 620").Rows(0)(0))
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & name), Form)
        f.Show()
        Find(Of DateTimePicker)(f, "dt_fromdate").Value = #7/1/2022#
        Find(Of DateTimePicker)(f, "dt_todate").Value = #7/31/2022#
        ' what the supplier picker writes: the ids ticked, each followed by a comma
        Find(Of TextBox)(f, "txt_supplier").Text = Pos.Query("SELECT supplier_id FROM pu_supplier_master WHERE supplier_name_en = N'South Mill'").Rows(0)(0).ToString() & ","

        Dim text = Preview(f, "btn_preview_report")

        Assert.Contains("Report: rpt_purchase_grn_report.rpt", text)
        Assert.Contains("Table goods_receipt_note_report (1 rows)", text)
        Assert.Contains("| G-South Mill | 07/07/2022 00:00:00 | South Mill |", text)
    End Sub

    <Fact>
    Public Sub Stock_transfers_lists_the_period_s_posted_transfers_with_their_lines()
        ' TR-1 has status p and TR-2 status o. Only TR-1 is expected in the August period.
        Pos.Query("INSERT INTO inv_transfere_header (doc_ref, document_type_id, doc_date, status, branch_master_id) VALUES (N'TR-1', 10, '2022-08-08', N'p', 1), (N'TR-2', 10, '2022-08-09', N'o', 1); " &
                  "INSERT INTO inv_transfere_details (doc_id, doc_ref, item_master_id, qty, factor) SELECT doc_id, doc_ref, 1, 4, 1 FROM inv_transfere_header WHERE doc_ref LIKE N'TR-%'")
        Dim f = OpenPage(622, #8/1/2022#, #8/31/2022#)

        Dim text = Preview(f, "btn_preview_report")

        Assert.Contains("Report: rpt_inv_transfere_header_by_doc_ref_branch_columns.rpt", text)
        Assert.Contains("Table load_inv_transfere_header_report (1 rows)", text)
        Assert.Contains("| TR-1 | 08/08/2022 00:00:00 |", text)
    End Sub

    <Fact>
    Public Sub Purchases_lists_the_branch_s_posted_documents_of_the_period_with_their_items()
        ' The price-list row gives barcode 1 the code B-1, which the report prints next to the
        ' item.
        Pos.Query("IF NOT EXISTS (SELECT 1 FROM inv_item_master WHERE item_master_id = 1) INSERT INTO inv_item_master (item_master_id, item_master_en_name) VALUES (1, N'Burger'); " &
                  "INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, barcode) VALUES (1, 1, N'B-1'); " &
                  "INSERT INTO pu_supplier_master (supplier_name_en) VALUES (N'East Farm'); " &
                  "INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, status, supplier_id) SELECT N'P-1', 7, '2022-09-09', 1, N'p', supplier_id FROM pu_supplier_master WHERE supplier_name_en = N'East Farm'; " &
                  "INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, barcode_master_id, qty, buy_price) SELECT doc_id, doc_ref, 1, 1, 3, 4 FROM purchase_header WHERE doc_ref = N'P-1'")
        Dim f = OpenPage(618, #9/1/2022#, #9/30/2022#)
        Find(Of ComboBox)(f, "cmb_branch_master").SelectedValue = 1

        Dim text = Preview(f, "btn_preview_report")

        Assert.Contains("Table load_inv_pr_report (1 rows)", text)
        Assert.Contains("East Farm | P-1 |", text)
        Assert.Contains("| Burger | B-1 | 3.000 |", text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer stops before any form is disposed, so no tick runs over disposed boxes.
        Watch.Stop()
        ' The screens and previews this test opened go, so that no later test finds them open.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not Before.Contains(x) AndAlso Not TypeOf x Is MelriLio.frm_new_main AndAlso Not TypeOf x Is MelriLio.frmsplash).ToList()
            f.Dispose()
        Next
        ' Pos is disposed last, after the forms that used it are gone.
        Pos.Dispose()
    End Sub
End Class
