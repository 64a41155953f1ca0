' The POS screen (frm_pos) behind the licence check (PosBehindLicence), driven as a cashier drives it
' from frm_new_main's Point Of Sale button: the menu's group and item buttons, the function buttons
' (dispatched by id in frm_pos.BarcodeAndFunctions.vb) and the dialogs they open. Each test reads back the order rows,
' the report stand-in's spool (kitchen tickets, receipts, stickers) and what the screen shows.
' The menu: group "Sandwiches" with "Falafel wrap" (10.000, VAT 15% added: 11.500) and "Mint tea"
' (4.000, no VAT); the kitchen printer "Grill" takes the group; the take-away mode of the seeds.
Imports System.IO

''' <summary>
''' Drives the point-of-sale form end to end. Each test seeds rows through Pos.Query, opens the
''' screen with OnPos, clicks its grid cells and buttons, then checks database rows, the printer
''' spool files and fields read off the screen. Dialogs open modally from a click, so each handler
''' is registered with WhenShown before the click that opens it, and it runs once the dialog is up.
''' The Watch timer started in the constructor answers message boxes and payment-balance boxes and
''' records their texts in Messages and Balance, which the tests assert on. Kitchen tickets and
''' balance boxes finish asynchronously, so WaitKitchen and WaitBalance poll before a test prints
''' again or checks results.
''' </summary>
Public Class PosScreenTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test. Each test therefore gets its own
    ''' PosBehindLicence, runs the constructor's seed and login first and runs Dispose afterwards.
    ''' </summary>
    Private ReadOnly Pos As New PosBehindLicence
    Private ReadOnly Cashier As New CupsPrinter, Grill As New CupsPrinter
    ''' <summary>
    ''' The spool folder is unique per instance: eight hex characters of a new Guid keep one test
    ''' from reading another's spool files. Dispose deletes the folder with everything in it.
    ''' </summary>
    Private ReadOnly Spool As String = Path.Combine(Path.GetTempPath(), "pos-spool-" & Guid.NewGuid().ToString("N").Substring(0, 8))
    ''' <summary>The program's message boxes (frmmessage) shown during a test, answered Yes/Ok.</summary>
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>What the balance box after a payment showed (bill, paid, balance); it is clicked away.</summary>
    Private Balance As String
    ''' <summary>
    ''' This timer raises Tick, so it runs on the UI thread whenever that thread pumps messages,
    ''' including while a modal dialog is open. It can therefore answer boxes that the test's own
    ''' code is blocked behind. At 100 ms, a box is answered within about a tenth of a second of
    ''' becoming answerable.
    ''' </summary>
    Private ReadOnly Watch As New Timer With {.Interval = 100}

    ''' <summary>
    ''' The order of steps matters. The environment and PATH are set before anything prints, the
    ''' seed is written before the login that reads it, and the watch starts last.
    ''' </summary>
    Public Sub New()
        ' Report output lands in this folder as one text file per printer. Printed and the spool
        ' searches in the tests read those files.
        Environment.SetEnvironmentVariable("REPORT_SPOOL", Spool)
        ' The pole display writes into the same folder. The barcode test reads COM1.txt from it.
        Environment.SetEnvironmentVariable("POLE_DISPLAY_DIR", Spool)
        ' The receipt and sticker printers are made the default through the PrintUI stand-in; the
        ' drawer kick (c:\escapes.txt, "print") goes to the DOS print stand-in.
        Dim stubs = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(PosScreenTests).Assembly.Location), "..", "..", "..", "..", "..", "stubs"))
        ' Both helper programs are looked up on PATH. The build output folder of each is added so
        ' that the program's calls reach them.
        For Each stub In {"PrintUI", "DosPrint"}
            ' This is each helper's output folder for a .NET Framework 4.8 build, under the stubs
            ' folder five levels above the test assembly.
            Dim dir = Path.Combine(stubs, stub, "bin", "Debug", "net48")
            ' PATH is checked before anything is prepended. The constructor runs once per test in
            ' the same process, and without the check PATH would gain two entries for every test.
            ' Prepending also puts these folders ahead of any program of the same name elsewhere
            ' on PATH.
            If Not Environment.GetEnvironmentVariable("PATH").Contains(dir) Then Environment.SetEnvironmentVariable("PATH", dir & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Next
        ' Where "c:" is not a drive, it is an ordinary folder name relative to the working
        ' directory. Creating it gives the drawer file a folder to be written into. Where the
        ' folder already exists, this call changes nothing.
        Directory.CreateDirectory("c:")
        ' Mono reads the printer list once a process; reading the installed printers reads it again,
        ' so that the queues added for this test are known.
        For Each name As String In Drawing.Printing.PrinterSettings.InstalledPrinters
        Next
        ' Seeds the menu, the tax group, the kitchen routing and an open shift and drawer. Worked
        ' totals: the wrap's 10 in VAT group 1 (15%, added because vat_mode is 1) comes to 11.500,
        ' and the tea's 4 has no group, giving 15.500 with 1.500 VAT. The DELETEs drop the
        ' parameter rows about to be inserted so each appears once. Every function is granted to
        ' POS 1 on an 8 by 3 grid. Shift 1 and drawer 1 are dated today, and payments later point
        ' to them.
        Pos.Query("INSERT INTO sys_tax_master (tax_en_name, tax_ar_name, percentage) VALUES (N'VAT', N'VAT', 15);
            INSERT INTO sys_tax_group_master (tax_group_id, tax_group_en_name, tax_group_ar_name) VALUES (1, N'VAT 15', N'VAT 15');
            INSERT INTO sys_tax_group_details (tax_group_id, tax_id) VALUES (1, 1);
            INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, specifications_ar_name, sort) VALUES (11, 1, N'Sandwiches', N'Sandwiches', 1);
            INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, tax_group_id, vat_mode) VALUES (101, N'Falafel wrap', N'Falafel wrap', 1, 1, 1), (102, N'Mint tea', N'Mint tea', 1, 0, 0);
            INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (101, 11), (102, 11);
            INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor) VALUES (1, 101, N'6001', N'', 1, 1), (2, 102, N'6002', N'', 1, 1);
            INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, price_list_master_id, barcode, unit_master_id, factor, sales_price, net_price) VALUES (101, 1, 1, N'6001', 1, 1, 10, 10), (102, 2, 1, N'6002', 1, 1, 4, 4);
            INSERT INTO pos_kitchen_printer_master (pos_kitchen_printer_name, pos_kitchen_printer_path, printer_design_id, branch_master_id) VALUES (N'Grill', @p1, 2, 1);
            INSERT INTO pos_kitchen_printer_items (pos_kitchen_printer_id, specifications_id) VALUES (1, 11);
            DELETE FROM sys_parameter_value WHERE sys_parameter_id = 24; DELETE FROM sys_pos_parameter_value WHERE sys_parameter_id IN (17, 21, 27, 46);
            INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 24, N'1');
            INSERT INTO sys_pos_parameter_value (sys_pos_id, branch_master_id, company_master_id, sys_parameter_id, value) VALUES (1, 1, 1, 17, @p0), (1, 1, 1, 21, N'1'), (1, 1, 1, 27, N'1'), (1, 1, 1, 46, N'1');
            INSERT INTO pos_functions (pos_id, function_id) SELECT 1, function_id FROM pos_function_master;
            UPDATE sys_pos_master SET function_column_count = 8, function_row_count = 3 WHERE sys_pos_id = 1;
            INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar) VALUES (N'1', N'Huda Saleh', N'Huda Saleh');
            INSERT INTO pos_shift_master (pos_shift_id, pos_shift_date, status, branch_master_id, company_master_id, emp_id, sys_pos_id) VALUES (1, CONVERT(date, GETDATE()), 1, 1, 1, 1, 1);
            INSERT INTO pos_open_drawer_master (open_drawer_master_id, pos_shift_id, emp_id, sys_pos_id, status, open_time, sales_date, branch_master_id, company_master_id) VALUES (1, 1, 1, 1, 1, GETDATE(), CONVERT(date, GETDATE()), 1, 1);", Cashier.Name, Grill.Name)
        ' The menu, printers and parameters are read at login: the cashier logs in again.
        WhenShown(Function(f) TypeOf f Is MelriLio.frm_login, Sub(f)
                                                                ' frm_login is shown from inside Login, so this
                                                                ' handler is registered before that call. It fills
                                                                ' the password and confirms once the form is shown.
                                                                Find(Of TextBox)(f, "txt_password").Text = PosBehindLicence.Password
                                                                Find(Of Button)(f, "btn_ok").PerformClick()
                                                            End Sub)
        ' Logging in again reads the seed just written: the menu, the kitchen printer, the
        ' parameters and the function grid all come from the rows above.
        MelriLio.My.MyProject.Forms.frmsplash.Login()
        ' The watch answers boxes the test cannot reach directly, because they are shown modally
        ' from inside the click that raised them.
        AddHandler Watch.Tick, Sub()
                                   ' A box shows its Yes or Ok button in its Load: a click before that is lost. A box still
                                   ' open a second after its answer is answered again; its text is noted once.
                                   For Each f In Application.OpenForms.OfType(Of MelriLio.frmmessage)().Where(Function(x) x.Visible AndAlso (x.yes.Visible OrElse x.ok.Visible) AndAlso (x.Tag Is Nothing OrElse Now > CDate(x.Tag))).ToList()
                                       ' first is read before Tag is overwritten on the next line.
                                       ' Only the first answer to a box records its text.
                                       Dim first = f.Tag Is Nothing
                                       ' Tag now holds a deadline one second ahead. The ten or so
                                       ' ticks in that second skip the box, so a click already
                                       ' posted is not repeated on every tick.
                                       f.Tag = Now.AddSeconds(1)
                                       ' A print thread's box runs on that thread: the click goes there.
                                       f.BeginInvoke(Sub()
                                                         ' The text is noted on the first answer only. A box
                                                         ' that has to be answered again still counts once in
                                                         ' Messages, which tests compare as an exact list.
                                                         If first Then Messages.Add(f.LinkLabel1.Text)
                                                         ' Yes is preferred over Ok. Confirmation questions,
                                                         ' such as the staff-food and close-bill ones, are
                                                         ' therefore accepted.
                                                         If f.yes.Visible Then f.yes.PerformClick() Else f.ok.PerformClick()
                                                     End Sub)
                                   Next
                                   ' Each balance box is handled once: the Tag set on the next
                                   ' line keeps later ticks away from it.
                                   For Each f In Application.OpenForms.OfType(Of MelriLio.frm_payment_balance)().Where(Function(x) x.Visible AndAlso x.Tag Is Nothing).ToList()
                                       f.Tag = "clicked"
                                       ' The box FadeOut shows without waiting: a click on it closes it.
                                       f.Invoke(Sub()
                                                    ' Invoke waits until this runs, so Balance is set
                                                    ' before the tick ends. It joins bill, paid and
                                                    ' balance with spaces, for example "15.500 20.000
                                                    ' 4.500" for a 15.500 bill paid with 20.
                                                    Balance = f.txt_total_bill.Text & " " & f.txt_paid.Text & " " & f.txt_balance_due.Text
                                                    ' OnClick is protected, so it is reached by
                                                    ' reflection. Calling it raises Click just as a
                                                    ' click on the box would, which closes the box.
                                                    f.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
                                                End Sub)
                                   Next
                               End Sub
        ' The watch starts after the login, so only boxes from the tests onward are answered and
        ' noted.
        Watch.Start()
    End Sub

    ''' <summary>
    ''' WhenOpen once the form has been shown (Mono's Form.shown_raised; Shown comes after Load): a
    ''' step taken while Load still runs (myform's translation pumps events) is undone by what Load
    ''' and Shown set after it.
    ''' </summary>
    Private Shared Sub WhenShown(fits As Func(Of Form, Boolean), act As Action(Of Form))
        ' fits is checked first, so Form's private shown_raised field is read by reflection only
        ' on forms that already match. The combined test is then handed to WhenOpen.
        WhenOpen(Function(f) fits(f) AndAlso CBool(GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)), act)
    End Sub

    ''' <summary>Opens the POS screen from the main form and runs act on it once it has loaded.</summary>
    Private Sub OnPos(act As Action(Of MelriLio.frm_pos))
        ' act runs inside the handler, not on the test's own call stack. An exception from it is
        ' therefore kept here and raised after the click that opened the screen returns.
        Dim failure As Exception = Nothing
        ' The screen is taken only once it reports Is_loaded and its frmwait overlay is hidden.
        ' act never runs while the overlay still shows.
        WhenShown(Function(f) TypeOf f Is MelriLio.frm_pos AndAlso CType(f, MelriLio.frm_pos).Is_loaded AndAlso Not CType(f, MelriLio.frm_pos).frmwait.Visible,
                 Sub(f)
                     Try
                         act(CType(f, MelriLio.frm_pos))
                     Catch ex As Exception
                         failure = ex
                     End Try
                     ' The screen is closed whether act passed or failed. The checks that follow
                     ' OnPos read the database only after the screen has closed.
                     f.Close()
                 End Sub)
        ' The screen is opened from the main form's POS button, as a cashier would open it.
        Pos.Main.btn_pos.PerformClick()
        ' The original exception is wrapped as the inner exception, so its message and stack stay
        ' in the test output.
        If failure IsNot Nothing Then Throw New Exception("On the POS screen: " & failure.Message, failure)
    End Sub

    ''' <summary>A mouse click on the cell of a button grid (pos_menu_button / pos_function_button) whose row fits.</summary>
    Private Shared Sub Press(grid As Control, fits As Func(Of DataRow, Boolean))
        ' The grid's cells are read through its Items property by reflection and then late bound.
        ' This works the same for pos_menu_button and pos_function_button.
        Dim items = CType(grid.GetType().GetProperty("Items").GetValue(grid), IEnumerable).Cast(Of Object)()
        ' Cells without Item_Data are empty slots and are skipped. First throws when no cell fits,
        ' which fails the test at that step.
        Dim cell = items.First(Function(i) i.Item_Data IsNot Nothing AndAlso fits(CType(i.Item_Data, DataRow)))
        Dim r As Drawing.Rectangle = cell.Rec
        ' The press lands two pixels inside the cell's top-left corner, so the point falls in the
        ' cell rather than on its edge.
        MouseDown(grid, r.X + 2, r.Y + 2)
    End Sub

    Private Shared Sub MouseDown(c As Control, x As Integer, y As Integer)
        ' OnMouseDown is protected and is reached by reflection. A single left-button press at (x,
        ' y) is what the button grids react to.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    Private Shared Sub Item(p As MelriLio.frm_pos, group As String, name As String)
        ' The group is pressed first because the item grid shows that group's items. The item is
        ' then found by its English name.
        Press(p.Usr_menu_groups.Pos_menu_button1, Function(r) CStr(r("specifications_en_name")) = group)
        Press(p.Usr_menu1.Pos_menu_button1, Function(r) CStr(r("item_master_en_name")) = name)
    End Sub

    Private Shared Sub Fn(p As MelriLio.frm_pos, function_id As Integer)
        ' Function buttons are matched by function_id, not by caption or position, so a changed
        ' layout of the 8 by 3 grid does not move the target.
        Press(p.Usr_functions1.pos_function_button1, Function(r) CInt(r("function_id")) = function_id)
    End Sub

    ''' <summary>
    ''' An order-mode button of a dialog's mode bar (Usr_functions1). What it raises is kept as a
    ''' message and the dialog closed, so that no modal dialog is left waiting.
    ''' </summary>
    Private Sub Mode(f As Form, name As String)
        ' The mode bar's button is matched by job_order_mode_en_name. A failure while pressing it
        ' is noted, and f is closed through Answer.
        Answer(f, Sub() Press(Find(Of MelriLio.pos_function_button)(f, "pos_function_button1"), Function(r) CStr(r("job_order_mode_en_name")) = name))
    End Sub

    ''' <summary>Runs act on a dialog; what it raises is kept as a message and the dialog closed.</summary>
    Private Sub Answer(f As Form, act As Action)
        ' A modal dialog left open after a failure would block the test. Closing it lets the
        ' caller's click return, and the recorded message makes the test's Assert.Empty(Messages)
        ' fail.
        Try
            act()
        Catch ex As Exception
            ' GetBaseException unwraps the TargetInvocationException that reflected calls such as
            ' MouseDown add, leaving the message of the failure itself.
            Messages.Add(ex.GetBaseException().Message)
            f.Close()
        End Try
    End Sub

    ''' <summary>The payment dialog, answered with this amount tendered and Save and Print (after first).</summary>
    Private Shared Sub PayWhenAsked(amount As String, Optional seen As Action(Of MelriLio.frm_pos_job_payment) = Nothing, Optional first As Action(Of MelriLio.frm_pos_job_payment) = Nothing)
        ' This only registers the handler. The caller's next click, Collect or the return screen's
        ' total button, opens the dialog.
        WhenShown(Function(f) TypeOf f Is MelriLio.frm_pos_job_payment, Sub(f)
                                                                          Dim pay = CType(f, MelriLio.frm_pos_job_payment)
                                                                          ' first runs before the amount is typed, for steps
                                                                          ' such as adding and deleting a payment row.
                                                                          If first IsNot Nothing Then first(pay)
                                                                          ' The amount is typed as the cashier would type it.
                                                                          ' Save and Print then takes it.
                                                                          pay.txt_collect.Text = amount
                                                                          pay.btn_save_print.PerformClick()
                                                                          ' seen runs after the save, so it reads what the
                                                                          ' dialog shows at that point, such as the change
                                                                          ' due.
                                                                          If seen IsNot Nothing Then seen(pay)
                                                                      End Sub)
    End Sub

    Private Function Printed(printer As String) As String
        ' Each printer name has one file in the spool folder. A missing file reads as empty, so
        ' Contains fails and DoesNotContain passes.
        Dim f = Path.Combine(Spool, printer & ".txt")
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    <Fact>
    Public Sub Order_entry_and_Done_save_the_order_and_send_its_kitchen_ticket()
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Item(p, "Sandwiches", "Mint tea")
                  ' 11.500 for the wrap plus 4.000 for the tea.
                  Assert.Equal("15.500", p.txt_total_bill.Text)
                  ' 15% of the wrap's 10.000. The tea carries no VAT.
                  Assert.Equal("1.500", p.btn_vat.Text)
                  ' Function 1 is Done.
                  Fn(p, 1)
                  WaitKitchen()
                  ' After Done, the screen's line table is empty and ready for the next order.
                  Assert.Equal(0, p.dst_job_order.Tables("tran").Rows.Count)
              End Sub)
        ' Single fails if Done saved no order or more than one.
        Dim order = Pos.Query("SELECT job_order_id, job_order_amt, vat_amt, fire, paid_status, job_order_mode_id FROM pos_job_order_master").Rows.Cast(Of DataRow).Single()
        ' fire is 1 for the first send to the kitchen, paid_status is 0 because nothing is paid,
        ' and mode 1 is the seed's take-away.
        Assert.Equal({"15.500", "1.500", "1", "0", "1"}, {order("job_order_amt"), order("vat_amt"), order("fire"), order("paid_status"), order("job_order_mode_id")}.Select(Function(v) v.ToString()).ToArray())
        ' Waits until both lines are marked printed, because the ticket goes out on another
        ' thread.
        WaitFor(Function() Pos.Query("SELECT * FROM pos_job_order_tran WHERE printed = 1").Rows.Count = 2)
        ' Names are trimmed before comparing. The wrap's net_price includes its VAT.
        Dim lines = Pos.Query("SELECT item_master_en_name, qty, net_price FROM pos_job_order_tran ORDER BY job_order_tran_id").Rows.Cast(Of DataRow).Select(Function(r) $"{CStr(r(0)).Trim()} {r(1)} {r(2)}").ToArray()
        Assert.Equal({"Falafel wrap 1.000 11.500", "Mint tea 1.000 4.000"}, lines)
        ' The kitchen ticket goes to the Grill queue, which the seed routes the Sandwiches group
        ' to.
        Assert.Contains("printer = Grill", Printed(Grill.Name))
        Assert.Contains("Mint tea", Printed(Grill.Name))
        ' Done also prints a bill copy on the cashier's printer.
        Assert.Contains("header = Bill Copy", Printed(Cashier.Name))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Collect_takes_the_payment_closes_the_order_and_prints_the_receipt()
        ' The change shown in the payment dialog after the save is captured for the check below.
        Dim change As String = Nothing
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Item(p, "Sandwiches", "Mint tea")
                  ' Cash 5 added, its row clicked and deleted: it is not paid.
                  PayWhenAsked("20", Sub(dlg) change = dlg.txt_total_balance.Text,
                               Sub(dlg)
                                   dlg.txt_collect.Text = "5"
                                   dlg.btn_sub_add.PerformClick()
                                   ' Hidden columns have no display rectangle. The cell in row 0
                                   ' of the first visible column is clicked to select the 5 cash
                                   ' row.
                                   Dim r = dlg.dg_payment.GetCellDisplayRectangle(dlg.dg_payment.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index, 0, False)
                                   MouseDown(dlg.dg_payment, r.X + 2, r.Y + 2)
                                   dlg.btn_delete_payment.PerformClick()
                               End Sub)
                  ' Function 7 is Collect. It opens the payment dialog that PayWhenAsked answers.
                  Fn(p, 7)
                  ' The waits also run inside the screen, so the balance box and the kitchen print
                  ' finish before the screen is closed.
                  WaitBalance()
                  WaitKitchen()
              End Sub)
        ' Both waits return at once if their conditions already hold. They guard the checks below.
        WaitBalance()
        WaitKitchen()
        ' The balance box shows 20.000 - 15.500 = 4.500.
        Assert.Equal("15.500 20.000 4.500", Balance)
        ' The dialog's own balance after Save and Print shows the same change.
        Assert.Equal("4.500", change)
        Dim order = Pos.Query("SELECT job_order_amt, paid_status FROM pos_job_order_master").Rows(0)
        ' paid_status is now 1, and the amount is unchanged by the payment.
        Assert.Equal({"15.500", "1"}, {order(0).ToString(), order(1).ToString()})
        Dim pay = Pos.Query("SELECT paid, net_amt, branch_payment_type_id, open_drawer_master_id FROM pos_job_order_payment").Rows.Cast(Of DataRow).Single()
        ' Only the 20 is saved, with net_amt equal to the bill, on payment type 1 and the seed's
        ' open drawer 1.
        Assert.Equal({"20.000", "15.500", "1", "1"}, pay.ItemArray.Select(Function(v) v.ToString()).ToArray())
        Dim receipt = Printed(Cashier.Name)
        Assert.Contains("header = Receipt", receipt)
        ' The receipt shows one payment row; the deleted 5 is not on it.
        Assert.Contains("Table payment (1 rows)", receipt)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Find_brings_an_order_back_and_Done_sends_only_the_added_line_to_the_kitchen()
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Fn(p, 1)
                  WaitKitchen()
                  ' Registered before Find opens the dialog. The Take Away filter lists the order
                  ' saved just above.
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_retrive_orders, Sub(f)
                                                  Dim find = CType(f, MelriLio.frm_retrive_orders)
                                                  Mode(find, "Take Away")
                                                  find.dg_orders.Rows(0).Selected = True
                                                  find.btn_retrieve.PerformClick()
                                              End Sub)
                  ' Function 2 is Find.
                  Fn(p, 2)
                  ' The order is back on screen with the wrap's 11.500.
                  Assert.Equal("11.500", p.txt_total_bill.Text)
                  Item(p, "Sandwiches", "Mint tea")
                  ' The order brought back after Done shows its names: the Name column is as wide as Price (Mono left it 6 px).
                  Assert.InRange(p.dg_order_details.Columns("item_master_en_name").Width, p.dg_order_details.Columns("net_price").Width, p.dg_order_details.ClientSize.Width)
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        Dim order = Pos.Query("SELECT job_order_amt, fire FROM pos_job_order_master").Rows.Cast(Of DataRow).Single()
        ' 11.500 + 4.000 = 15.500, and fire is 2 for the second send.
        Assert.Equal({"15.500", "2"}, {order(0).ToString(), order(1).ToString()})
        ' Splitting on the report marker gives one piece before the first ticket and one piece per
        ' ticket, so 3 means two kitchen tickets.
        WaitFor(Function() Split(Printed(Grill.Name), "Report: rpt_kitchen.rpt").Length = 3)
        WaitFor(Function() Pos.Query("SELECT * FROM pos_job_order_tran WHERE printed = 1").Rows.Count = 2)
        ' Piece 2 is the second ticket.
        Dim second = Split(Printed(Grill.Name), "Report: rpt_kitchen.rpt")(2)
        Assert.Matches("Mint tea\s*\|[^\n]*", second)
        ' The second ticket has no Grill row for the wrap, because the wrap went on the first
        ' ticket.
        Assert.DoesNotMatch("\| Grill \|[^\n]*Falafel", second)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub A_paid_line_is_returned_from_the_receipts_and_refunded()
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Item(p, "Sandwiches", "Mint tea")
                  PayWhenAsked("20")
                  Fn(p, 7)
                  WaitBalance()
                  WaitKitchen()
                  ReturnFromReceipts(p, Sub(ret)
                                            ' Only the wrap's row is selected. Return moves it to
                                            ' the return bill.
                                            ret.Usr_bill2.dg_bill.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("item_master_en_name").Value).StartsWith("Falafel")).Selected = True
                                            ret.btn_return.PerformClick()
                                            ' The return bill holds the wrap's 11.500.
                                            Assert.Equal("11.500", ret.Usr_bill1.txt_total_bill.Text)
                                            ' Registered before the total button opens the refund
                                            ' dialog, which is answered with the full 11.500.
                                            PayWhenAsked("11.500")
                                            ret.btn_total.PerformClick()
                                        End Sub)
                  WaitKitchen()
              End Sub)
        ' Orders of type 2 are returns. Their amounts are negative: -11.500 with -1.500 VAT,
        ' marked paid.
        Dim ret_order = Pos.Query("SELECT job_order_amt, vat_amt, paid_status FROM pos_job_order_master WHERE pos_job_order_type_id = 2").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"-11.500", "-1.500", "1"}, ret_order.ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' The returned quantity is kept as minus one.
        Assert.Equal("-1.000", Pos.Query("SELECT qty FROM pos_job_order_tran t JOIN pos_job_order_master m ON m.job_order_id = t.job_order_id WHERE m.pos_job_order_type_id = 2").Rows(0)(0).ToString())
        ' The refund's payment row holds the amount paid back.
        Assert.Equal("11.500", Pos.Query("SELECT net_amt FROM pos_job_order_payment WHERE pos_job_order_type_id = 2").Rows(0)(0).ToString())
        ' The returned line is kept against the invoice line it came from.
        Dim back = Pos.Query("SELECT r.qty FROM pos_job_order_tran_return r JOIN pos_job_order_tran t ON t.job_order_tran_id = r.job_order_tran_id AND t.job_order_id = r.job_order_id JOIN pos_job_order_master m ON m.job_order_id = r.return_job_order_id WHERE t.item_master_id = 101 AND m.pos_job_order_type_id = 2")
        Assert.Equal("-1.000", back.Rows.Cast(Of DataRow).Single()(0).ToString())
        Assert.Contains("header = Return Invoice", Printed(Cashier.Name))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Opens the return screen from the receipts (function 4) on the paid sale of the day and runs act on it.</summary>
    Private Sub ReturnFromReceipts(p As MelriLio.frm_pos, act As Action(Of MelriLio.frm_return_job_order))
        ' The receipts list is filtered to Take Away. The first row with a positive amount is the
        ' sale, so a return saved in an earlier step is not picked.
        WhenShown(Function(f) TypeOf f Is MelriLio.frm_receipt, Sub(f)
                                                                 Dim rc = CType(f, MelriLio.frm_receipt)
                                                                 Mode(rc, "Take Away")
                                                                 ' The amount is read from the row's bound
                                                                 ' DataRowView, not from the grid cell text.
                                                                 rc.dg_orders.Rows.Cast(Of DataGridViewRow).First(Function(r) CDec(CType(r.DataBoundItem, DataRowView)("job_order_amt")) > 0).Selected = True
                                                                 ' Registered before Return opens the return screen.
                                                                 ' The receipts dialog is closed after that screen
                                                                 ' returns.
                                                                 WhenShown(Function(g) TypeOf g Is MelriLio.frm_return_job_order, Sub(g) act(CType(g, MelriLio.frm_return_job_order)))
                                                                 rc.btn_return.PerformClick()
                                                                 rc.Close()
                                                             End Sub)
        Fn(p, 4)
    End Sub

    <Fact>
    Public Sub A_paid_receipt_is_printed_again_from_the_receipts()
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Mint tea")
                  PayWhenAsked("4")
                  Fn(p, 7)
                  WaitBalance()
                  WaitKitchen()
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_receipt, Sub(f)
                                                                           Dim rc = CType(f, MelriLio.frm_receipt)
                                                                           Mode(rc, "Take Away")
                                                                           ' The only paid sale of the test is in the first
                                                                           ' row.
                                                                           rc.dg_orders.Rows(0).Selected = True
                                                                           rc.Button1.PerformClick()
                                                                           rc.Close()
                                                                       End Sub)
                  Fn(p, 4)
              End Sub)
        Assert.Contains("header = Print Paid Receipt", Printed(Cashier.Name))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Staff_food_saves_the_order_at_no_charge()
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Fn(p, 12)
                  ' The whole order is at no charge: the wrap's 11.500 becomes 0.000.
                  Assert.Equal("0.000", p.txt_total_bill.Text)
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        ' The confirmation is the only box raised, and the watch answered Yes to it.
        Assert.Equal({"Are you sure you want to give full order as staff food?"}, Messages)
        Assert.Equal("0.000", Pos.Query("SELECT job_order_amt FROM pos_job_order_master").Rows(0)(0).ToString())
        ' The line, not only the total, is saved at no price.
        Assert.Equal("0.000", Pos.Query("SELECT net_price FROM pos_job_order_tran").Rows(0)(0).ToString())
    End Sub

    <Fact>
    Public Sub Close_bill_drops_the_order_on_screen_unsaved()
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Fn(p, 9)
                  ' The screen's line table is empty right after the answer.
                  Assert.Equal(0, p.dst_job_order.Tables("tran").Rows.Count)
              End Sub)
        Assert.Equal({"Are you sure you want to close current bill?"}, Messages)
        Assert.Equal(0, Pos.Query("SELECT * FROM pos_job_order_master").Rows.Count)
    End Sub

    <Fact>
    Public Sub A_credit_customer_pays_and_gets_a_receipt_voucher()
        OnPos(Sub(p)
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_credit_customer, Sub(f)
                                                                                   Dim cc = CType(f, MelriLio.frm_credit_customer)
                                                                                   WhenShown(Function(g) TypeOf g Is MelriLio.frm_select_credit_customer, Sub(g)
                                                                                                                                                           Dim pick = CType(g, MelriLio.frm_select_credit_customer)
                                                                                                                                                           ' The search text narrows the list. The first row's
                                                                                                                                                           ' customer_id cell is then made current and chosen.
                                                                                                                                                           pick.txt_find.Text = "Huda"
                                                                                                                                                           pick.DataGridView1.CurrentCell = pick.DataGridView1.Rows(0).Cells("customer_id")
                                                                                                                                                           pick.Button1.PerformClick()
                                                                                                                                                       End Sub)
                                                                                   ' Button1 opens the picker registered just above.
                                                                                   ' The chosen name then shows on the voucher dialog.
                                                                                   cc.Button1.PerformClick()
                                                                                   Assert.Equal("Huda Saleh", cc.txt_customer_name.Text)
                                                                                   cc.txt_cash.Text = "7"
                                                                                   ' Button2 saves. The watch answers the box that
                                                                                   ' confirms it, and that box's text is the one
                                                                                   ' message expected.
                                                                                   cc.Button2.PerformClick()
                                                                               End Sub)
                  Fn(p, 13)
              End Sub)
        Assert.Equal({"saved receipt voucher"}, Messages)
        ' 7.000 in net_amt, assign_to 1, and the open shift 1.
        Assert.Equal({"7.000", "1", "1"}, Pos.Query("SELECT net_amt, assign_to, pos_shift_id FROM pos_job_order_payment").Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' The customer's row holds the payment negated: -7.000 for customer 1.
        Assert.Equal({"1", "-7.000"}, Pos.Query("SELECT customer_id, net_amt FROM pos_job_order_payment_customer").Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' Any spool file may hold the voucher, whichever printer it went to.
        Assert.Contains(Directory.GetFiles(Spool, "*.txt"), Function(f) File.ReadAllText(f).Contains("Report: rpt_credit_customer_receipt.rpt"))
    End Sub

    <Fact>
    Public Sub Stickers_print_one_a_unit_and_mark_the_lines()
        OnPos(Sub(p)
                  ' Set before the item, so the line takes quantity 2.
                  p.btn_qty.Text = 2
                  Item(p, "Sandwiches", "Falafel wrap")
                  Fn(p, 1)
                  WaitKitchen()
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_print_sticker, Sub(f)
                                                                                 Dim st = CType(f, MelriLio.frm_print_sticker)
                                                                                 Mode(st, "Take Away")
                                                                                 st.dg_orders.Rows(0).Selected = True
                                                                                 st.Button2.PerformClick()
                                                                                 st.Close()
                                                                             End Sub)
                  ' Function 22 opens the sticker dialog registered above.
                  Fn(p, 22)
              End Sub)
        ' Single fails if no spool file, or more than one, holds stickers.
        Dim stickers = Directory.GetFiles(Spool, "*.txt").Select(Function(f) File.ReadAllText(f)).Where(Function(t) t.Contains("Report: rpt_bill_sticker.rpt")).Single()
        ' Three pieces around the marker mean two stickers.
        Assert.Equal(3, Split(stickers, "Report: rpt_bill_sticker.rpt").Length)
        ' The line is marked as stickered.
        Assert.Equal("True", Pos.Query("SELECT stickered FROM pos_job_order_tran").Rows(0)(0).ToString())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Daily_market_keeps_the_day_quantities_of_a_store()
        ' The daily market is kept per store, so one store of the branch is seeded.
        Pos.Query("INSERT INTO inventory_master (inventory_master_name, branch_master_id, company_master_id) VALUES (N'Main store', 1, 1)")
        OnPos(Sub(p)
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_daily_market, Sub(f)
                                                                                Dim dm = CType(f, MelriLio.frm_daily_market)
                                                                                ' The date is set to yesterday and then to today.
                                                                                ' ValueChanged is raised only when the value
                                                                                ' changes, so the second set loads today's rows even
                                                                                ' if the picker already showed today.
                                                                                dm.DateTimePicker1.Value = Today.AddDays(-1)
                                                                                dm.DateTimePicker1.Value = Today
                                                                                ' The first row whose Name starts with the tea's
                                                                                ' name is the one filled in.
                                                                                Dim row = dm.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Name").Value).StartsWith("Mint tea"))
                                                                                row.Cells("buy_qty").Value = 5
                                                                                row.Cells("damage_qty").Value = 1
                                                                                dm.Close()
                                                                            End Sub)
                  Fn(p, 21)
              End Sub)
        Dim day = Pos.Query("SELECT item_master_id, buy_qty, damage_qty, close_qty FROM inv_daily_market").Rows.Cast(Of DataRow).Single()
        ' Item 102 is the tea. 5 bought - 1 damaged = 4.000 left at close.
        Assert.Equal({"102", "5.000", "1.000", "4.000"}, day.ItemArray.Select(Function(v) v.ToString()).ToArray())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Barcode_comment_and_alias_go_on_the_order_and_the_pole_display_shows_the_item()
        OnPos(Sub(p)
                  ' 6002 is the tea's barcode, and Button26 enters it.
                  p.txt_barcode.Text = "6002"
                  p.Button26.PerformClick()
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_job_order_comment, Sub(f)
                                                                                     CType(f, MelriLio.frm_job_order_comment).txt_comment.Text = "No sugar"
                                                                                     CType(f, MelriLio.frm_job_order_comment).btn_ok.PerformClick()
                                                                                 End Sub)
                  ' Function 5 opens the comment dialog registered above.
                  Fn(p, 5)
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_job_order_alias, Sub(f)
                                                                                   CType(f, MelriLio.frm_job_order_alias).txt_alias.Text = "Window seat"
                                                                                   CType(f, MelriLio.frm_job_order_alias).btn_ok.PerformClick()
                                                                               End Sub)
                  ' Function 6 opens the alias dialog.
                  Fn(p, 6)
                  ' The comment shows on the screen straight away.
                  Assert.Equal("No sugar", p.lbl_comment.Text)
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        Assert.Equal({"No sugar", "Window seat"}, Pos.Query("SELECT job_order_comment, job_order_alias FROM pos_job_order_master").Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' The barcode entered is kept on the line together with the tea's price.
        Assert.Equal({"Mint tea", "6002", "4.000"}, Pos.Query("SELECT item_master_en_name, barcode, net_price FROM pos_job_order_tran").Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' The pole display (POS parameter 46: port 1) shows the item and its price.
        Assert.Equal(Chr(12) & "Mint tea" & vbCrLf & "4.000", File.ReadAllText(Path.Combine(Spool, "COM1.txt")))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>The dine-in mode (3), a floor section and its table T1.</summary>
    Private Sub DineInFloor()
        Pos.Query("INSERT INTO pos_job_order_mode_list (job_order_mode_id, job_order_mode_en_name, job_order_mode_ar_name, assign_to, branch_master_id, company_master_id, sort, ask_waiter_id, count_of_receipt_copy, count_of_done_copy) VALUES (3, N'Dine In', N'Dine In', 3, 1, 1, 3, 0, 1, 1);
            INSERT INTO sys_company_diagram (company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id, require_guest) VALUES (6, N'Hall', N'Hall', 1, 0);
            INSERT INTO sys_section_component_master (company_diagram_id, section_component_en_caption, loc_x, loc_y, size_width, size_height) VALUES (1, N'T1', 10, 10, 60, 60);")
        ' The mode list is read at login, so it is loaded again to include the new mode.
        MelriLio.My.MyProject.Forms.frmsplash.load_pos_job_order_mode_list()
    End Sub

    ''' <summary>Dine-in at table T1, picked on the floor plan of the order-mode dialog.</summary>
    Private Sub AtTable(p As MelriLio.frm_pos)
        WhenShown(Function(f) TypeOf f Is MelriLio.frm_select_job_order_mode, Sub(f)
                                                                               ' Clicked at (30, 30), which lies inside T1's square
                                                                               ' from 10 to 70 on both axes.
                                                                               WhenShown(Function(g) TypeOf g Is MelriLio.frm_select_tables, Sub(g) MouseDown(Find(Of Control)(g, "UserControl11"), 30, 30))
                                                                               ' Registered before Dine In is pressed, because
                                                                               ' pressing it opens the table picker.
                                                                               Mode(f, "Dine In")
                                                                           End Sub)
        ' The screen's mode button opens the mode dialog.
        p.btn_job_order_mode.PerformClick()
    End Sub

    <Fact>
    Public Sub Dine_in_books_the_table_picked_on_the_floor_plan()
        DineInFloor()
        OnPos(Sub(p)
                  AtTable(p)
                  ' The picked table shows on the screen.
                  Assert.Equal("T1", p.lbl_table_no.Text)
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        Dim order = Pos.Query("SELECT job_order_id, job_order_mode_id FROM pos_job_order_master").Rows.Cast(Of DataRow).Single()
        Assert.Equal(3, CInt(order("job_order_mode_id")))
        Dim book = Pos.Query("SELECT b.section_component_id, j.job_order_id, j.pos_job_order_book_status_id FROM pos_book_master b JOIN pos_job_order_book j ON j.book_master_id = b.book_master_id").Rows.Cast(Of DataRow).Single()
        ' Section component 1 is T1, booked for this order with status 1.
        Assert.Equal({"1", order("job_order_id").ToString(), "1"}, book.ItemArray.Select(Function(v) v.ToString()).ToArray())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Car_order_keeps_its_car_number_and_the_waiter_asked_for()
        Pos.Query("INSERT INTO pos_job_order_mode_list (job_order_mode_id, job_order_mode_en_name, job_order_mode_ar_name, assign_to, branch_master_id, company_master_id, sort, ask_waiter_id, count_of_receipt_copy, count_of_done_copy) VALUES (4, N'Car', N'Car', 4, 1, 1, 4, 1, 1, 1);
            INSERT INTO hr_employee_master (emp_id, emp_name, active) VALUES (7, N'Sami Waiter', 1);")
        MelriLio.My.MyProject.Forms.frmsplash.load_pos_job_order_mode_list()
        OnPos(Sub(p)
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_select_job_order_mode, Sub(f)
                                                                                         WhenShown(Function(g) TypeOf g Is MelriLio.frm_qty, Sub(g)
                                                                                                                                             ' frm_qty takes the car number, 4521.
                                                                                                                                             CType(g, MelriLio.frm_qty).TextBox1.Text = "4521"
                                                                                                                                             Find(Of Button)(g, "btn_ok").PerformClick()
                                                                                                                                             ' Registered after the car number's OK and before
                                                                                                                                             ' the waiter dialog opens.
                                                                                                                                             WhenShown(Function(h) TypeOf h Is MelriLio.frm_car_seller_driver, Sub(h)
                                                                                                                                                                                                                    Dim w = CType(h, MelriLio.frm_car_seller_driver)
                                                                                                                                                                                                                    w.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Sami Waiter").Selected = True
                                                                                                                                                                                                                    w.btn_ok.PerformClick()
                                                                                                                                                                                                                End Sub)
                                                                                                                                         End Sub)
                                                                                         ' Pressing Car starts the chain: car number, then
                                                                                         ' waiter.
                                                                                         Mode(f, "Car")
                                                                                     End Sub)
                  p.btn_job_order_mode.PerformClick()
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        Dim order = Pos.Query("SELECT job_order_id, job_order_mode_id, emp_waiter_id FROM pos_job_order_master").Rows.Cast(Of DataRow).Single()
        ' Mode 4 and waiter 7 on the order.
        Assert.Equal({"4", "7"}, {order("job_order_mode_id").ToString(), order("emp_waiter_id").ToString()})
        ' The car number is kept against the order.
        Assert.Equal({order("job_order_id").ToString(), "4521"}, Pos.Query("SELECT job_order_id, car_no FROM pos_job_order_car_no_list").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) v.ToString()).ToArray())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Take_away_picked_as_the_mode_leaves_the_order_without_a_waiter()
        OnPos(Sub(p)
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_select_job_order_mode, Sub(f) Mode(f, "Take Away"))
                  p.btn_job_order_mode.PerformClick()
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        ' DBNull, not 0: the column is left empty.
        Assert.IsType(Of DBNull)(Pos.Query("SELECT emp_waiter_id FROM pos_job_order_master").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Picking_the_table_of_an_open_order_asks_for_the_waiter_once()
        DineInFloor()
        ' ask_waiter_id is switched on for mode 3, and an active employee is added for the waiter
        ' list.
        Pos.Query("UPDATE pos_job_order_mode_list SET ask_waiter_id = 1 WHERE job_order_mode_id = 3; INSERT INTO hr_employee_master (emp_id, emp_name, active) VALUES (7, N'Sami Waiter', 1)")
        MelriLio.My.MyProject.Forms.frmsplash.load_pos_job_order_mode_list()
        ' Each waiter dialog is answered (with the first waiter) until the test is over.
        Dim asked As New List(Of Form), answer As Action = Nothing, over = False
        ' answer registers a handler that answers one waiter dialog and then registers itself
        ' again, so each waiter dialog that shows is answered. asked keeps a form from being
        ' answered twice, and over stops matching once the test is done.
        answer = Sub() WhenShown(Function(h) Not over AndAlso TypeOf h Is MelriLio.frm_car_seller_driver AndAlso Not asked.Contains(h), Sub(h)
                                                                                                                                            asked.Add(h)
                                                                                                                                            Dim w = CType(h, MelriLio.frm_car_seller_driver)
                                                                                                                                            w.ListView1.Items(0).Selected = True
                                                                                                                                            w.btn_ok.PerformClick()
                                                                                                                                            answer()
                                                                                                                                        End Sub)
        ' The first registration happens before the screen opens.
        answer()
        OnPos(Sub(p)
                  AtTable(p)
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
                  ' T1 now holds that order: picking it again opens the order.
                  AtTable(p)
              End Sub)
        ' The handler still registered no longer matches anything after this point.
        over = True
        ' Two waiter dialogs were answered in all across the two picks of T1.
        Assert.Equal(2, asked.Count)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>The city Manama (load_sys_city_master, written at login), the branch's default city (parameter 25) and these parameter rows.</summary>
    Private Sub Cities(parameters As String)
        ' City 1 has no service amount or percentage, and parameter 25 names it as the default.
        Pos.Query("INSERT INTO sys_city_master (city_id, city_en_name, city_ar_name, branch_master_id, srv_amount, srv_percentage) VALUES (1, N'Manama', N'Manama', 1, 0, 0);
            INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 25, N'1'), " & parameters)
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        MelriLio.My.MyProject.Forms.frmsplash.load_cities_master()
    End Sub

    <Fact>
    Public Sub A_member_asked_for_before_payment_gets_the_member_discount()
        ' The branch asks the customer type before payment (parameter 58); the Gold members take 10% off.
        Pos.Query("INSERT INTO sys_member_master (member_ref, member_en_name, member_ar_name, credit_limit, discount_perc, point_system, reservation_delay_time) VALUES (N'G1', N'Gold', N'Gold', 0, 10, 0, 0)")
        ' Parameter 58 is passed in the parameter rows that Cities adds.
        Cities("(1, 1, 58, N'1')")
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_ask_customer_type, Sub(f)
                                                                                      WhenShown(Function(g) TypeOf g Is MelriLio.frm_pos_customer_master, Sub(g)
                                                                                                                                                            Dim c = CType(g, MelriLio.frm_pos_customer_master)
                                                                                                                                                            ' Wrapped in Answer, so a failure on the customer
                                                                                                                                                            ' form closes it instead of leaving it modal.
                                                                                                                                                            Answer(c, Sub()
                                                                                                                                                                          c.txt_mobile.Text = "39001122"
                                                                                                                                                                          c.txt_customer_name.Text = "Mona Ali"
                                                                                                                                                                          c.txt_block.Text = "210"
                                                                                                                                                                          ' Membership G1 is the Gold member type with 10%
                                                                                                                                                                          ' off.
                                                                                                                                                                          c.cmb_member.SelectedValue = "G1"
                                                                                                                                                                          c.btn_save.PerformClick()
                                                                                                                                                                      End Sub)
                                                                                                                                                        End Sub)
                                                                                      ' Member opens the customer form registered above.
                                                                                      CType(f, MelriLio.frm_ask_customer_type).btn_member.PerformClick()
                                                                                  End Sub)
                  ' The payment is left (closed) and the order saved with Done.
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_pos_job_payment, Sub(f) f.Close())
                  ' Collect raises the customer-type question before payment. The payment dialog
                  ' is then closed unpaid.
                  Fn(p, 7)
                  ' The member discount is on the screen before Done is pressed.
                  Assert.Equal("10.350", p.txt_total_bill.Text)
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        ' (10.000 - 1.000) * 1.15, for the member saved with the order.
        Dim order = Pos.Query("SELECT m.job_order_amt, t.line_discount, c.customer_name_en, c.member_ref FROM pos_job_order_master m JOIN pos_job_order_tran t ON t.job_order_id = m.job_order_id JOIN sl_customer_master c ON c.customer_id = m.customer_id").Rows.Cast(Of DataRow).Single()
        ' line_discount 1.000 is the member's 10% of the wrap's 10.000. The new customer is saved
        ' with membership G1.
        Assert.Equal({"10.350", "1.000", "Mona Ali", "G1"}, order.ItemArray.Select(Function(v) v.ToString()).ToArray())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Delivery_saves_a_new_customer_with_the_address_and_gives_them_the_order()
        ' The city (load_sys_city_master, read at login) and the branch's delivery mode (parameter 22)
        ' and default city (25).
        Cities("(1, 1, 22, N'2')")
        OnPos(Sub(p)
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_select_job_order_mode, Sub(f)
                                                                                         WhenShown(Function(g) TypeOf g Is MelriLio.frm_pos_customer_master, Sub(g)
                                                                                                                                                              Dim c = CType(g, MelriLio.frm_pos_customer_master)
                                                                                                                                                              ' Mobile, name, block and road make up the new
                                                                                                                                                              ' customer's address. btn_delivery saves the
                                                                                                                                                              ' customer and chooses delivery.
                                                                                                                                                              c.txt_mobile.Text = "33445566"
                                                                                                                                                              c.txt_customer_name.Text = "Ali Hasan"
                                                                                                                                                              c.txt_block.Text = "304"
                                                                                                                                                              c.txt_road.Text = "12"
                                                                                                                                                              c.btn_delivery.PerformClick()
                                                                                                                                                          End Sub)
                                                                                         Mode(f, "Delivery")
                                                                                     End Sub)
                  p.btn_job_order_mode.PerformClick()
                  ' The new customer is on the order on screen.
                  Assert.Equal("Ali Hasan", p.lbl_customer.Text)
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        Dim order = Pos.Query("SELECT m.job_order_mode_id, c.customer_name_en, a.mobile, a.block, a.road, a.city_id FROM pos_job_order_master m JOIN sl_customer_master c ON c.customer_id = m.customer_id JOIN sys_address_master a ON a.address_id = m.address_id AND a.objectid = c.customer_id").Rows.Cast(Of DataRow).Single()
        ' Mode 2 comes from parameter 22, and city 1 is the default from parameter 25.
        Assert.Equal({"2", "Ali Hasan", "33445566", "304", "12", "1"}, order.ItemArray.Select(Function(v) v.ToString()).ToArray())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Order_discount_takes_its_percentage_off_every_line()
        ' The discount dialog's "All items" (the order-discount button btn_discount is hidden on the
        ' screen: nothing shows it).
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Item(p, "Sandwiches", "Mint tea")
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_line_discount, Sub(f)
                                                                                 Dim d = CType(f, MelriLio.frm_line_discount)
                                                                                 ' All items: the percentage goes on every line.
                                                                                 d.rd_all.Checked = True
                                                                                 d.txt_disc_perc.Text = "10"
                                                                                 d.btn_ok.PerformClick()
                                                                             End Sub)
                  p.btn_line_discount.PerformClick()
                  ' 1.000 off the wrap plus 0.400 off the tea is 1.400. The total is 10.350 +
                  ' 3.600 = 13.950.
                  Assert.Equal({"1.400", "13.950"}, {p.btn_discount.Text, p.txt_total_bill.Text})
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        ' (10.000 - 1.000) * 1.15 and 4.000 - 0.400; the order keeps the sum of the lines' discounts.
        Assert.Equal({"1.000 10.350", "0.400 3.600"}, Pos.Query("SELECT line_discount, net_price FROM pos_job_order_tran ORDER BY job_order_tran_id").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & " " & r(1).ToString()).ToArray())
        Assert.Equal({"1.400", "13.950"}, Pos.Query("SELECT job_order_discount, job_order_amt FROM pos_job_order_master").Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Find (function 2) on the first order of the mode; act presses one of its buttons, then Find is closed.</summary>
    Private Sub FromFind(p As MelriLio.frm_pos, mode_name As String, act As Action(Of MelriLio.frm_retrive_orders))
        WhenShown(Function(f) TypeOf f Is MelriLio.frm_retrive_orders, Sub(f)
                                        Dim find = CType(f, MelriLio.frm_retrive_orders)
                                        Mode(find, mode_name)
                                        ' Answer closes Find if the selection or act fails.
                                        ' Otherwise Find is closed after act.
                                        Answer(find, Sub()
                                                         find.dg_orders.Rows(0).Selected = True
                                                         act(find)
                                                     End Sub)
                                        find.Close()
                                    End Sub)
        ' Function 2 opens Find.
        Fn(p, 2)
    End Sub

    <Fact>
    Public Sub Modify_from_Find_takes_a_line_off_an_unpaid_order()
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
                  FromFind(p, "Take Away", Sub(find)
                                               WhenShown(Function(g) TypeOf g Is MelriLio.frm_return_job_order, Sub(g)
                                                                                                                 Dim ret = CType(g, MelriLio.frm_return_job_order)
                                                                                                                 ' The tea's row is moved to the returned side, then
                                                                                                                 ' the change is submitted.
                                                                                                                 ret.Usr_bill2.dg_bill.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("item_master_en_name").Value).StartsWith("Mint")).Selected = True
                                                                                                                 ret.btn_return.PerformClick()
                                                                                                                 ret.btn_submite.PerformClick()
                                                                                                             End Sub)
                                               ' Button1 of Find opens the order in the return
                                               ' screen as a modification.
                                               find.Button1.PerformClick()
                                           End Sub)
              End Sub)
        ' The order keeps the falafel; the tea is taken off by a line of minus one.
        Assert.Equal("11.500", Pos.Query("SELECT job_order_amt FROM pos_job_order_master").Rows.Cast(Of DataRow).Single()(0).ToString())
        ' The lines are kept and a new minus-one line is added, rather than the tea's line being
        ' deleted.
        Assert.Equal({"Falafel wrap 1.000", "Mint tea 1.000", "Mint tea -1.000"}, Pos.Query("SELECT item_master_en_name, qty FROM pos_job_order_tran ORDER BY job_order_tran_id").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)).Trim() & " " & r(1).ToString()).ToArray())
        ' The modified bill is printed on the cashier's printer.
        Assert.Contains("header = Modifiy Bill", Printed(Cashier.Name))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Modify_that_the_database_fails_keeps_the_screen_open()
        Dim open = False
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
                  FromFind(p, "Take Away", Sub(find)
                                               WhenShown(Function(g) TypeOf g Is MelriLio.frm_return_job_order, Sub(g)
                                                                                                                 Dim ret = CType(g, MelriLio.frm_return_job_order)
                                                                                                                 Answer(ret, Sub()
                                                                                                                                 ret.btn_return.PerformClick()
                                                                                                                                 ' The server fails the write of the order's lines.
                                                                                                                                 Pos.Query("DROP TABLE pos_job_order_tran")
                                                                                                                                 ' Submit now runs against the missing table.
                                                                                                                                 ret.btn_submite.PerformClick()
                                                                                                                                 ' open records whether the screen is still visible
                                                                                                                                 ' after the failed submit.
                                                                                                                                 open = ret.Visible
                                                                                                                             End Sub)
                                                                                                                 ' Closed here so the modal screen does not hold the
                                                                                                                 ' test. Answer also closes it on an exception.
                                                                                                                 ret.Close()
                                                                                                             End Sub)
                                               find.Button1.PerformClick()
                                           End Sub)
              End Sub)
        Assert.True(open)
        ' No modified bill is printed after the failure.
        Assert.DoesNotContain("header = Modifiy Bill", Printed(Cashier.Name))
    End Sub

    <Fact>
    Public Sub Customer_mode_saves_the_customer_on_the_order()
        Pos.Query("INSERT INTO pos_job_order_mode_list (job_order_mode_id, job_order_mode_en_name, job_order_mode_ar_name, assign_to, branch_master_id, company_master_id, sort, ask_waiter_id, count_of_receipt_copy, count_of_done_copy) VALUES (7, N'Customer', N'Customer', 7, 1, 1, 7, 0, 1, 1)")
        MelriLio.My.MyProject.Forms.frmsplash.load_pos_job_order_mode_list()
        Cities("(1, 1, 22, N'2')")
        OnPos(Sub(p)
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_select_job_order_mode, Sub(f)
                                                                                          WhenShown(Function(g) TypeOf g Is MelriLio.frm_pos_customer_master, Sub(g)
                                                                                                                                                                Dim c = CType(g, MelriLio.frm_pos_customer_master)
                                                                                                                                                                Answer(c, Sub()
                                                                                                                                                                              c.txt_mobile.Text = "39887766"
                                                                                                                                                                              c.txt_customer_name.Text = "Sara Jaber"
                                                                                                                                                                              c.txt_block.Text = "512"
                                                                                                                                                                              ' btn_save, not btn_delivery: the customer is saved
                                                                                                                                                                              ' for the mode that was pressed.
                                                                                                                                                                              c.btn_save.PerformClick()
                                                                                                                                                                          End Sub)
                                                                                                                                                            End Sub)
                                                                                          Mode(f, "Customer")
                                                                                      End Sub)
                  p.btn_job_order_mode.PerformClick()
                  Assert.Equal("Sara Jaber", p.lbl_customer.Text)
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        ' The mode is the button's (7), not the delivery mode of the branch.
        Dim order = Pos.Query("SELECT m.job_order_mode_id, c.customer_name_en, a.block FROM pos_job_order_master m JOIN sl_customer_master c ON c.customer_id = m.customer_id JOIN sys_address_master a ON a.address_id = m.address_id").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"7", "Sara Jaber", "512"}, order.ItemArray.Select(Function(v) v.ToString()).ToArray())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Live_healthy_mode_saves_the_subscription_period_and_weekdays_on_the_address()
        Pos.Query("INSERT INTO pos_job_order_mode_list (job_order_mode_id, job_order_mode_en_name, job_order_mode_ar_name, assign_to, branch_master_id, company_master_id, sort, ask_waiter_id, count_of_receipt_copy, count_of_done_copy) VALUES (6, N'Live Healthy', N'Live Healthy', 6, 1, 1, 6, 0, 1, 1)")
        MelriLio.My.MyProject.Forms.frmsplash.load_pos_job_order_mode_list()
        Cities("(1, 1, 22, N'2')")
        OnPos(Sub(p)
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_select_job_order_mode, Sub(f)
                                                                                          WhenShown(Function(g) TypeOf g Is MelriLio.frm_pos_customer_master, Sub(g)
                                                                                                                                                                Dim c = CType(g, MelriLio.frm_pos_customer_master)
                                                                                                                                                                Answer(c, Sub()
                                                                                                                                                                              c.txt_mobile.Text = "34112233"
                                                                                                                                                                              c.txt_customer_name.Text = "Noor Isa"
                                                                                                                                                                              c.txt_block.Text = "226"
                                                                                                                                                                              ' The start date. The end date follows from it, the
                                                                                                                                                                              ' weekdays and the count.
                                                                                                                                                                              c.DateTimePicker1.Value = New Date(2027, 3, 1)
                                                                                                                                                                              c.chk_mon.Checked = True
                                                                                                                                                                              c.chk_wed.Checked = True
                                                                                                                                                                              ' NumericUpDown1 is saved as duration 4.
                                                                                                                                                                              c.NumericUpDown1.Value = 4
                                                                                                                                                                              c.btn_save.PerformClick()
                                                                                                                                                                          End Sub)
                                                                                                                                                            End Sub)
                                                                                          Mode(f, "Live Healthy")
                                                                                      End Sub)
                  p.btn_job_order_mode.PerformClick()
                  Assert.Equal("Noor Isa", p.lbl_customer.Text)
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        ' Four Mondays and Wednesdays from Monday 1 March: the screen's end date is the fourth, Wednesday 10 March.
        Dim order = Pos.Query("SELECT m.job_order_mode_id, c.customer_name_en, a.startdate, a.end_date, a.duration, a.Monday, a.Tuesday, a.Wednesday FROM pos_job_order_master m JOIN sl_customer_master c ON c.customer_id = m.customer_id JOIN sys_address_master a ON a.address_id = m.address_id").Rows.Cast(Of DataRow).Single()
        ' Dates are compared as yyyy-MM-dd text, so the time part does not affect the result.
        Assert.Equal({"6", "Noor Isa", "2027-03-01", "2027-03-10", "4", "True", "False", "True"}, order.ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd"), v.ToString())).ToArray())
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Delivery_finds_a_customer_by_the_phone_of_the_address()
        Pos.Query("INSERT INTO sys_address_master (address_id, objectid, address_type_id, city_id, block, road, mobile, phone, modifiy_date) VALUES (N'A1', N'1', 1, 1, N'118', N'7', N'36001234', N'17001234', GETDATE())")
        Cities("(1, 1, 22, N'2')")
        OnPos(Sub(p)
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_select_job_order_mode, Sub(f)
                                                                                          WhenShown(Function(g) TypeOf g Is MelriLio.frm_pos_customer_master, Sub(g)
                                                                                                                                                                Dim c = CType(g, MelriLio.frm_pos_customer_master)
                                                                                                                                                                Answer(c, Sub()
                                                                                                                                                                              ' The address's phone number is typed where the
                                                                                                                                                                              ' mobile goes, and Button4 searches with it.
                                                                                                                                                                              c.txt_mobile.Text = "17001234"
                                                                                                                                                                              ' The result form is taken only once its grid has
                                                                                                                                                                              ' rows, so a result is picked rather than an empty
                                                                                                                                                                              ' list.
                                                                                                                                                                              WhenShown(Function(h) TypeOf h Is MelriLio.frm_findcustomer AndAlso CType(h, MelriLio.frm_findcustomer).DataGridView1.Rows.Count > 0, Sub(h)
                                                                                                                                                                                                                                                                                                          Dim fc = CType(h, MelriLio.frm_findcustomer)
                                                                                                                                                                                                                                                                                                          Answer(fc, Sub()
                                                                                                                                                                                                                                                                                                                         fc.DataGridView1.Rows(0).Selected = True
                                                                                                                                                                                                                                                                                                                         fc.btn_ok.PerformClick()
                                                                                                                                                                                                                                                                                                                     End Sub)
                                                                                                                                                                                                                                                                                                      End Sub)
                                                                                                                                                                              c.Button4.PerformClick()
                                                                                                                                                                              ' Delivery is then chosen for the found customer and
                                                                                                                                                                              ' address.
                                                                                                                                                                              c.btn_delivery.PerformClick()
                                                                                                                                                                          End Sub)
                                                                                                                                                            End Sub)
                                                                                          Mode(f, "Delivery")
                                                                                      End Sub)
                  p.btn_job_order_mode.PerformClick()
                  Assert.Equal("Huda Saleh", p.lbl_customer.Text)
                  Item(p, "Sandwiches", "Mint tea")
                  Fn(p, 1)
                  WaitKitchen()
              End Sub)
        ' The order is the found customer's at the address found; no customer or address is added.
        Assert.Equal({"1", "A1"}, Pos.Query("SELECT customer_id, address_id FROM pos_job_order_master").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' Still one customer and one address: the search added nothing.
        Assert.Equal({"1", "1"}, {Pos.Query("SELECT COUNT(*) FROM sl_customer_master").Rows(0)(0).ToString(), Pos.Query("SELECT COUNT(*) FROM sys_address_master").Rows(0)(0).ToString()})
        Assert.Empty(Messages)
    End Sub

    ' Rules the jobs rest on.

    <Fact>
    Public Sub A_line_returned_once_is_not_returned_again()
        Dim left As String = Nothing, again As String = Nothing
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  PayWhenAsked("20")
                  Fn(p, 7)
                  WaitBalance()
                  WaitKitchen()
                  ' The same selection is used on both visits.
                  Dim pick = Sub(ret As MelriLio.frm_return_job_order) ret.Usr_bill2.dg_bill.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("item_master_en_name").Value).StartsWith("Falafel")).Selected = True
                  ReturnFromReceipts(p, Sub(ret)
                                            pick(ret)
                                            ret.btn_return.PerformClick()
                                            PayWhenAsked("11.500")
                                            ret.btn_total.PerformClick()
                                        End Sub)
                  ReturnFromReceipts(p, Sub(ret)
                                            pick(ret)
                                            ' The qty cell of the invoice line is read before
                                            ' Return.
                                            left = ret.Usr_bill2.dg_bill.SelectedRows(0).Cells("qty").Value.ToString()
                                            ret.btn_return.PerformClick()
                                            again = ret.Usr_bill1.txt_total_bill.Text
                                            ' Closed without a total, so no refund dialog opens.
                                            ret.Close()
                                        End Sub)
              End Sub)
        ' The invoice's line shows what is left of it (none), and Return moves nothing.
        Assert.Equal({"0", "0.000"}, {CDec(left).ToString("0"), again})
        ' Only the first return was saved.
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM pos_job_order_master WHERE pos_job_order_type_id = 2").Rows(0)(0))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Payment_under_the_bill_is_refused_and_the_change_is_not_a_sale()
        Dim dlg As MelriLio.frm_pos_job_payment = Nothing
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Item(p, "Sandwiches", "Mint tea")
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_pos_job_payment, Sub(f)
                                                                                   dlg = CType(f, MelriLio.frm_pos_job_payment)
                                                                                   dlg.txt_collect.Text = "10"
                                                                                   ' btn_save is used, not Save and Print.
                                                                                   dlg.btn_save.PerformClick()
                                                                                   Assert.True(dlg.Visible)
                                                                                   ' 10 - 15.500 = -5.500 is shown, and the dialog
                                                                                   ' stays open.
                                                                                   Assert.Equal("-5.500", dlg.txt_total_balance.Text)
                                                                                   dlg.txt_collect.Text = "10"
                                                                                   ' A second 10 brings the paid sum to 20, so the
                                                                                   ' balance is 20 - 15.500 = 4.500.
                                                                                   dlg.btn_save.PerformClick()
                                                                               End Sub)
                  Fn(p, 7)
                  WaitBalance()
              End Sub)
        Assert.Equal({"Paid amount is less than the bill"}, Messages)
        Assert.Equal("4.500", dlg.txt_total_balance.Text)
        ' The first 10 covers 10.000 of the bill, and the second covers the rest, 15.500 - 10.000
        ' = 5.500. The 4.500 change is in no net_amt.
        Assert.Equal({"10.000 10.000", "10.000 5.500"}, Pos.Query("SELECT paid, net_amt FROM pos_job_order_payment ORDER BY job_payment_id").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & " " & r(1).ToString()).ToArray())
        ' Save (not Save and Print): no receipt and, as the kitchen goes with the print, no ticket.
        Assert.Equal(2, Pos.Query("SELECT COUNT(*) FROM pos_job_order_tran WHERE ISNULL(printed, 0) = 0").Rows(0)(0))
        Assert.DoesNotContain("header = Receipt", Printed(Cashier.Name))
    End Sub

    <Fact>
    Public Sub Line_totals_follow_VAT_mode_discount_and_promotion()
        ' The soup is in VAT group 1 with vat_mode 2 (VAT included) at 11.5. A 25% promotion
        ' covers the tea for mode 1 from yesterday to tomorrow, from_time 0 to to_time 1439, on
        ' every weekday.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, tax_group_id, vat_mode) VALUES (103, N'Lentil soup', N'Lentil soup', 1, 1, 2);
            INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (103, 11);
            INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, price_list_master_id, unit_master_id, factor, sales_price, net_price) VALUES (103, 3, 1, 1, 1, 11.5, 11.5);
            INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, unit_master_id, factor) VALUES (3, 103, N'6003', 1, 1);
            INSERT INTO pos_promotion_header (from_date, to_date, from_time, to_time, disc_perc, Saturday, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday) VALUES (CONVERT(date, GETDATE() - 1), CONVERT(date, GETDATE() + 1), 0, 1439, 25, 1, 1, 1, 1, 1, 1, 1);
            INSERT INTO pos_promotion_items (doc_ref, item_master_id) VALUES (1, 102);
            INSERT INTO pos_promotions_order_mode (doc_ref, job_order_mode_id) VALUES (1, 1);")
        Dim lines As String() = Nothing, vat As String = Nothing, total As String = Nothing, discount As String = Nothing
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Lentil soup")
                  Item(p, "Sandwiches", "Mint tea")
                  Item(p, "Sandwiches", "Falafel wrap")
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_line_discount, Sub(f)
                                                                                 Dim d = CType(f, MelriLio.frm_line_discount)
                                                                                 ' No rd_all here. The expected values show the 10%
                                                                                 ' landing on the wrap, the last line added.
                                                                                 d.txt_disc_perc.Text = "10"
                                                                                 d.btn_ok.PerformClick()
                                                                             End Sub)
                  p.btn_line_discount.PerformClick()
                  ' Each line is read off the screen's table as name, net price and VAT to three
                  ' decimals.
                  lines = p.dst_job_order.Tables("tran").Rows.Cast(Of DataRow).Select(Function(r) $"{CStr(r("item_master_en_name")).Trim()} {CDec(r("net_price")):0.000} {CDec(r("vat_amt")):0.000}").ToArray()
                  vat = p.btn_vat.Text : total = p.txt_total_bill.Text : discount = p.btn_discount.Text
              End Sub)
        ' VAT included (mode 2): 11.500 holds 1.500 VAT; promotion 25% off the tea's 4.000 (kept as its
        ' line discount, 1.000); VAT added (mode 1) after the 10% line discount: (10.000 - 1.000) * 1.15.
        Assert.Equal({"Lentil soup 11.500 1.500", "Mint tea 3.000 0.000", "Falafel wrap 10.350 1.350"}, lines)
        ' VAT is 1.500 + 0 + 1.350 = 2.850. The total is 11.500 + 3.000 + 10.350 = 24.850. The
        ' discount is 1.000 promotion + 1.000 line = 2.000.
        Assert.Equal({"2.850", "24.850", "2.000"}, {vat, total, discount})
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub VAT_of_a_group_of_three_taxes_is_taken_on_the_price_with_the_taxes_before_it()
        ' A tax group of 10%, 5% and 2% on the wrap (VAT added) and on a soup (VAT included).
        Pos.Query("INSERT INTO sys_tax_master (tax_en_name, tax_ar_name, percentage) VALUES (N'T10', N'T10', 10), (N'T5', N'T5', 5), (N'T2', N'T2', 2);
            INSERT INTO sys_tax_group_master (tax_group_id, tax_group_en_name, tax_group_ar_name) VALUES (2, N'Three', N'Three');
            INSERT INTO sys_tax_group_details (tax_group_id, tax_id) SELECT 2, tax_id FROM sys_tax_master WHERE percentage < 15;
            UPDATE inv_item_master SET tax_group_id = 2 WHERE item_master_id = 101;
            INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, tax_group_id, vat_mode) VALUES (103, N'Lentil soup', N'Lentil soup', 1, 2, 2);
            INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (103, 11);
            INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, price_list_master_id, unit_master_id, factor, sales_price, net_price) VALUES (103, 3, 1, 1, 1, 11.781, 11.781);
            INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, unit_master_id, factor) VALUES (3, 103, N'6003', 1, 1);")
        ' Tax group details are read ahead of time, so they are loaded again to include group 2.
        MelriLio.My.MyProject.Forms.frmsplash.load_Vat_Group_Details()
        Dim lines As String() = Nothing
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  Item(p, "Sandwiches", "Lentil soup")
                  ' For the soup, the 11.781 price already includes the taxes, so 11.781 - 10 =
                  ' 1.781 is its VAT, the same amount the wrap adds.
                  lines = p.dst_job_order.Tables("tran").Rows.Cast(Of DataRow).Select(Function(r) $"{CStr(r("item_master_en_name")).Trim()} {CDec(r("net_price")):0.000} {CDec(r("vat_amt")):0.000}").ToArray()
              End Sub)
        ' 10 * 1.1 * 1.05 * 1.02 = 11.781, whichever way the VAT is kept.
        Assert.Equal({"Falafel wrap 11.781 1.781", "Lentil soup 11.781 1.781"}, lines)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub A_discount_above_the_privilege_limit_is_refused()
        ' Privilege 9 of type 1 is capped at 5. Privileges are read at login, so type 1 is loaded
        ' again.
        Pos.Query("UPDATE sys_privilage_type_value SET sys_privilage_value = N'5' WHERE sys_privilage_type_id = 1 AND sys_privilage_id = 9")
        MelriLio.My.MyProject.Forms.frmsplash.load_sys_privilage_type_value(1)
        Dim shown As String = Nothing
        OnPos(Sub(p)
                  Item(p, "Sandwiches", "Falafel wrap")
                  WhenShown(Function(f) TypeOf f Is MelriLio.frm_line_discount, Sub(f)
                                                                                 Dim d = CType(f, MelriLio.frm_line_discount)
                                                                                 ' The cap the dialog shows, read before anything is
                                                                                 ' typed.
                                                                                 shown = d.lbl_permited_discount.Text
                                                                                 d.txt_disc_perc.Text = "10"
                                                                                 d.btn_ok.PerformClick()
                                                                                 ' 10 is over the cap of 5, so the dialog stays open.
                                                                                 ' Cancel leaves it.
                                                                                 Assert.True(d.Visible)
                                                                                 d.btn_cancel.PerformClick()
                                                                             End Sub)
                  p.btn_line_discount.PerformClick()
                  Assert.Equal("0.000", p.btn_discount.Text)
                  ' No discount was applied: the wrap stays at 11.500.
                  Assert.Equal("11.500", p.txt_total_bill.Text)
              End Sub)
        Assert.Equal("5", shown)
        Assert.Equal({"The discount is more than the permitted 5 %"}, Messages)
    End Sub

    ''' <summary>Until the balance box after a payment has been shown and clicked away.</summary>
    Private Sub WaitBalance()
        ' The watch sets Balance only after the box has shown, and the box is gone once the click
        ' has closed it.
        WaitFor(Function() Balance IsNot Nothing AndAlso Not Application.OpenForms.OfType(Of MelriLio.frm_payment_balance)().Any())
    End Sub

    ''' <summary>
    ''' Until the kitchen tickets of the saved orders are out (their lines marked printed): they print
    ''' on another thread, and Mono's printing is not safe with a second print at the same time.
    ''' </summary>
    Private Sub WaitKitchen()
        ' ISNULL counts lines that were never marked as unprinted too. The wait ends when none are
        ' left.
        WaitFor(Function() Pos.Query("SELECT COUNT(*) FROM pos_job_order_tran WHERE ISNULL(printed, 0) = 0").Rows(0)(0) = 0)
    End Sub

    Private Sub WaitFor(cond As Func(Of Boolean))
        ' Fails the test when FormDriver.WaitFor returns False, rather than going on to check
        ' half-finished work.
        Assert.True(FormDriver.WaitFor(cond))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The watch stops first, so no tick reaches forms while the rest is torn down.
        Watch.Stop()
        Cashier.Dispose()
        Grill.Dispose()
        Pos.Dispose()
        ' A failure to delete the spool folder does not fail the test.
        Try
            Directory.Delete(Spool, True)
        Catch
        End Try
    End Sub
End Class
