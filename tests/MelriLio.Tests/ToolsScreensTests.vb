' Back office, HQ sync and tools, behind the licence check (PosBehindLicence): the SQL
' console as the company screen opens it (Ctrl+B), and the branch screens opened as Back Office opens
' them (the form its sys_pages row names). A branch is a second database on the same SQL Server
' stand-in: a copy of the head office's, restored from its backup, whose connection string the head
' office keeps in sys_branch_master_options.
Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' xUnit builds a fresh instance of this class for each test, so every test starts with its own Pos
''' object, an empty Shown list and its own message timer. Dispose stops the timer and closes what
''' the test opened.
''' </summary>
Public Class ToolsScreensTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>
    ''' Holds the text of each message the timer closed, in the order it closed them. Tests check
    ''' that it is empty, that it holds a single message, or index into it (Shown(0), Shown(2)), so
    ''' this order matters.
    ''' </summary>
    Private ReadOnly Shown As New List(Of String)
    ''' <summary>
    ''' HashSet.Add answers False for a form already present. A message that is still open on a
    ''' later tick is closed again but its text is recorded only once.
    ''' </summary>
    Private ReadOnly Noted As New HashSet(Of Form)
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread, and only while messages are pumped: during
    ''' Application.DoEvents or inside the modal loop of a message the screen shows. That is how a
    ''' blocking message gets closed while PerformClick is still waiting on it.
    ''' </summary>
    Private ReadOnly Watch As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Field initialisers run before the constructor body, so this snapshot holds only the forms
    ''' that were already open. Dispose leaves those forms alone.
    ''' </summary>
    Private ReadOnly Before As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()

    Public Sub New()
        ' Messages, in the program's own message form (frmmessage) or a message box, are noted and closed.
        AddHandler Watch.Tick, Sub()
                                   ' ToList copies the matches before Close runs, because closing
                                   ' a form changes Application.OpenForms. Enumerating it directly
                                   ' would then fail. Hidden forms are skipped.
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name = "frmmessage").ToList()
                                       If Noted.Add(f) Then Shown.Add(Find(Of Control)(f, "LinkLabel1").Text)
                                       f.Close()
                                   Next
                                   ' The message box is recognised by its type name, and its text
                                   ' is read from the private msgbox_text field by reflection.
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name = "MessageBoxForm").ToList()
                                       If Noted.Add(f) Then Shown.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                       ' Pressing the first button dismisses the box, so whatever
                                       ' answer that button carries is the one the screen
                                       ' receives.
                                       f.Controls.OfType(Of Button)().First().PerformClick()
                                   Next
                               End Sub
        Watch.Start()
    End Sub

    ''' <summary>
    ''' Looks up the page's form name among the children of page 7, then builds that form by name
    ''' from the program's assembly. An unknown page id makes Rows(0) throw.
    ''' </summary>
    Private Function OpenPage(pageId As Integer) As Form
        Dim name = CStr(Pos.Query("SELECT form_name FROM sys_pages WHERE page_id = @p0 AND parent_page_id = 7", pageId).Rows(0)(0))
        ' CreateInstance returns Nothing when no type has that name, so a bad form_name would fail
        ' at Show with a null reference.
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & name), Form)
        f.Show()
        ' Lets pending paint messages and timer ticks run, so any message raised while the screen
        ' loads is closed before the test goes on.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Branch 2 ("Second"): a copy of the head office's database, known to the head office with its connection string.</summary>
    Private Function Branch() As String
        ' For example, a head office database named pos_x gets the branch copy pos_x_b2.
        Dim db = Pos.Database & "_b2"
        ' FORMAT, INIT overwrites the backup file, so the copy reflects the head office as it is
        ' now. REPLACE overwrites an existing _b2 database. Rows a test inserts into the head
        ' office before calling Branch end up in both databases; rows it inserts afterwards stay
        ' only in the head office.
        Pos.Query("BACKUP DATABASE " & Pos.Database & " TO DISK = 'branch_seed.bak' WITH FORMAT, INIT; RESTORE DATABASE " & db & " FROM DISK = 'branch_seed.bak' WITH REPLACE")
        ' IDENTITY_INSERT lets the row take id 2. Because the copy was restored first, only the
        ' head office holds the branch 2 rows and the connection string, passed as @p0, that
        ' points at the copy.
        Pos.Query("SET IDENTITY_INSERT sys_branch_master ON; INSERT INTO sys_branch_master (branch_master_id, company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (2, 1, N'Second', N'Second'); SET IDENTITY_INSERT sys_branch_master OFF; " &
                  "INSERT INTO sys_branch_master_options (branch_master_id, con_string, connect_hq) VALUES (2, @p0, 1)", Pos.Sql.ConnectionString(db))
        Return db
    End Function

    ''' <summary>
    ''' Opens its own connection to the branch database instead of going through Pos.Query. For an
    ''' INSERT batch the returned table is simply empty.
    ''' </summary>
    Private Function OnBranch(db As String, text As String) As DataTable
        Using cn As New SqlConnection(Pos.Sql.ConnectionString(db))
            cn.Open()
            Dim t As New DataTable
            t.Load(New SqlCommand(text, cn).ExecuteReader())
            Return t
        End Using
    End Function

    ''' <summary>The period ends in the next minute (the bounds are sent to the minute); only the tasks with these ids stay ticked in the task grid (its "all" box cleared first).</summary>
    Private Sub Tasks(f As Form, all As String, ParamArray ids() As Integer)
        ' Rows stamped with getdate() a moment ago must fall inside a period cut to the minute.
        ' For example, a row at 10:00:30 with Now at 10:00:45 gives dtto 10:01:45, which becomes
        ' 10:01 and still covers it.
        Find(Of DateTimePicker)(f, "dtto").Value = Now.AddMinutes(1)
        ' Clearing the "all" box first leaves only the ids ticked below.
        Find(Of CheckBox)(f, all).Checked = False
        ' The grid is bound to a DataSet, so ticking writes the "checked" column of the underlying
        ' table rather than the grid cells. An id missing from the table makes Select(...)(0)
        ' throw.
        Dim t = DirectCast(Find(Of DataGridView)(f, "DataGridView2").DataSource, DataSet).Tables(0)
        For Each id In ids
            t.Select("id=" & id)(0)("checked") = True
        Next
    End Sub

    <Fact>
    Public Sub Sql_console_fills_its_grid_with_what_a_select_returns()
        ' Opened directly, as the company screen's Ctrl+B opens it.
        Dim f As New MelriLio.frm_excut
        f.Show()
        Find(Of RichTextBox)(f, "RichTextBox1").Text = "SELECT emp_id, emp_name FROM hr_employee_master"
        ' Select mode sends the result set to DataGridView1.
        Find(Of RadioButton)(f, "rd_select").Checked = True

        Find(Of Button)(f, "Button1").PerformClick()

        Dim grid = Find(Of DataGridView)(f, "DataGridView1")
        ' Row 0 is the first row the SELECT returned from the seeded employee table.
        Assert.Equal("Administrator", grid.Rows(0).Cells("emp_name").Value)
        Assert.Empty(Shown)
    End Sub

    <Fact>
    Public Sub Sql_console_runs_a_statement_and_shows_the_server_s_refusal()
        ' Select mode is not chosen here, so each text is run as a statement.
        Dim f As New MelriLio.frm_excut
        f.Show()
        Dim text = Find(Of RichTextBox)(f, "RichTextBox1")
        text.Text = "INSERT INTO hr_employee_master (emp_id, emp_name) VALUES (90, N'Typed In')"
        Find(Of Button)(f, "Button1").PerformClick()
        text.Text = "SELECT nothing FROM no_such_table"
        Find(Of Button)(f, "Button1").PerformClick()
        ' Lets the timer pick up a message still on screen after the second run.
        Application.DoEvents()

        Assert.Equal("Typed In", Pos.Query("SELECT emp_name FROM hr_employee_master WHERE emp_id = 90").Rows(0)(0))
        ' Neither run bound the grid, so it keeps no data source.
        Assert.Null(Find(Of DataGridView)(f, "DataGridView1").DataSource)
        ' Exactly one message was shown: the refusal naming the table. The INSERT raised none.
        Assert.Contains("no_such_table", Assert.Single(Shown))
    End Sub

    <Fact>
    Public Sub Download_from_a_branch_copies_its_orders_lines_and_payments_into_the_head_office()
        ' The branch gets a shift dated 2025-09-09 plus an order, a line and a payment for branch
        ' 2 with ids 4, 7, 3 and 2. The asserts below expect the head office's sales_date to be
        ' the shift's date.
        Dim db = Branch()
        OnBranch(db, "INSERT INTO pos_shift_master (pos_shift_id, pos_shift_date, branch_master_id, company_master_id, modifiy_date) VALUES (4, '2025-09-09', 2, 1, getdate()); " &
                     "INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, job_order_ref, pos_shift_id, job_order_mode_id, job_order_amt, job_order_tran_amt, emp_id, pos_job_order_type_id, drawer_branch_master_id, stamp, modifiy_date) VALUES (7, 2, 1, N'B2-7', 4, 1, 9, 9, 1, 1, 2, getdate(), getdate()); " &
                     "INSERT INTO pos_job_order_tran (job_order_tran_id, job_order_id, item_master_id, qty, unit_price, net_price, item_master_en_name, branch_master_id, company_master_id, drawer_branch_master_id, job_order_tran_type_id, createdaetime) VALUES (3, 7, 1, 3, 3, 9, N'Tea', 2, 1, 2, 1, getdate()); " &
                     "INSERT INTO pos_job_order_payment (job_payment_id, job_order_id, paid, net_amt, emp_id, branch_payment_type_id, branch_master_id, company_master_id, drawer_branch_master_id, modifiy_date) VALUES (2, 7, 9, 9, 1, 1, 2, 1, 2, getdate())")
        Dim f = OpenPage(700)
        ' Only tasks 0, 3, 4, 5 and 6 are left ticked in the task grid.
        Tasks(f, "CheckBox3", 0, 3, 4, 5, 6)

        ' The download runs within the click, since its log and the head office tables are read
        ' right after.
        Find(Of Button)(f, "Button4").PerformClick()

        Dim log = Find(Of RichTextBox)(f, "RichTextBox1").Text
        ' "Second" is the branch's English name that Branch() inserted.
        Assert.Contains("Finished Update Second", log)
        Assert.Contains("Last Update On", log)
        Assert.Empty(Shown)
        Dim order = Pos.Query("SELECT job_order_ref, job_order_amt, sales_date FROM pos_job_order_master WHERE job_order_id = 7 AND branch_master_id = 2").Rows.Cast(Of DataRow).Single()
        Assert.Equal("B2-7", order("job_order_ref"))
        Assert.Equal(#9/9/2025#, order("sales_date"))
        Dim line = Pos.Query("SELECT item_master_en_name, qty FROM pos_job_order_tran WHERE job_order_id = 7 AND branch_master_id = 2").Rows.Cast(Of DataRow).Single()
        ' Formatting with the invariant culture keeps "." as the separator on any machine; the
        ' decimal keeps its three places, so 3 reads "3.000".
        Assert.Equal({"Tea", "3.000"}, line.ItemArray.Select(Function(v) String.Format(Globalization.CultureInfo.InvariantCulture, "{0}", v)).ToArray())
        Dim paid = Pos.Query("SELECT net_amt, sales_date FROM pos_job_order_payment WHERE job_order_id = 7 AND branch_master_id = 2").Rows.Cast(Of DataRow).Single()
        Assert.Equal("9.000", String.Format(Globalization.CultureInfo.InvariantCulture, "{0}", paid("net_amt")))
        Assert.Equal(#9/9/2025#, paid("sales_date"))
    End Sub

    <Fact>
    Public Sub Download_gives_an_order_the_head_office_s_own_address_and_adds_no_copy()
        ' Inserted before Branch(), so address 5 exists in both the head office and the branch
        ' copy.
        Pos.Query("INSERT INTO sys_address_master (address_id, country_id, city_id, area_id, block, road, building, flat, mobile, phone) VALUES (N'5', 1, 1, 1, N'1', N'2', N'3', N'4', N'3300', N'1700')")
        Dim db = Branch()
        OnBranch(db, "INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, job_order_ref, pos_shift_id, job_order_mode_id, job_order_amt, job_order_tran_amt, emp_id, pos_job_order_type_id, drawer_branch_master_id, customer_id, address_id, stamp, modifiy_date) VALUES (8, 2, 1, N'B2-8', 4, 1, 9, 9, 1, 1, 2, N'1', N'5', getdate(), getdate())")
        Dim f = OpenPage(700)
        ' Only tasks 3 and 5 run.
        Tasks(f, "CheckBox3", 3, 5)

        Find(Of Button)(f, "Button4").PerformClick()

        Assert.Contains("Last Update On", Find(Of RichTextBox)(f, "RichTextBox1").Text)
        Assert.Empty(Shown)
        Assert.Equal("5", Pos.Query("SELECT address_id FROM pos_job_order_master WHERE job_order_id = 8 AND branch_master_id = 2").Rows(0)(0))
        ' Still one address row, so the download reused address 5 instead of adding a copy.
        Assert.Equal(1, Pos.Query("SELECT address_id FROM sys_address_master").Rows.Count)
    End Sub

    <Fact>
    Public Sub Download_inventory_adds_a_branch_s_transfer_and_goods_received_with_their_lines_to_the_head_office()
        Dim db = Branch()
        ' The head office's own goods received (doc 1, line 1): the branch's document and line of the same ids are others.
        Pos.Query("INSERT INTO purchase_header (doc_ref, document_type_id, branch_master_id) VALUES (N'1-5-1', 5, 1); INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, qty) VALUES (1, N'1-5-1', 1, 7)")
        ' The branch holds a posted transfer to branch 1 with lines of qty 4 and 6, and a posted
        ' goods received with one line of qty 5. Their doc_id values collide with the head
        ' office's own rows.
        OnBranch(db, "INSERT INTO inv_transfere_header (doc_ref, document_type_id, doc_date, status, branch_master_id, to_branch_master_id, post_date, modifiy_date) VALUES (N'2-10-1', 10, '2025-09-09', N'p', 2, 1, '2025-09-09 10:00', getdate()); " &
                     "INSERT INTO inv_transfere_details (doc_id, doc_ref, document_type_id, item_master_id, qty, factor, buy_price, cost, branch_master_id, modifiy_date) VALUES (1, N'2-10-1', 10, 1, 4, 1, 3, 3, 2, getdate()), (1, N'2-10-1', 10, 1, 6, 1, 3, 3, 2, getdate()); " &
                     "INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, status, branch_master_id, supplier_id, total_buy_price, total_line_discount, post_date, modifiy_date) VALUES (N'2-5-1', 5, '2025-09-09', N'p', 2, 1, 20, 1, '2025-09-09 11:00', getdate()); " &
                     "INSERT INTO purchase_details (doc_id, doc_ref, document_type_id, item_master_id, qty, factor, buy_price, net_price, line_discount, branch_master_id, modifiy_date) VALUES (1, N'2-5-1', 5, 1, 5, 1, 4, 20, 1, 2, getdate())")
        Dim f = OpenPage(701)
        ' This screen's period needs the same one-minute margin as Tasks gives; no task grid is
        ' touched.
        Find(Of DateTimePicker)(f, "dtto").Value = Now.AddMinutes(1)

        Find(Of Button)(f, "Button4").PerformClick()

        Dim log = Find(Of RichTextBox)(f, "RichTextBox1").Text
        Assert.Contains("Finished Update Second", log)
        Assert.Contains("Last Update On", log)
        ' Lines are joined through the head office's header doc_id, so they only match if the
        ' download linked them to the new header. Ordering by qty gives 4 then 6.
        Dim moved = Pos.Query("SELECT d.qty FROM inv_transfere_header h INNER JOIN inv_transfere_details d ON d.doc_id = h.doc_id WHERE h.doc_ref = N'2-10-1' AND h.post_date = '2025-09-09 10:00' ORDER BY d.qty")
        Assert.Equal({4D, 6D}, moved.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r(0))).ToArray())
        Dim grn = Assert.Single(Pos.Query("SELECT h.total_buy_price, h.post_date, d.qty FROM purchase_header h INNER JOIN purchase_details d ON d.doc_id = h.doc_id WHERE h.doc_ref = N'2-5-1'").Rows.Cast(Of DataRow)())
        Assert.Equal({20D, 5D}, {CDec(grn("total_buy_price")), CDec(grn("qty"))})
        Assert.Equal(#9/9/2025 11:00#, grn("post_date"))
        ' The head office's own line, which has the same doc_id as the branch's, still holds 7.
        Assert.Equal(7D, CDec(Pos.Query("SELECT qty FROM purchase_details WHERE doc_ref = N'1-5-1'").Rows(0)(0)))
        Assert.Empty(Shown)
    End Sub

    <Fact>
    Public Sub Update_branches_sends_the_head_office_s_new_units_to_the_branch()
        Dim db = Branch()
        ' Inserted after the copy, so only the head office has unit 50 until the update sends it.
        Pos.Query("INSERT INTO inv_unit_master (unit_master_id, unit_master_en_name, unit_master_ar_name, unit_master_descr, active, modifiy_date) VALUES (50, N'Tray', N'Tray', N'', 1, getdate())")
        Dim f = OpenPage(702)
        Tasks(f, "CheckBox2", 2, 4)
        ' Price List Master unticked by its box, then a task's name clicked: it is not run.
        Dim grid = Find(Of DataGridView)(f, "DataGridView2")
        ' Clicking the check cell of row 4 unticks that task in the grid itself.
        ClickMiddle(grid, 4, "checked")
        ' Clicking a cell in another row moves the current cell away from the edited box.
        ClickMiddle(grid, 0, "task")
        ' Mono's box paints its edit value while EditingCellValueChanged is set: it shows what it holds.
        Dim box = DirectCast(grid.Rows(4).Cells("checked"), DataGridViewCheckBoxCell)
        Assert.Equal(box.Value, If(box.EditingCellValueChanged, box.EditingCellFormattedValue, box.Value))

        Find(Of Button)(f, "Button4").PerformClick()

        ' Tray and the seeded unit 1, both made in the period.
        Assert.Contains("Update Unit Master  2", Find(Of RichTextBox)(f, "RichTextBox1").Text)
        Assert.DoesNotContain("Price List Master", Find(Of RichTextBox)(f, "RichTextBox1").Text)
        Assert.Equal("Tray", OnBranch(db, "SELECT unit_master_en_name FROM inv_unit_master WHERE unit_master_id = 50").Rows(0)(0))
        Assert.Empty(Shown)
    End Sub

    <Fact>
    Public Sub Table_converter_writes_the_save_procedure_of_the_table_picked()
        ' Page 704 opens the table converter.
        Dim f = OpenPage(704)
        Shown.Clear() ' the table listed first may have no primary key, which the screen reports as it loads
        Dim tables = Find(Of ComboBox)(f, "cmbtables")
        ' FindStringExact answers -1 when the name is missing, and that index would clear the
        ' selection.
        tables.SelectedIndex = tables.FindStringExact("inv_unit_master")

        Find(Of Button)(f, "btnconvert").PerformClick()

        Dim text = Find(Of RichTextBox)(f, "txtupdateboard").Text
        Assert.Contains("create procedure update_inv_unit_master", text)
        ' The spacing is checked as the converter pads the parameter name.
        Assert.Contains("@unit_master_en_name                 nvarchar(100),", text)
        Assert.Contains("set @check = (select count(unit_master_id) from inv_unit_master where unit_master_id=@unit_master_id);", text)
        Assert.Contains("update inv_unit_master set unit_master_en_name=@unit_master_en_name,", text)
        ' Doubled quotes stand for one quote each, so the text sought is cmd.Parameters.Add(
        ' "@unit_master_id", "" ).
        Assert.Contains("cmd.Parameters.Add( ""@unit_master_id"", """" )", Find(Of RichTextBox)(f, "txtupdateboardform").Text)
        Assert.Empty(Shown)
    End Sub

    ''' <summary>Ticks the menu-tables box and answers the password it asks for.</summary>
    Private Sub TickMenuTables(f As Form, password As String)
        ' Registered before the box is ticked, since ticking raises the password dialog. The
        ' handler types the password into the dialog's first TextBox and presses its AcceptButton.
        WhenOpen(Function(x) x.Text = "Password Required",
                 Sub(x)
                     x.Controls.Cast(Of Control)().OfType(Of TextBox)().First().Text = password
                     x.AcceptButton.PerformClick()
                 End Sub)
        ' Setting Checked raises the box's change event, which is where the password is asked for.
        Find(Of CheckBox)(f, "menuSystem").Checked = True
        Application.DoEvents()
    End Sub

    ''' <summary>Presses Start Delete Process and waits (up to 60 s) until its log tells the end of the deletes or an error.</summary>
    Private Function StartDelete(f As Form) As String
        Find(Of Button)(f, "Button1").PerformClick()
        Dim log = Find(Of RichTextBox)(f, "RichTextBox1")
        Dim deadline = Now.AddSeconds(60)
        ' Pumps messages so the timer can close boxes and the screen can write its log. The wait
        ' ends on completion, on the word "Error" anywhere in the log, or after 60 s; the caller's
        ' asserts decide which one happened.
        While Not log.Text.Contains("Delete process completed") AndAlso Not log.Text.Contains("Error") AndAlso Now < deadline
            Application.DoEvents()
        End While
        Return log.Text
    End Function

    <Fact>
    Public Sub Initializing_data_backs_the_database_up_then_clears_the_menu_tables()
        ' Gives the menu tables a row for the delete to remove.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name) VALUES (900, N'To Clear')")
        Dim f = OpenPage(703)
        TickMenuTables(f, "admin@123")

        Dim log = StartDelete(f)

        Assert.Contains("Delete process completed successfully.", log)
        ' In order, the messages are the password answer, the backup report and the end of the
        ' deletes.
        Assert.Equal({"Access Granted.", "Delete process completed successfully."}, {Shown(0), Shown(2)})
        Assert.StartsWith("Backup completed successfully.", Shown(1))
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM inv_item_master").Rows(0)(0))
        ' Exactly one file matching the backup name pattern lies in the server's backup folder.
        Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(Pos.Sql.DataDir, "backup"), Pos.Database & "_Backup_*.bak"))
    End Sub

    <Fact>
    Public Sub Initializing_data_clears_the_period_s_sales_and_keeps_another_day_s()
        ' Order 7 falls today, inside the period chosen below; order 20 falls on 9/9/2025, outside
        ' it. @p0 serves as the order, line and payment id.
        For Each o In {New With {.id = 7, .day = Today}, New With {.id = 20, .day = #9/9/2025#}}
            Pos.Query("INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, job_order_ref, pos_shift_id, job_order_amt, sales_date) VALUES (@p0, 1, 1, N'R', 1, 9, @p1); " &
                      "INSERT INTO pos_job_order_tran (job_order_tran_id, job_order_id, item_master_id, qty, branch_master_id, company_master_id, drawer_branch_master_id, sales_date) VALUES (@p0, @p0, 1, 1, 1, 1, 1, @p1); " &
                      "INSERT INTO pos_job_order_payment (job_payment_id, job_order_id, net_amt, branch_master_id, company_master_id, drawer_branch_master_id, sales_date) VALUES (@p0, @p0, 9, 1, 1, 1, @p1)", o.id, o.day)
        Next
        Dim f = OpenPage(703)
        ' From and To are both today, so the period is a single day.
        Find(Of DateTimePicker)(f, "DateTimePickerFrom").Value = Today
        Find(Of DateTimePicker)(f, "DateTimePickerTo").Value = Today
        Find(Of CheckBox)(f, "systemSales").Checked = True

        Dim log = StartDelete(f)

        Assert.Contains("Delete process completed successfully.", log)
        ' The log lists each query it ran.
        Assert.Contains("Executed query: DELETE FROM pos_kds_tran_status", log)
        For Each t In {"pos_job_order_master", "pos_job_order_tran", "pos_job_order_payment"}
            ' Each of the three tables keeps only order 20.
            Assert.Equal({20}, Pos.Query("SELECT job_order_id FROM " & t).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray())
        Next
        Assert.Equal("Delete process completed successfully.", Shown.Last())
    End Sub

    <Fact>
    Public Sub Initializing_data_clears_the_period_s_unpaid_order_and_keeps_an_open_order_of_today()
        ' Neither order has a payment row: 7 in the period chosen, 20 held open today, after it.
        For Each o In {New With {.id = 7, .day = #1/15/2020#}, New With {.id = 20, .day = Today}}
            ' paid_status 0 and no payment rows, so only sales_date can place each order in or out
            ' of the period.
            Pos.Query("INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, job_order_ref, pos_shift_id, job_order_amt, paid_status, sales_date) VALUES (@p0, 1, 1, N'R', 1, 9, 0, @p1); " &
                      "INSERT INTO pos_job_order_tran (job_order_tran_id, job_order_id, item_master_id, qty, branch_master_id, company_master_id, drawer_branch_master_id, sales_date) VALUES (@p0, @p0, 1, 1, 1, 1, 1, @p1)", o.id, o.day)
        Next
        Dim f = OpenPage(703)
        ' January 2020 covers order 7 (1/15/2020) but not order 20, which is dated today.
        Find(Of DateTimePicker)(f, "DateTimePickerFrom").Value = #1/1/2020#
        Find(Of DateTimePicker)(f, "DateTimePickerTo").Value = #1/31/2020#
        Find(Of CheckBox)(f, "systemSales").Checked = True

        Assert.Contains("Delete process completed successfully.", StartDelete(f))
        For Each t In {"pos_job_order_master", "pos_job_order_tran"}
            Assert.Equal({20}, Pos.Query("SELECT job_order_id FROM " & t).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray())
        Next
    End Sub

    <Fact>
    Public Sub Initializing_data_clears_only_the_ticked_payment_method_s_sales()
        Dim f = OpenPage(703)
        Dim methods = Find(Of CheckedListBox)(f, "CheckedListBoxPaymentMethods")
        For k = 0 To 1
            ' Payments 1 and 2 take the type ids of the first two list items, from the text before
            ' "-"; an item "3-x" gives 3. The list must hold at least two items.
            Pos.Query("INSERT INTO pos_job_order_payment (job_payment_id, job_order_id, net_amt, branch_payment_type_id, branch_master_id, company_master_id, sales_date) VALUES (@p0, @p0, 9, @p1, 1, 1, @p2)", k + 1, CInt(methods.Items(k).ToString().Split("-"c)(0)), Today)
        Next
        ' Only the first method is ticked, so payment 1 is cleared and payment 2 stays.
        methods.SetItemChecked(0, True)
        Find(Of CheckBox)(f, "systemSales").Checked = True

        Assert.Contains("Delete process completed successfully.", StartDelete(f))
        Assert.Equal({2}, Pos.Query("SELECT job_payment_id FROM pos_job_order_payment").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub Initializing_data_refuses_the_menu_tables_without_the_password()
        Dim f = OpenPage(703)
        TickMenuTables(f, "guess")

        ' Refused, the box goes back to unticked.
        Assert.False(Find(Of CheckBox)(f, "menuSystem").Checked)
        ' Nothing but the denial was shown.
        Assert.Equal({"Incorrect password. Access Denied."}, Shown.ToArray())
    End Sub

    <Fact>
    Public Sub Call_centre_upgrade_reports_a_failed_step_and_answers_false()
        ' No schema holds load_call_centre_data, so the old data comes without its tables and the first
        ' step fails on them: the update rolls back, says why and answers False.
        Dim upgrade As New MelriLio.upgrade_call_centre_data
        Dim done = upgrade.update_call_centre_data()

        ' False is the update's own answer after it rolls back.
        Assert.False(done)
        Assert.NotEmpty(Shown)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopped first, so no tick runs over forms that are being disposed.
        Watch.Stop()
        ' The screens and previews this test opened go, so that no later test finds them open.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not Before.Contains(x) AndAlso Not TypeOf x Is MelriLio.frm_new_main AndAlso Not TypeOf x Is MelriLio.frmsplash).ToList()
            f.Dispose()
        Next
        ' Disposed last, after the screens that use its database are gone.
        Pos.Dispose()
    End Sub
End Class
