' Schema and seeds on a new install, behind the licence check (PosTill): the HQ screens
' with the tasks they tick by default, Promotions' Add Items as the POS then prices the items, and
' the POS screen's menu groups with branch 1's seeded menu type (parameter 24, set by no test here).
' A branch is a second database on the same SQL Server stand-in, a copy of the head office's, as in
' ToolsScreensTests. The menu: group "Sandwiches" with "Falafel wrap" (10.000) and "Mint tea" (4.000).
Imports System.Data.SqlClient

''' <summary>
''' Drives the application's own forms against a SQL Server database and checks the rows that
''' back-office pages, branch transfers and the POS screen read or write. Helpers open a back-office
''' form by the page name stored in sys_pages, copy the head-office database into a second database
''' registered as branch 2, query either side, and flatten tables into pipe-joined strings so rows
''' compare as string arrays. Each test seeds rows with Pos.Query, creates the branch only after the
''' head-office rows it should already hold, then clicks buttons and compares the result rows with
''' expected strings. Messages, kept by the base class, is asserted after each action and cleared
''' once checked, so a later assertion sees only new text.
''' </summary>
Public Class SchemaSeedsTests
    Inherits PosTill
    Implements IDisposable

    ''' <summary>
    ''' Snapshot of the forms already open when this instance is built. VB runs field initializers
    ''' after the base constructor, so forms the base opened are counted here too. DisposeAll
    ''' disposes only forms missing from this list.
    ''' </summary>
    Private ReadOnly Before As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()

    ''' <summary>A back-office page's form, by its sys_pages.form_name, as frm_backoffice opens it.</summary>
    Private Function OpenPage(formName As String) As Form
        ' The parameterised lookup returns the name as stored in sys_pages and doubles as an
        ' existence check: with no matching row, Rows(0) throws before any form is made.
        Dim name = CStr(Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = @p0", formName).Rows(0)(0))
        ' The type name is the namespace prefix plus the stored name, looked up in the assembly
        ' that holds frmsplash. If no such type exists, CreateInstance returns Nothing and the
        ' Show below fails.
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & name), Form)
        f.Show()
        ' Lets the messages queued by Show, including the form's Load, run before the caller
        ' touches its controls.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Update or Download Branches, its tasks as the screen ticks them, over a period that ends in the next minute, started runs times.</summary>
    Private Function RunOverPeriod(formName As String, runs As Integer) As Form
        Dim f = OpenPage(formName)
        ' The period's end is one minute ahead so that rows stamped with getdate() earlier in the
        ' test fall inside it. The start stays at whatever the form sets.
        Find(Of DateTimePicker)(f, "dtto").Value = Now.AddMinutes(1)
        ' With runs = 2, the second click repeats the same period over data the first already
        ' sent, so the tests can check that nothing is doubled.
        For i = 1 To runs
            Find(Of Button)(f, "Button4").PerformClick()
        Next
        Return f
    End Function

    ''' <summary>Branch 2 ("Second"): a copy of the head office's database, known to the head office with its connection string.</summary>
    Private Function Branch() As String
        ' The branch database is named after the head office's, e.g. "pos" becomes "pos_b2".
        Dim db = Pos.Database & "_b2"
        ' FORMAT, INIT overwrite the backup file on each call, and REPLACE overwrites a branch
        ' database left by an earlier test. The branch holds head-office data only as of this
        ' moment, so rows inserted afterwards reach it only through Update Branches.
        Pos.Query("BACKUP DATABASE " & Pos.Database & " TO DISK = 'branch_seed.bak' WITH FORMAT, INIT; RESTORE DATABASE " & db & " FROM DISK = 'branch_seed.bak' WITH REPLACE")
        ' IDENTITY_INSERT lets the row take id 2, which the tests rely on. The row and its options
        ' are written at the head office after the copy, so the branch's own database starts
        ' without branch 2. The options row carries the branch's connection string as @p0.
        Pos.Query("SET IDENTITY_INSERT sys_branch_master ON; INSERT INTO sys_branch_master (branch_master_id, company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (2, 1, N'Second', N'Second'); SET IDENTITY_INSERT sys_branch_master OFF; " &
                  "INSERT INTO sys_branch_master_options (branch_master_id, con_string, connect_hq) VALUES (2, @p0, 1)", Pos.Sql.ConnectionString(db))
        Return db
    End Function

    ''' <summary>
    ''' Runs SQL directly on the branch database over its own connection rather than through Pos.
    ''' Batches with no result set, as in the first test, give an empty array.
    ''' </summary>
    Private Function OnBranch(db As String, text As String) As String()
        Using cn As New SqlConnection(Pos.Sql.ConnectionString(db))
            cn.Open()
            Dim t As New DataTable
            ' ExecuteReader runs the whole batch, and Load takes the rows it returns. The Using
            ' block closes the connection once the rows are flattened.
            t.Load(New SqlCommand(text, cn).ExecuteReader())
            Return Rows(t)
        End Using
    End Function

    ''' <summary>Each row as its values joined by "|" (decimals as 0.000).</summary>
    Private Shared Function Rows(t As DataTable) As String()
        ' Decimals use invariant culture with three places, so expectations such as "9.000" depend
        ' on neither the column's scale nor the machine's culture. DBNull becomes an empty string,
        ' and any other value goes through CStr. Example: the row (5, 2, -1.5D, 1, 1) gives
        ' "5|2|-1.500|1|1".
        Return t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.000", Globalization.CultureInfo.InvariantCulture), CStr(If(IsDBNull(v), "", v)))))).ToArray()
    End Function

    ''' <summary>
    ''' The menu as a new install's user makes it: the group "Sandwiches" saved on Menu Groups under
    ''' the parent it offers, the seeded root that parameter 14 names, and the items of Menu filed
    ''' under the group, in the seeded unit 1 as the Items page files them. The cashier logs in again.
    ''' </summary>
    Private Sub Menu()
        ' The group is saved through the Menu Groups page, so its specifications_id is whatever
        ' the page assigns. The SQL below looks it up by name.
        Dim f = DirectCast(OpenPage("frm_menu_category"), MelriLio.frm_menu_category)
        f.txt_specific_name.Text = "Sandwiches"
        f.ToolStripButton2.PerformClick()
        f.Close()
        ' Exactly one message, the page's insert confirmation. Clearing it keeps later assertions
        ' on Messages meaningful.
        Assert.Equal({"Successfully inserted record"}, Messages)
        Messages.Clear()
        ' The specifications insert pairs every row of inv_item_master with the group, so it
        ' relies on items 101 and 102 being the only items at this point. Prices go into price
        ' list 1 as 10 and 4, in unit 1 with factor 1. The last statement sets parameter 27 to "1"
        ' for till 1 of branch 1.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, tax_group_id, vat_mode) VALUES (101, N'Falafel wrap', N'Falafel wrap', 1, 0, 0), (102, N'Mint tea', N'Mint tea', 1, 0, 0);
            INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) SELECT item_master_id, (SELECT specifications_id FROM inv_specifications_master WHERE specifications_en_name = N'Sandwiches') FROM inv_item_master;
            INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor) VALUES (1, 101, N'6001', N'', 1, 1), (2, 102, N'6002', N'', 1, 1);
            INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, price_list_master_id, barcode, unit_master_id, factor, sales_price, net_price) VALUES (101, 1, 1, N'6001', 1, 1, 10, 10), (102, 2, 1, N'6002', 1, 1, 4, 4);
            INSERT INTO sys_pos_parameter_value (sys_pos_id, branch_master_id, company_master_id, sys_parameter_id, value) VALUES (1, 1, 1, 27, N'1');")
        ' The handler must be registered before Login runs, since the login form appears during
        ' that call. It enters the base's password and presses OK.
        WhenOpen(Function(l) TypeOf l Is MelriLio.frm_login, Sub(l)
                                                                Find(Of TextBox)(l, "txt_password").Text = PosBehindLicence.Password
                                                                Find(Of Button)(l, "btn_ok").PerformClick()
                                                            End Sub)
        MelriLio.My.MyProject.Forms.frmsplash.Login()
    End Sub

    ''' <summary>The rows (DataRow) of a button grid (pos_menu_button) of the POS screen.</summary>
    Private Shared Function Buttons(grid As Control) As IEnumerable(Of DataRow)
        ' The grid's type is not known at compile time, so Items is read by reflection and each
        ' item's Item_Data is read late-bound. Items with no Item_Data carry no row and are
        ' skipped.
        Dim items = CType(grid.GetType().GetProperty("Items").GetValue(grid), IEnumerable).Cast(Of Object)()
        Return items.Where(Function(i) i.Item_Data IsNot Nothing).Select(Function(i) CType(i.Item_Data, DataRow)).ToList()
    End Function

    ''' <summary>A mouse click on the button of a button grid whose row fits.</summary>
    Private Shared Sub Press(grid As Control, fits As Func(Of DataRow, Boolean))
        Dim items = CType(grid.GetType().GetProperty("Items").GetValue(grid), IEnumerable).Cast(Of Object)()
        ' First throws if no button's row fits, so a missing group or item fails the test at once.
        Dim r As Drawing.Rectangle = items.First(Function(i) i.Item_Data IsNot Nothing AndAlso fits(CType(i.Item_Data, DataRow))).Rec
        ' OnMouseDown is protected on Control, so it is invoked by reflection with a left click 2
        ' pixels inside the button's top-left corner. A button at (10, 40) is clicked at (12, 42).
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0)})
    End Sub

    ''' <summary>OnTill, with a failure inside act given back to the test.</summary>
    Private Sub OnPos(act As Action(Of MelriLio.frm_pos))
        Dim failure As Exception = Nothing
        ' Catching inside the callback keeps the exception from passing through OnTill. OnTill
        ' then finishes normally, and the failure is raised afterwards.
        OnTill(100D, Sub(p)
                         Try
                             act(p)
                         Catch ex As Exception
                             failure = ex
                         End Try
                     End Sub)
        ' The prefix marks where the failure happened, and the original exception is kept as
        ' InnerException with its stack trace.
        If failure IsNot Nothing Then Throw New Exception("On the POS screen: " & failure.Message, failure)
    End Sub

    <Fact>
    Public Sub Download_sales_with_its_default_tasks_brings_a_branch_s_orders_lines_payments_shifts_and_drawers()
        ' The branch is copied before anything below is written, so the shifts, drawer and order
        ' exist only in the branch's database until Download brings them over.
        Dim db = Branch()
        ' The branch's till, number 1 like the head office's, registered on branch 2 (frm_new_pos); its
        ' days through its own open and close (day 1 closed, day 2 open), then day 2's open drawer
        ' with its unpaid order (the drawer's pinding_orders 1 at the branch).
        OnBranch(db, "UPDATE sys_pos_master SET branch_master_id = 2, sys_pos_name = N'Second till'; " &
                     "EXEC update_pos_shift_master @branch_master_id = 2, @company_master_id = 1, @emp_id = 1, @sys_pos_id = 1, @pos_shift_date = '2025-09-09'; " &
                     "EXEC close_pos_shift_master @company_master_id = 1, @branch_master_id = 2, @pos_shift_id = 1; " &
                     "EXEC update_pos_shift_master @branch_master_id = 2, @company_master_id = 1, @emp_id = 1, @sys_pos_id = 1, @pos_shift_date = '2025-09-10'; " &
                     "INSERT INTO pos_open_drawer_master (open_drawer_master_id, pos_shift_id, emp_id, sys_pos_id, status, open_time, close_time, modifiy_date, branch_master_id, company_master_id, short_excess, pinding_orders, pinding_amt, order_count) VALUES (5, 2, 1, 1, 1, getdate(), getdate(), getdate(), 2, 1, -1.5, 0, 0, 1); " &
                     "INSERT INTO pos_open_drawer_summary_payment_type (open_drawer_master_id, branch_master_id, company_master_id, branch_payment_type_id, payment_type_value, value_type, modifiy_date, branch_payment_type_en_name, branch_payment_type_ar_name) VALUES (5, 2, 1, 1, 9, N'S', getdate(), N'Cash', N'Cash'); " &
                     "INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, job_order_ref, pos_shift_id, job_order_mode_id, job_order_amt, job_order_tran_amt, emp_id, pos_job_order_type_id, drawer_branch_master_id, stamp, modifiy_date, paid_status, open_drawer_master_id) VALUES (7, 2, 1, N'B2-7', 2, 1, 9, 9, 1, 1, 2, getdate(), getdate(), 0, 5); " &
                     "INSERT INTO pos_job_order_tran (job_order_tran_id, job_order_id, item_master_id, qty, unit_price, net_price, item_master_en_name, branch_master_id, company_master_id, drawer_branch_master_id, job_order_tran_type_id, createdaetime) VALUES (3, 7, 1, 3, 3, 9, N'Tea', 2, 1, 2, 1, getdate()); " &
                     "INSERT INTO pos_job_order_payment (job_payment_id, job_order_id, paid, net_amt, emp_id, branch_payment_type_id, open_drawer_master_id, branch_master_id, company_master_id, drawer_branch_master_id, modifiy_date) VALUES (2, 7, 9, 9, 1, 1, 5, 2, 1, 2, getdate())")
        ' Each day with the times its open (and day 1's close) wrote.
        Dim days = OnBranch(db, "SELECT pos_shift_id, status, pos_shift_time, closing_time FROM pos_shift_master WHERE pos_shift_time IS NOT NULL AND (closing_time IS NOT NULL OR status = 1) ORDER BY pos_shift_id")
        ' Two shifts with their open times (and, for day 1, its close time) prove that the
        ' procedures stamped them. Without this check, the comparison after the download could
        ' pass on two empty sets.
        Assert.Equal(2, days.Length)
        ' Download runs once over a period ending a minute from now.
        Dim f = RunOverPeriod("frm_download_branches", 1)

        Dim log = Find(Of RichTextBox)(f, "RichTextBox1").Text
        Assert.Contains("Last Update On", log)
        Assert.Empty(Messages)
        ' The head office's rows for branch 2 must equal the branch's, times included, so the
        ' download copied the stamped times rather than writing new ones.
        Assert.Equal(days, Rows(Pos.Query("SELECT pos_shift_id, status, pos_shift_time, closing_time FROM pos_shift_master WHERE branch_master_id = 2 ORDER BY pos_shift_id")))
        ' The drawer was inserted at the branch with pinding_orders 0, yet 1 is expected here.
        ' Order 7 is the drawer's one order with paid_status 0. short_excess -1.5 comes through as
        ' "-1.500".
        Assert.Equal({"5|2|-1.500|1|1"}, Rows(Pos.Query("SELECT open_drawer_master_id, pos_shift_id, short_excess, order_count, pinding_orders FROM pos_open_drawer_master WHERE branch_master_id = 2")))
        Assert.Equal({"5|Cash|9.000"}, Rows(Pos.Query("SELECT open_drawer_master_id, branch_payment_type_en_name, payment_type_value FROM pos_open_drawer_summary_payment_type WHERE branch_master_id = 2")))
        Assert.Equal({"B2-7|9.000"}, Rows(Pos.Query("SELECT job_order_ref, job_order_amt FROM pos_job_order_master WHERE job_order_id = 7 AND branch_master_id = 2")))
        Assert.Equal({"Tea|3.000"}, Rows(Pos.Query("SELECT item_master_en_name, qty FROM pos_job_order_tran WHERE job_order_id = 7 AND branch_master_id = 2")))
        Assert.Equal({"9.000|5"}, Rows(Pos.Query("SELECT net_amt, open_drawer_master_id FROM pos_job_order_payment WHERE job_order_id = 7 AND branch_master_id = 2")))
        ' Both tills keep sys_pos_id 1 and differ only by branch_master_id. The branch's till
        ' arrives at the head office without replacing the head office's "Till 1".
        Assert.Equal({"1|1|Till 1", "1|2|Second till"}, Rows(Pos.Query("SELECT sys_pos_id, branch_master_id, sys_pos_name FROM sys_pos_master ORDER BY branch_master_id")))
        ' The head office's own till then opens and closes its shift (drawer 1 of branch 1), under its own name.
        Dim shown As String = Nothing
        LoginAfterClose()
        OnTill(100D, Sub(till)
                         ' The drawer-id condition makes the handler answer only the report for
                         ' drawer 1, the head office's own drawer.
                         WhenOpen(Function(g) TypeOf g Is MelriLio.frm_close_xreport AndAlso Find(Of Label)(g, "lbl_drawer_id").Text = "1", Sub(g) Find(Of Button)(g, "btn_ok").PerformClick())
                         ' Loaded(g) holds the handler back until the closing form has filled its
                         ' fields, so txt_pos_name is read after the form sets it.
                         WhenOpen(Function(g) TypeOf g Is MelriLio.frm_closing_drawer AndAlso Loaded(g), Sub(g)
                                                                                                          ' Captured so the test can check that the closing
                                                                                                          ' screen names the head office's till, not "Second
                                                                                                          ' till", which shares its sys_pos_id.
                                                                                                          shown = Find(Of TextBox)(g, "txt_pos_name").Text
                                                                                                          PaymentRow(g, "Cash").Cells("payment_type_qty").Value = 100D
                                                                                                          Find(Of Button)(g, "Button2").PerformClick()
                                                                                                      End Sub)
                         till.Run_Function(19)
                     End Sub)
        Assert.Empty(Messages)
        Assert.Equal("Till 1", shown)
        ' One drawer for branch 1 (drawer 1, shift 1) with status 0 after the close. Branch 2's
        ' drawer 5 is not among these rows.
        Assert.Equal({"1|1|0"}, Rows(Pos.Query("SELECT open_drawer_master_id, pos_shift_id, status FROM pos_open_drawer_master WHERE branch_master_id = 1")))
    End Sub

    <Fact>
    Public Sub Update_branches_with_its_default_tasks_sends_every_ticked_table()
        ' The branch is copied first, so every row inserted below is missing at the branch until
        ' Update sends it.
        Dim db = Branch()
        ' Made at the head office after the branch's copy: rows stamped on insert (createdate) or
        ' changed (modifiy_date) in the period; parameters and privileges go whole. Branch 1 was
        ' made before the period and is renamed on Branches below.
        Pos.Query("UPDATE sys_branch_master SET createdate = '2020-01-01' WHERE branch_master_id = 1;
            INSERT INTO inv_unit_master (unit_master_id, unit_master_en_name, unit_master_ar_name, unit_master_descr, active, modifiy_date) VALUES (50, N'Bowl', N'Bowl', N'', 1, getdate());
            INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, specifications_ar_name, specifications_description, active, sort) VALUES (20, NULL, N'Soups', N'Soups', N'', 1, 2);
            INSERT INTO inv_price_list_types (price_list_type_id, price_list_type_en_name, price_list_type_ar_name, active) VALUES (5, N'Delivery', N'Delivery', 1);
            INSERT INTO inv_price_list_master (price_list_master_id, price_list_type_id, price_list_master_en_name, price_list_master_ar_name, price_list_master_descr, active) VALUES (5, 5, N'Delivery prices', N'Delivery prices', N'', 1);
            INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, active, item_code) VALUES (200, N'Lentil soup', N'Lentil soup', 50, 1, N'S200');
            INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (200, 20);
            INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) VALUES (9, 200, N'7001', N'Bowl', 50, 1, 1);
            INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, price_list_master_id, barcode, unit_master_id, factor, sales_price, net_price, max_discount) VALUES (200, 9, 5, N'7001', 50, 1, 2.5, 2.5, 0);
            INSERT INTO pos_modifier_header (pos_modifier_name, pos_modifier_alt_name, pos_modifier_descr, modifiy_date) VALUES (N'Toppings', N'+', N'', getdate());
            INSERT INTO pos_modifier_details (pos_modifier_id, item_master_id, unit_master_id, qty, factor, price, min_qty, max_qty, modifiy_date) VALUES (1, 200, 50, 1, 1, 0.5, 1, 1, getdate());
            INSERT INTO pos_modifiers_item (pos_modifier_item_id, item_master_id, pos_modifier_id) VALUES (1, 200, 1);
            INSERT INTO hr_employee_master (emp_id, emp_name, active, modifiy_date) VALUES (9, N'Sami', 1, getdate());
            INSERT INTO hr_emp_login_data (emp_id, login_id, password, sys_privilage_type_id) VALUES (9, N'sami', N'99', 1);
            INSERT INTO hr_employee_pos_discount (emp_id, disc_amt, disc_per, max_amt, modifiy_date) VALUES (9, 1, 5, 10, getdate());
            INSERT INTO sys_parameter_master (sys_parameter_id, parameter_en_name, parameter_ar_name) VALUES (99, N'Head office parameter', N'Head office parameter');
            INSERT INTO sys_privilage_master (sys_privilage_id, sys_privilage_name) VALUES (999, N'Head office privilege');")
        ' Branches is edited through its page so that the rename goes through the page's own
        ' update.
        Dim b = DirectCast(OpenPage("frm_sys_branch_master"), MelriLio.frm_sys_branch_master)
        ' Row 0 must be branch 1. The assertion after the update expects "1|Main".
        b.DataGridView1.CurrentCell = b.DataGridView1.Rows(0).Cells("branch_master_en_name")
        ' OnDoubleClick is protected, so it is invoked by reflection on the grid with the current
        ' cell already set to row 0. The test then edits the name field and updates.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b.DataGridView1, {EventArgs.Empty})
        b.txt_branch_name.Text = "Main"
        b.btn_update_record.PerformClick()
        b.Close()
        ' Only the page's update confirmation may be present before the transfer runs.
        Assert.Equal({"Successfully updated record"}, Messages)
        Messages.Clear()
        Dim f = RunOverPeriod("frm_update_branches", 1)

        Assert.Contains("Last Update On", Find(Of RichTextBox)(f, "RichTextBox1").Text)
        Assert.Empty(Messages)
        ' Branch 2's row was written at the head office after the copy, so both rows at the branch
        ' show that Update sent the branch table whole or by period, and the rename came with it.
        Assert.Equal({"1|Main", "2|Second"}, OnBranch(db, "SELECT branch_master_id, branch_master_en_name FROM sys_branch_master ORDER BY branch_master_id"))
        Assert.Equal({"Bowl"}, OnBranch(db, "SELECT unit_master_en_name FROM inv_unit_master WHERE unit_master_id = 50"))
        Assert.Equal({"Soups"}, OnBranch(db, "SELECT specifications_en_name FROM inv_specifications_master WHERE specifications_id = 20"))
        Assert.Equal({"Delivery|Delivery prices"}, OnBranch(db, "SELECT t.price_list_type_en_name, m.price_list_master_en_name FROM inv_price_list_master m INNER JOIN inv_price_list_types t ON t.price_list_type_id = m.price_list_type_id WHERE m.price_list_master_id = 5"))
        Assert.Equal({"Lentil soup|20"}, OnBranch(db, "SELECT i.item_master_en_name, s.specifications_id FROM inv_item_master i INNER JOIN inv_item_master_specifications s ON s.item_master_id = i.item_master_id WHERE i.item_master_id = 200"))
        ' The join on both item and barcode id checks that the price row points at the barcode the
        ' branch holds. 2.5 formats as "2.500".
        Assert.Equal({"7001|2.500"}, OnBranch(db, "SELECT b.barcode, p.sales_price FROM inv_barcode_master b INNER JOIN inv_item_price_list p ON p.item_master_id = b.item_master_id AND p.barcode_master_id = b.barcode_master_id WHERE b.item_master_id = 200 AND p.price_list_master_id = 5"))
        Assert.Equal({"Toppings|0.500|200"}, OnBranch(db, "SELECT h.pos_modifier_name, d.price, i.item_master_id FROM pos_modifier_header h INNER JOIN pos_modifier_details d ON d.pos_modifier_id = h.pos_modifier_id INNER JOIN pos_modifiers_item i ON i.pos_modifier_id = h.pos_modifier_id"))
        ' One row only if the employee, login and discount rows all arrived with matching emp_id.
        ' disc_per 5 shows as "5.000".
        Assert.Equal({"Sami|sami|5.000"}, OnBranch(db, "SELECT e.emp_name, l.login_id, d.disc_per FROM hr_employee_master e INNER JOIN hr_emp_login_data l ON l.emp_id = e.emp_id INNER JOIN hr_employee_pos_discount d ON d.emp_id = e.emp_id WHERE e.emp_id = 9"))
        Assert.Equal({"Head office parameter"}, OnBranch(db, "SELECT parameter_en_name FROM sys_parameter_master WHERE sys_parameter_id = 99"))
        Assert.Equal({"Head office privilege"}, OnBranch(db, "SELECT sys_privilage_name FROM sys_privilage_master WHERE sys_privilage_id = 999"))
        ' The branch's till (its barcode lookup, on the branch's database) rings the size in list 5.
        Assert.Equal({"Lentil soup Bowl 2.500"}, RingOnBranch(db, 5, "7001"))
    End Sub

    ''' <summary>The lines of the branch's till (its barcode lookup on the branch's database) after a barcode rung in a price list.</summary>
    Private Function RingOnBranch(db As String, list As Integer, barcode As String) As String()
        Dim lines As String() = Nothing
        ' Everything runs inside the till, and any failure surfaces through OnPos.
        OnPos(Sub(p)
                  Using cn As New SqlConnection(Pos.Sql.ConnectionString(db))
                      cn.Open()
                      ' The till's connection is pointed at the branch database, so Add_Barcode
                      ' looks the barcode and price up there instead of at the head office.
                      p.Connect = cn
                      p.Selected_price_list = list
                      p.Add_Barcode(barcode)
                  End Using
                  ' The lines come from the in-memory dataset after the Using block has closed the
                  ' branch connection. Item names are trimmed, and prices are written with three
                  ' places.
                  lines = p.dst_job_order.Tables("tran").Rows.Cast(Of DataRow).Select(Function(r) $"{CStr(r("item_master_en_name")).Trim()} {CStr(r("unit_master_en_name"))} {CDec(r("net_price")):0.000}").ToArray()
              End Sub)
        Return lines
    End Function

    ''' <summary>An item the branch holds (its copy) priced anew on the Items page, whose Save
    ''' writes the prices again under new ids, and Update run twice: the branch added the new price
    ''' beside the old one (the till's barcode then offered both).</summary>
    <Fact>
    Public Sub A_price_changed_on_items_and_updated_twice_is_the_branch_s_one_price()
        ' Seeded before Branch, so the branch's copy already holds item 200 at 2.5 in list 1
        ' before the price changes.
        Pos.Query("INSERT INTO inv_price_list_types (price_list_type_id, price_list_type_en_name, active) VALUES (1, N'Sales', 1);
            INSERT INTO inv_price_list_master (price_list_master_id, price_list_type_id, price_list_master_en_name, price_list_master_ar_name, active) VALUES (1, 1, N'Dine In', N'Dine In', 1);
            INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, active) VALUES (200, N'Lentil soup', N'Lentil soup', 1, 1);
            INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) VALUES (9, 200, N'7001', N'7001', 1, 1, 1);
            INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, price_list_master_id, barcode, unit_master_id, factor, sales_price, net_price) VALUES (200, 9, 1, N'7001', 1, 1, 2.5, 2.5)")
        Dim db = Branch()
        Dim items = DirectCast(OpenPage("frm_items_master"), MelriLio.frm_items_master)
        ' btn_last moves the page to the last item, which must be item 200 for the price change to
        ' land on it.
        items.btn_last.PerformClick()
        ' The price grid has a column per price list, named after the list, so "Dine In" is list
        ' 1's price for the item.
        items.dg_price_list.CurrentCell = items.dg_price_list.Rows(0).Cells("Dine In")
        items.dg_price_list.BeginEdit(True)
        ' The text is put straight into the editing control. The update button then saves the
        ' edited value.
        items.dg_price_list.EditingControl.Text = "3.25"
        items.btn_update_record.PerformClick()
        items.Close()
        ' Two runs over the same period, so a second sending of the re-saved prices must not leave
        ' an extra row.
        Dim f = RunOverPeriod("frm_update_branches", 2)

        ' The item save is the only message. Neither Update run may raise one.
        Assert.Equal({"item updated successfully"}, Messages)
        Messages.Clear()
        ' Array equality fails on a second row, so this asserts exactly one price row at the
        ' branch, holding 3.250.
        Assert.Equal({"7001|3.250"}, OnBranch(db, "SELECT barcode, sales_price FROM inv_item_price_list WHERE item_master_id = 200"))
        ' "Piece" is the seeded name of unit 1, the item's unit. The till's lookup must find only
        ' the new price.
        Assert.Equal({"Lentil soup Piece 3.250"}, RingOnBranch(db, 1, "7001"))
    End Sub

    ''' <summary>A modifier list made on the Modifiers page with two items, saved once, and
    ''' Update run twice: the new list kept no modify date, so Update sent neither it nor its items.
    ''' Then a second list sent alone: the branch had taken its own next ids for the first
    ''' list's items, and the second list's delete by the head office's ids removed them.</summary>
    <Fact>
    Public Sub A_modifier_list_saved_once_and_updated_twice_is_the_branch_s_one_list_and_stays_when_the_next_is_sent()
        ' Items and barcodes are seeded before the copy, so the branch already holds the items the
        ' modifier details point to.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, active) VALUES (201, N'Cheese', N'Cheese', 1, 1), (202, N'Olives', N'Olives', 1, 1);
            INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) VALUES (11, 201, N'7011', N'7011', 1, 1, 1), (12, 202, N'7012', N'7012', 1, 1, 1)")
        Dim db = Branch()
        Dim g = DirectCast(OpenPage("frm_pos_modifires_groups"), MelriLio.frm_pos_modifires_groups)
        g.txt_en_name.Text = "Toppings"
        ' Each entry is "name|price": "Cheese|0.75" searches for Cheese and types 0.75 in the new
        ' row's price.
        Dim saveList = Sub(name As String, items As String())
                           ' Registered before Button1 is pressed below, since the press opens the
                           ' modifiers form and the handler fills it.
                           WhenOpen(Function(x) TypeOf x Is MelriLio.frm_pos_modifiers,
                                    Sub(x)
                                        Dim m = DirectCast(x, MelriLio.frm_pos_modifiers)
                                        m.txt_name.Text = name
                                        For Each item In items
                                            ' The finder handler is registered afresh for each
                                            ' item before btn_sub_add, which opens the finder.
                                            WhenOpen(Function(y) TypeOf y Is MelriLio.fnd_item_master,
                                                     Sub(y)
                                                         Dim fnd = DirectCast(y, MelriLio.fnd_item_master)
                                                         fnd.txt_find.Text = item.Split("|"c)(0)
                                                         fnd.btn_ok.PerformClick()
                                                     End Sub)
                                            m.btn_sub_add.PerformClick()
                                            ' The row just added is the grid's last, so its price
                                            ' cell is the one edited.
                                            m.dg_details.CurrentCell = m.dg_details.Rows(m.dg_details.Rows.Count - 1).Cells("price")
                                            m.dg_details.BeginEdit(True)
                                            m.dg_details.EditingControl.Text = item.Split("|"c)(1)
                                            ' EndEdit commits the typed price to the cell before
                                            ' the next item is added or the list saved.
                                            m.dg_details.EndEdit()
                                        Next
                                        m.ToolStripButton3.PerformClick()
                                        m.btn_close.PerformClick()
                                    End Sub)
                           g.Button1.PerformClick()
                       End Sub
        saveList("Extras", {"Cheese|0.75", "Olives|0.5"})
        ' Two runs over one period must leave the branch with the list once.
        Dim f = RunOverPeriod("frm_update_branches", 2)

        Assert.Empty(Messages)
        Assert.Contains("Last Update On", Find(Of RichTextBox)(f, "RichTextBox1").Text)
        ' Extras as made two days ago; the next list, Dips, is alone in the last day's Update.
        Pos.Query("UPDATE pos_modifier_header SET modifiy_date = DATEADD(day, -2, modifiy_date); UPDATE pos_modifier_details SET modifiy_date = DATEADD(day, -2, modifiy_date)")
        ' Dips is saved with the same two items at different prices. Its rows are the only ones
        ' still dated inside the period.
        saveList("Dips", {"Cheese|1.25", "Olives|1"})
        RunOverPeriod("frm_update_branches", 2)
        Assert.Empty(Messages)
        ' Ids 1 to 4 each appear once, Extras on 1 and 2 and Dips on 3 and 4, so sending Dips
        ' removed none of Extras' items and duplicated none.
        Assert.Equal({"Extras|1|201|0.750", "Extras|2|202|0.500", "Dips|3|201|1.250", "Dips|4|202|1.000"}, OnBranch(db, "SELECT h.pos_modifier_name, d.pos_modifier_item_id, d.item_master_id, d.price FROM pos_modifier_header h INNER JOIN pos_modifier_details d ON d.pos_modifier_id = h.pos_modifier_id ORDER BY d.pos_modifier_item_id"))
        ' Extras' header changed again, its items not: the branch keeps them.
        Pos.Query("UPDATE pos_modifier_header SET modifiy_date = GETDATE() WHERE pos_modifier_name = N'Extras'")
        RunOverPeriod("frm_update_branches", 1)
        ' Same four rows as before. A header-only change must leave the list's items at the branch
        ' untouched.
        Assert.Equal({"Extras|1|201|0.750", "Extras|2|202|0.500", "Dips|3|201|1.250", "Dips|4|202|1.000"}, OnBranch(db, "SELECT h.pos_modifier_name, d.pos_modifier_item_id, d.item_master_id, d.price FROM pos_modifier_header h INNER JOIN pos_modifier_details d ON d.pos_modifier_id = h.pos_modifier_id ORDER BY d.pos_modifier_item_id"))
    End Sub

    <Fact>
    Public Sub A_promotion_given_its_items_by_add_items_prices_them_on_the_pos_screen()
        ' Builds the menu first, so the promotion has the Sandwiches group and its two items to
        ' pick from.
        Menu()
        Dim f = DirectCast(OpenPage("frm_system_promotions"), MelriLio.frm_system_promotions)
        ' The node count condition waits until the tree is filled. Sandwiches is searched among
        ' the roots' children because the group was saved under the seeded root.
        WhenOpen(Function(g) TypeOf g Is MelriLio.frm_select_specification AndAlso Find(Of TreeView)(g, "TreeView1").Nodes.Count > 0,
                 Sub(g)
                     Find(Of TreeView)(g, "TreeView1").Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).First(Function(n) n.Text = "Sandwiches").Checked = True
                     Find(Of Button)(g, "Button1").PerformClick()
                 End Sub)
        f.Button1.PerformClick()
        ' Sorted so the check does not depend on the order the page lists items in.
        Assert.Equal({"Falafel wrap", "Mint tea"}, f.dg_items.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("item_master_en_name").Value)).OrderBy(Function(s) s).ToArray())
        ' 25% off, all day, every day.
        f.dt_fromdate.Value = Today.AddDays(-1)
        f.dt_todate.Value = Today.AddDays(1)
        f.dt_totime.Value = Today.AddHours(23).AddMinutes(59)
        f.cmb_promotion.SelectedIndex = 0
        f.txt_perc.Text = "25"
        f.CheckBox2.Checked = False
        ' Setting Checked to a value it already has raises no CheckedChanged, so switching it off
        ' and back on makes the handler run either way.
        f.CheckBox2.Checked = True

        f.btn_update_record.PerformClick()
        ' Lets messages queued by the save run before Messages and the table are checked.
        Application.DoEvents()

        Assert.Equal({"Promotion updated successfully"}, Messages)
        ' One promotion row per item brought in by Add Items.
        Assert.Equal(2, CInt(Pos.Query("SELECT COUNT(*) FROM pos_promotion_items").Rows(0)(0)))
        ' (OnTill takes a message as the till's load stopped.)
        Messages.Clear()
        Dim lines As String() = Nothing
        OnPos(Sub(p)
                  ' The group is pressed first, so the item grid holds the group's items for the
                  ' two presses below.
                  Press(p.Usr_menu_groups.Pos_menu_button1, Function(r) CStr(r("specifications_en_name")) = "Sandwiches")
                  Press(p.Usr_menu1.Pos_menu_button1, Function(r) CStr(r("item_master_en_name")) = "Mint tea")
                  Press(p.Usr_menu1.Pos_menu_button1, Function(r) CStr(r("item_master_en_name")) = "Falafel wrap")
                  ' Lines keep the order they were rung in, Mint tea then Falafel wrap.
                  lines = p.dst_job_order.Tables("tran").Rows.Cast(Of DataRow).Select(Function(r) $"{CStr(r("item_master_en_name")).Trim()} {CDec(r("net_price")):0.000}").ToArray()
              End Sub)
        ' 25% off: Mint tea 4.000 × 0.75 = 3.000, and Falafel wrap 10.000 × 0.75 = 7.500.
        Assert.Equal({"Mint tea 3.000", "Falafel wrap 7.500"}, lines)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub The_pos_screen_shows_the_menu_groups_and_their_items_with_the_seeded_menu_type()
        Menu()
        Dim groups As String() = Nothing, shown As String() = Nothing
        OnPos(Sub(p)
                  ' Read before any press, so this is the group grid as the screen first shows it.
                  ' Only Sandwiches may appear, not the root it was saved under.
                  groups = Buttons(p.Usr_menu_groups.Pos_menu_button1).Select(Function(r) CStr(r("specifications_en_name"))).ToArray()
                  Press(p.Usr_menu_groups.Pos_menu_button1, Function(r) CStr(r("specifications_en_name")) = "Sandwiches")
                  ' Read after the press, so these are the items the screen loaded for the group,
                  ' sorted for a stable comparison.
                  shown = Buttons(p.Usr_menu1.Pos_menu_button1).Select(Function(r) CStr(r("item_master_en_name"))).OrderBy(Function(s) s).ToArray()
              End Sub)
        Assert.Equal({"Sandwiches"}, groups)
        Assert.Equal({"Falafel wrap", "Mint tea"}, shown)
        ' Menu writes parameter 27 only, so this value for branch 1 comes from the install's seed.
        Assert.Equal({"1"}, Rows(Pos.Query("SELECT value FROM sys_parameter_value WHERE branch_master_id = 1 AND sys_parameter_id = 24")))
    End Sub

    Private Sub DisposeAll() Implements IDisposable.Dispose
        ' The screens this test opened go, so that no later test finds them open.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not Before.Contains(x) AndAlso Not TypeOf x Is MelriLio.frm_new_main AndAlso Not TypeOf x Is MelriLio.frmsplash).ToList()
            f.Dispose()
        Next
        ' The base's own cleanup runs after this test's forms are gone.
        MyBase.Dispose()
    End Sub
End Class
