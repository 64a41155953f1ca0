' Back office, day end and drawers: each screen opened as frm_backoffice opens a page (by
' its sys_pages.form_name, from the POS assembly) or by the caller that opens it in code, behind the
' licence check (PosBehindLicence); filled and its buttons pressed as a user would; then what the
' database holds and what the screen said or built (the Z report's HTML).

Public Class DayEndTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's own message boxes (frmmessage), each answered yes or ok.</summary>
    Private ReadOnly Said As New List(Of String)
    Private ReadOnly Boxes As New Timer With {.Interval = 100}
    Private ReadOnly Today As String = Format(Now, "dd/MMM/yyyy")

    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   ' A box shows its Yes or Ok button in its Load: a click before that is lost. A box still
                                   ' open a second after its answer is answered again; its text is noted once. Close Day's
                                   ' mail thread shows its box from that thread: the click goes there (from here it can hang
                                   ' the run), and the forms list, which may change while it is read, is read on the next tick.
                                   Try
                                       For Each f In Application.OpenForms.OfType(Of MelriLio.frmmessage)().Where(Function(x) x.Visible AndAlso (x.yes.Visible OrElse x.ok.Visible) AndAlso (x.Tag Is Nothing OrElse Now > CDate(x.Tag))).ToList()
                                           Dim first = f.Tag Is Nothing
                                           f.Tag = Now.AddSeconds(1)
                                           f.BeginInvoke(Sub()
                                                             SyncLock Said
                                                                 If first Then Said.Add(f.LinkLabel1.Text)
                                                             End SyncLock
                                                             If f.yes.Visible Then f.yes.PerformClick() Else f.ok.PerformClick()
                                                         End Sub)
                                       Next
                                   Catch ex As InvalidOperationException
                                   End Try
                               End Sub
        Boxes.Start()
        ' The branch's open day (shift 1, today) with the admin's drawer 1, closed, in which one
        ' order of 12.500 was paid in cash.
        Pos.Query("INSERT INTO pos_shift_master (pos_shift_id, pos_shift_date, status, branch_master_id, company_master_id, emp_id, sys_pos_id, pos_shift_time) VALUES (1, CONVERT(datetime, @p0), 1, 1, 1, 1, 1, GETDATE());" &
                  "INSERT INTO pos_open_drawer_master (open_drawer_master_id, pos_shift_id, emp_id, sys_pos_id, status, open_time, close_time, sales_date, branch_master_id, company_master_id) VALUES (1, 1, 1, 1, 0, GETDATE(), GETDATE(), CONVERT(datetime, @p0), 1, 1);" &
                  "INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, job_order_ref, pos_shift_id, job_order_mode_id, job_order_amt, emp_id, paid_status, sales_date, open_drawer_master_id, stamp) VALUES (1, 1, 1, N'1-1-1', 1, 1, 12.5, 1, 1, CONVERT(datetime, @p0), 1, GETDATE());" &
                  "INSERT INTO pos_job_order_payment (job_payment_id, job_order_id, net_amt, pos_shift_id, emp_id, branch_payment_type_id, open_drawer_master_id, branch_master_id, company_master_id, drawer_branch_master_id, sys_pos_id, sales_date, stamp_date) VALUES (1, 1, 12.5, 1, 1, 1, 1, 1, 1, 1, 1, CONVERT(datetime, @p0), GETDATE())", Today)
    End Sub

    ''' <summary>The page's form, created by its sys_pages.form_name as frm_backoffice creates it, and shown.</summary>
    Private Function Open(Of T As Form)(page_id As Integer) As T
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE page_id = @p0 AND parent_page_id = 6", page_id).Rows(0)(0)
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), T)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Picks, in the next finder (pop_find), the row whose column holds value.</summary>
    Private Shared Sub PickInFinder(column As String, value As Object)
        WhenOpen(Function(x) TypeOf x Is MelriLio.pop_find,
                 Sub(x)
                     Dim p = DirectCast(x, MelriLio.pop_find)
                     ' Searched for first, as a user types it; picked once the search has shown it.
                     If p.TXTFIND.Text <> value.ToString() Then p.TXTFIND.Text = value.ToString() : PickInFinder(column, value) : Return
                     Dim row = p.DataGridView1.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(column).Value) = value.ToString())
                     If row Is Nothing Then PickInFinder(column, value) : Return
                     p.DataGridView1.CurrentCell = row.Cells(column)
                     row.Selected = True
                     ' Select is clicked through its Click event: under Mono the button reports
                     ' CanSelect False in this dialog, and PerformClick then does nothing.
                     GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.btn_select, {EventArgs.Empty})
                 End Sub)
    End Sub

    ''' <summary>Lets the modal loops and timers run until cond holds (at most 30 s).</summary>
    Private Shared Sub WaitFor(cond As Func(Of Boolean))
        Dim t = Now.AddSeconds(30)
        While Not cond() AndAlso Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub Close_day_closes_the_open_day_resets_the_order_numbers_and_shows_prints_and_mails_the_Z_report()
        ' The branch prints the day end at closing (parameter 30), reloaded as the splash loads it,
        ' and mails its reports to one receiver (parameter 38, encrypted as the mail settings keep it).
        Dim drop = IO.Path.Combine(IO.Path.GetTempPath(), "dayend-mail-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("MAXMAIL_DROP", drop)
        Dim settings = Type.GetType("MaxSecurity.MySecurity, MaxSecurity").GetMethod("Crypt").Invoke(Nothing, {"pos;x;localhost;25;False;True;x;manager@example.com"})
        Pos.Query("INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 30, N'1'), (1, 1, 38, @p0);" &
                  "INSERT INTO sys_document_type_codes (branch_master_id, document_type_id, doc_code) VALUES (1, 11, 57)", settings)
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        Dim f = Open(Of MelriLio.frm_closing_day)(500)
        f.btn_ok.PerformClick()
        WaitFor(Function() Said.Contains("Day Closed Successfully") AndAlso Said.Contains("Mail Sent Successfuly"))

        Assert.Contains("Day Closed Successfully", Said)
        Assert.Equal(0, Pos.Query("SELECT status FROM pos_shift_master WHERE pos_shift_id = 1").Rows(0)(0))
        Assert.False(IsDBNull(Pos.Query("SELECT closing_time FROM pos_shift_master WHERE pos_shift_id = 1").Rows(0)(0)))
        Assert.Equal(1, Pos.Query("SELECT doc_code FROM sys_document_type_codes WHERE branch_master_id = 1 AND document_type_id = 11").Rows(0)(0))
        ' The Z report of the day, built from the z_* procedures.
        Dim z = Application.OpenForms.OfType(Of MelriLio.frm_browse_zreport)().Single()
        Dim html = z.ClosedReport.GetHTML()
        Assert.Contains("Closing Day Report", html)
        Assert.Contains("For Period  " & Today, html)
        Assert.Contains("12.500", html)
        ' Printed through the browser control once its page has loaded; under Mono the control has no
        ' engine and loads nothing, so nothing prints and no box shows. The report it was given is kept.
        Dim before = Said.Count
        z.ToolStripButton2.PerformClick()
        Assert.Equal(before, Said.Count)
        Assert.Contains("Closing Day Report", z.ClosedReport.PrintedHTML)
        ' Mailed from the Z report screen: the HTML report as the attachment.
        z.btn_find_record.PerformClick()
        WaitFor(Function() Said.Contains("Email Sent successfully"))
        z.Close()
        ' The day's sales report (at the close) and the Z report (its Send E-Mail), mailed through
        ' the maxmail stand-in.
        Assert.Contains("Mail Sent Successfuly", Said)
        Assert.Contains("Email Sent successfully", Said)
        Dim emls = IO.Directory.GetFiles(drop, "*.eml").Select(Function(x) IO.File.ReadAllText(x)).ToList()
        Assert.Equal(2, emls.Count)
        Assert.All(emls, Sub(m) Assert.Contains("manager@example.com", m))
        Assert.Single(emls, Function(m) m.Contains("[Sales]"))
        Assert.Single(emls, Function(m) m.Contains("report.html"))
    End Sub

    <Fact>
    Public Sub Close_day_that_the_database_fails_is_not_reported_closed()
        ' The server fails the close: its procedure is gone.
        Pos.Query("DROP PROCEDURE close_pos_shift_master")
        Dim f = Open(Of MelriLio.frm_closing_day)(500)
        f.btn_ok.PerformClick()
        f.Close()
        Assert.NotEmpty(Said)
        Assert.DoesNotContain("Day Closed Successfully", Said)
    End Sub

    <Fact>
    Public Sub Z_report_keeps_its_sales_summary_with_the_cash_report_section_turned_off()
        ' The branch's report settings (parameter 56) as the settings screen keeps them: the cash report off.
        Pos.Query("DELETE FROM sys_parameter_value WHERE sys_parameter_id = 56;" &
                  "INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 56, N'<cls_x_z_report_settings><Display_Day_Cash_Report>false</Display_Day_Cash_Report></cls_x_z_report_settings>')")
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        Dim html = New MelriLio.cls_new_day_end(1, Today, Today, New ToolStripProgressBar).GetHTML()
        Assert.Contains("<caption>Sales Summary</caption>", html)
        Assert.Empty(Said)
    End Sub

    <Fact>
    Public Sub Close_day_is_refused_while_a_drawer_with_orders_is_open_and_when_no_day_is_open()
        Pos.Query("UPDATE pos_open_drawer_master SET status = 1")
        Dim listed = -1
        Dim dayShown = ""
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_opened_drawers,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_opened_drawers)
                     listed = d.DataGridView1.Rows.Count
                     dayShown = d.txt_system_date.Text
                     d.Button1.PerformClick()
                     d.Button2.PerformClick()
                 End Sub)
        Dim f = Open(Of MelriLio.frm_closing_day)(500)
        f.btn_ok.PerformClick()
        Assert.Equal(1, listed)
        ' the drawers dialog shows the day being closed
        Assert.Equal(Today, dayShown)
        Assert.Contains("You can not close the day cause you have some drawers stil open,please close opened drawer.", Said)
        Assert.Equal(1, Pos.Query("SELECT status FROM pos_shift_master WHERE pos_shift_id = 1").Rows(0)(0))
        ' No open day at all.
        Pos.Query("UPDATE pos_shift_master SET status = 0")
        f.btn_ok.PerformClick()
        Assert.Contains("Sorry, you does not have open day to close !", Said)
        f.Close()
    End Sub

    <Fact>
    Public Sub Drawers_of_a_period_are_listed_with_their_X_reports_and_a_drawer_moves_to_another_day()
        Pos.Query("INSERT INTO pos_shift_master (pos_shift_id, pos_shift_date, status, branch_master_id, company_master_id) VALUES (2, CONVERT(datetime, @p0), 1, 1, 1)", Today)
        Dim f = Open(Of MelriLio.frm_user_drawer_report)(501)
        f.dt_from.Value = Now.Date
        f.dt_to.Value = Now.Date
        f.Button6.PerformClick()
        Dim x = Application.OpenForms.OfType(Of MelriLio.frm_browse_xreport)().Single()
        Assert.Equal(1, x.DataGridView1.Rows.Count)
        x.DataGridView1.Rows(0).Selected = True
        x.DataGridView1.CurrentCell = x.DataGridView1.Rows(0).Cells("open_drawer_master_id")
        ' The drawer's X report: Preview (the browser's print preview, which Mono lacks: the error
        ' shown) and Print (through the browser: the code's own message). The HTML
        ' they show is read back from the report class, for the drawer and branch of the row.
        x.ToolStripButton1.PerformClick()
        x.ToolStripButton2.PerformClick()
        WaitFor(Function() Said.Count > 1)
        Assert.Contains("The method or operation is not implemented.", Said(0))
        Assert.Equal("The method or operation is not implemented.", Said(1))
        Dim html = New MelriLio.cls_new_shift_report().GetHTML(1, 1, CStr(x.DataGridView1.Rows(0).Cells("branch_master_en_name").Value))
        Assert.Contains("Shift End Report", html)
        Assert.Contains("<td Class='payment_mode_summary_head'> Cash </td><td Class='payment_mode_summary_value'> 12.500 </td>", html)
        ' The drawer moved to day 2, its payments with it.
        PickInFinder("pos_shift_id", 2)
        x.btn_update_record.PerformClick()
        Assert.Equal(2, Pos.Query("SELECT pos_shift_id FROM pos_open_drawer_master WHERE open_drawer_master_id = 1").Rows(0)(0))
        Assert.Equal(2, Pos.Query("SELECT pos_shift_id FROM pos_job_order_payment WHERE job_payment_id = 1").Rows(0)(0))
        x.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub Drawers_of_a_period_keep_to_the_drawer_picked()
        Pos.Query("INSERT INTO pos_open_drawer_master (open_drawer_master_id, pos_shift_id, emp_id, sys_pos_id, status, open_time, sales_date, branch_master_id, company_master_id) VALUES (2, 1, 1, 1, 1, GETDATE(), CONVERT(datetime, @p0), 1, 1)", Today)
        Dim f = Open(Of MelriLio.frm_user_drawer_report)(501)
        f.dt_from.Value = Now.Date
        f.dt_to.Value = Now.Date
        PickInFinder("open_drawer_master_id", 2)
        f.Button4.PerformClick()
        f.Button6.PerformClick()
        Dim x = Application.OpenForms.OfType(Of MelriLio.frm_browse_xreport)().Single()
        Dim listed = x.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("open_drawer_master_id").Value)).ToArray()
        x.Close()
        f.Close()
        Assert.Equal({2}, listed)
    End Sub

    <Fact>
    Public Sub Receipts_of_a_drawer_are_listed_and_one_is_printed_again_on_the_cashier_printer()
        ' The terminal's cashier printer (parameter 17), a CUPS queue that Mono knows, reloaded as the
        ' splash loads it; the PrintUI stand-in (rundll32 on PATH) makes it the default, and the
        ' report stand-in spools the print as text.
        Dim spool = IO.Path.Combine(IO.Path.GetTempPath(), "dayend-spool-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("REPORT_SPOOL", spool)
        Dim printui = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(DayEndTests).Assembly.Location), "..", "..", "..", "..", "..", "stubs", "PrintUI", "bin", "Debug", "net48"))
        If Not Environment.GetEnvironmentVariable("PATH").Contains(printui) Then Environment.SetEnvironmentVariable("PATH", printui & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Using cashier As New CupsPrinter
            For Each name As String In Drawing.Printing.PrinterSettings.InstalledPrinters
            Next
            Pos.Query("DELETE FROM sys_pos_parameter_value WHERE sys_parameter_id = 17;" &
                      "INSERT INTO sys_pos_parameter_value (sys_pos_id, branch_master_id, company_master_id, sys_parameter_id, value) VALUES (1, 1, 1, 17, @p0)", cashier.Name)
            MelriLio.My.MyProject.Forms.frmsplash.get_sys_pos_parameter_value(1)
            Dim f = Open(Of MelriLio.frm_user_drawer_report)(501)
            f.dt_from.Value = Now.Date
            f.dt_to.Value = Now.Date
            f.Button6.PerformClick()
            Dim x = Application.OpenForms.OfType(Of MelriLio.frm_browse_xreport)().Single()
            x.DataGridView1.Rows(0).Selected = True
            x.btn_find_record.PerformClick()
            Dim r = Application.OpenForms.OfType(Of MelriLio.frm_browse_cashier_receipt)().Single()
            Assert.Equal(1, r.dg_orders.Rows.Count)
            Assert.Equal(12.5D, CDec(r.dg_orders.Rows(0).Cells("net").Value))
            r.dg_orders.CurrentCell = r.dg_orders.Rows(0).Cells("job_order_id")
            r.dg_orders.Rows(0).Selected = True
            r.Button2.PerformClick()
            Dim printed = IO.Path.Combine(spool, cashier.Name & ".txt")
            ' The PrintUI stand-in runs apart (Shell does not wait): its file can be there before its text.
            WaitFor(Function() IO.File.Exists(printed) AndAlso IO.File.Exists(IO.Path.Combine(spool, ".default-printer")) AndAlso IO.File.ReadAllText(IO.Path.Combine(spool, ".default-printer")) <> "")
            r.Close()
            x.Close()
            f.Close()
            Assert.Empty(Said)
            Assert.Equal(cashier.Name, IO.File.ReadAllText(IO.Path.Combine(spool, ".default-printer")))
            Dim text = IO.File.ReadAllText(printed)
            Assert.Contains("header = Print Paid Receipt", text)
            Assert.Contains("1-1-1", text)
        End Using
    End Sub

    <Fact>
    Public Sub Re_declare_counts_the_chosen_closed_drawer_again()
        Dim f = Open(Of MelriLio.frm_re_declare_drawer)(502)
        PickInFinder("open_drawer_master_id", 1)
        f.btn_ok.PerformClick()
        Dim c = Application.OpenForms.OfType(Of MelriLio.frm_closing_drawer)().Single()
        Assert.Equal({1, 1, 1}, {c.open_drawer_master_id, c.pos_shift_id, c.emp_id})
        ' Counted again: 12 in cash (12.500 taken), saved; the drawer's closing count and summary follow.
        WaitFor(Function() c.dg_payment_types.Rows.Count > 0)
        c.dg_payment_types.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("branch_payment_type_en_name").Value) = "Cash").Cells("payment_type_qty").Value = 12D
        c.Button2.PerformClick()
        Assert.Empty(Said)
        Assert.Equal(12D, CDec(Pos.Query("SELECT payment_type_value FROM pos_open_drawer_summary_payment_type WHERE open_drawer_master_id = 1 AND branch_payment_type_id = 1 AND value_type = 'c'").Rows(0)(0)))
        Dim summary = Pos.Query("SELECT cash_sales, declare_cash FROM pos_drawer_summary WHERE open_drawer_master_id = 1").Rows.Cast(Of DataRow).Single()
        Assert.Equal({12.5D, 12D}, summary.ItemArray.Select(Function(v) CDec(v)).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Re_declare_counts_the_VAT_and_service_of_an_order_paid_in_two_rows_once()
        ' Order 1 (1.500 VAT, 1.000 service) paid 10.000 in cash and 2.500 by card.
        Pos.Query("UPDATE pos_job_order_master SET vat_amt = 1.5, job_order_service_charge = 1; UPDATE pos_job_order_payment SET net_amt = 10;" &
                  "INSERT INTO pos_job_order_payment (job_payment_id, job_order_id, net_amt, pos_shift_id, emp_id, branch_payment_type_id, open_drawer_master_id, branch_master_id, company_master_id, drawer_branch_master_id, sys_pos_id) VALUES (2, 1, 2.5, 1, 1, 2, 1, 1, 1, 1, 1)")
        Dim f = Open(Of MelriLio.frm_re_declare_drawer)(502)
        PickInFinder("open_drawer_master_id", 1)
        f.btn_ok.PerformClick()
        Dim c = Application.OpenForms.OfType(Of MelriLio.frm_closing_drawer)().Single()
        WaitFor(Function() c.dg_payment_types.Rows.Count > 0)
        c.Button2.PerformClick()
        f.Close()
        Dim summary = Pos.Query("SELECT total_vat_amt, total_service_charge FROM pos_drawer_summary WHERE open_drawer_master_id = 1").Rows(0)
        Assert.Equal({1.5D, 1D}, summary.ItemArray.Select(Function(v) CDec(v)).ToArray())
    End Sub

    <Fact>
    Public Sub Bank_deposit_is_kept_per_day_and_branch()
        Dim f = Open(Of MelriLio.frm_pos_deposit_amount)(503)
        PickInFinder("pos_shift_id", 1)
        f.Button2.PerformClick()
        Assert.Equal("1", f.txt_to_shift_id.Text)
        f.TextBox1.Text = "250.5"
        f.Button1.PerformClick()
        Assert.Contains("Record Updated", Said)
        Assert.Equal(250.5D, CDec(Pos.Query("SELECT deposit_amount FROM pos_deposit_amount WHERE pos_shift_id = 1 AND branch_master_id = 1").Rows(0)(0)))
        ' Chosen again, the day shows the amount kept.
        f.TextBox1.Text = "0"
        PickInFinder("pos_shift_id", 1)
        f.Button2.PerformClick()
        Assert.Equal(250.5D, CDec(f.TextBox1.Text))
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
