' The POS screen's order-editing jobs, driven from frm_new_main's Point Of Sale
' button (PosTill) as a cashier would: modifiers (function 3), sizes and quantity, split.
' The menu: group "Sandwiches" with "Falafel wrap" (10.000, no VAT, modifier group "Sauces": "Garlic"
' at 1.500), "Juice" in two sizes (Small 3.000, Large 5.000) and "Mint tea" (4.000).
Public Class PosOrderEditTests
    Inherits PosTill
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a new instance under xUnit, so each test has its own printer queue. Its name
    ''' is written to POS parameter 17 when the instance is built, and the queue is disposed in
    ''' DisposeAll.
    ''' </summary>
    Private ReadOnly Cashier As New CupsPrinter

    ''' <summary>
    ''' Setup runs in this order: make the PrintUI folder findable, make the printer list be read
    ''' again, point parameter 17 at the queue, seed the menu, then log in again. The login must
    ''' come after the seeding, because the menu and modifiers are loaded then.
    ''' </summary>
    Public Sub New()
        ' The bill copy goes to the cashier printer, a CUPS queue made the default by the PrintUI
        ' stand-in (Mono reads the printer list again when the installed printers are read).
        Dim printui = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(PosTill).Assembly.Location), "..", "..", "..", "..", "..", "stubs", "PrintUI", "bin", "Debug", "net48")
        ' The directory is put in front of PATH, so it is searched before anything already there.
        ' GetFullPath folds the five ".." steps up from the test assembly's folder into one plain
        ' path.
        Environment.SetEnvironmentVariable("PATH", IO.Path.GetFullPath(printui) & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        ' The loop body is empty on purpose: only the enumeration is wanted, and it happens after
        ' PATH has changed.
        For Each name As String In Drawing.Printing.PrinterSettings.InstalledPrinters
        Next
        ' The queue name is passed as the @p0 argument, not pasted into the SQL text.
        Pos.Query("UPDATE sys_pos_parameter_value SET value = @p0 WHERE sys_parameter_id = 17", Cashier.Name)
        ' The branch's menu (parameter 24) is 1, all groups; a new order is take-away (POS parameter 27).
        Pos.Query("DELETE FROM sys_parameter_value WHERE sys_parameter_id = 24; INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 24, N'1');
            INSERT INTO sys_pos_parameter_value (sys_pos_id, branch_master_id, company_master_id, sys_parameter_id, value) VALUES (1, 1, 1, 27, N'1');
            INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, specifications_ar_name, sort) VALUES (11, 1, N'Sandwiches', N'Sandwiches', 1);
            INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, tax_group_id, vat_mode, modifire_group_id) VALUES (101, N'Falafel wrap', N'Falafel wrap', 1, 0, 0, N'1'), (102, N'Juice', N'Juice', 1, 0, 0, N'0'), (103, N'Garlic sauce', N'Garlic sauce', 1, 0, 0, N'0'), (104, N'Mint tea', N'Mint tea', 1, 0, 0, N'0');
            INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (101, 11), (102, 11), (104, 11);
            INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor) VALUES (1, 101, N'6001', N'', 1, 1), (2, 102, N'6002', N'Small', 1, 1), (3, 102, N'6003', N'Large', 1, 1), (4, 103, N'6004', N'', 1, 1), (5, 104, N'6005', N'', 1, 1);
            INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, price_list_master_id, barcode, unit_master_id, factor, sales_price, net_price) VALUES (101, 1, 1, N'6001', 1, 1, 10, 10), (102, 2, 1, N'6002', 1, 1, 3, 3), (102, 3, 1, N'6003', 1, 1, 5, 5), (104, 5, 1, N'6005', 1, 1, 4, 4);
            INSERT INTO pos_modifier_groups (modifire_group_id, modifire_group_name, auto_popup) VALUES (N'1', N'Sauces', 0);
            INSERT INTO pos_modifier_header (pos_modifier_name, pos_modifier_alt_name, pos_modifier_descr, modifire_group_id) VALUES (N'Sauces', N'+', N'', N'1');
            INSERT INTO pos_modifier_details (pos_modifier_id, item_master_id, barcode_master_id, unit_master_id, caption_name, qty, factor, price, min_qty, max_qty) VALUES (1, 103, 0, 1, N'Garlic', 1, 1, 1.5, 1, 1);")
        ' The menu and modifiers are read at login: the cashier logs in again.
        WhenOpen(Function(f) TypeOf f Is MelriLio.frm_login, Sub(f)
                                                                ' Only the password is filled in; the form's other
                                                                ' fields are left as they stand.
                                                                Find(Of TextBox)(f, "txt_password").Text = PosBehindLicence.Password
                                                                ' The WhenOpen handler answers the login form that
                                                                ' Login shows below. It must be registered before
                                                                ' that call, or the dialog would have nobody to
                                                                ' answer it.
                                                                Find(Of Button)(f, "btn_ok").PerformClick()
                                                            End Sub)
        ' The login happens after all seeding, so the seeded group, items, prices and the "Sauces"
        ' list are the ones the till loads.
        MelriLio.My.MyProject.Forms.frmsplash.Login()
    End Sub

    ''' <summary>OnTill, with a failure inside act given back to the test.</summary>
    Private Sub OnPos(act As Action(Of MelriLio.frm_pos))
        ' The failure is held outside the callback. OnTill then returns normally, and the error
        ' surfaces only after it.
        Dim failure As Exception = Nothing
        OnTill(100D, Sub(p)
                         Try
                             ' Every test body runs here. An assert or an exception inside it ends
                             ' the act early, and what is left of the act is skipped.
                             act(p)
                         Catch ex As Exception
                             failure = ex
                         End Try
                     End Sub)
        ' The original exception is kept as InnerException, so its stack trace is still there. The
        ' prefix marks it as raised on the till and not in the test's own asserts.
        If failure IsNot Nothing Then Throw New Exception("On the POS screen: " & failure.Message, failure)
    End Sub

    ''' <summary>A mouse click on the cell of a button grid (pos_menu_button / pos_function_button) whose row fits.</summary>
    Private Shared Sub Press(grid As Control, fits As Func(Of DataRow, Boolean))
        ' The grid is typed only as Control, so Items is read by reflection. The items come back
        ' as Object, and Item_Data and Rec are then resolved at run time.
        Dim items = CType(grid.GetType().GetProperty("Items").GetValue(grid), IEnumerable).Cast(Of Object)()
        ' Empty cells have no Item_Data and are skipped before fits sees them, so the DataRow cast
        ' never gets Nothing. If no cell fits, First throws, and the test fails through OnPos.
        Dim r As Drawing.Rectangle = items.First(Function(i) i.Item_Data IsNot Nothing AndAlso fits(CType(i.Item_Data, DataRow))).Rec
        ' OnMouseDown is protected, so it is called by reflection. The grid runs its own hit test,
        ' as for a real click. The point sits 2 pixels inside the cell's top-left corner: a cell
        ' at (40, 80) is clicked at (42, 82).
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0)})
    End Sub

    ''' <summary>A mouse click on the order line (in dg_order_details) whose unit price is this.</summary>
    Private Shared Sub ClickLine(p As MelriLio.frm_pos, unitPrice As Decimal)
        ' The first row whose unit_price equals the value is used. Modifier lines have their own
        ' unit price, so ClickLine(p, 0.5D) reaches the chili line and not the 10.000 wrap. The
        ' click goes to that row's qty cell.
        Dim r = p.dg_order_details.GetCellDisplayRectangle(p.dg_order_details.Columns("qty").Index, p.dg_order_details.Rows.Cast(Of DataGridViewRow).First(Function(x) CDec(x.Cells("unit_price").Value) = unitPrice).Index, False)
        ' Going through OnMouseDown selects the line the way the screen's mouse handling does,
        ' instead of setting the grid selection directly.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.dg_order_details, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0)})
    End Sub

    ''' <summary>
    ''' Every item is reached through the "Sandwiches" group, so any item a test picks must be
    ''' linked to specification 11, as 101, 102 and 104 are in the seed.
    ''' </summary>
    Private Shared Sub Item(p As MelriLio.frm_pos, name As String)
        ' Opening the group first loads that group's items into the item grid, which the next
        ' press searches.
        Press(p.Usr_menu_groups.Pos_menu_button1, Function(r) CStr(r("specifications_en_name")) = "Sandwiches")
        ' The match is on the exact English name, so "Juice" finds item 102 and not a size or
        ' barcode.
        Press(p.Usr_menu1.Pos_menu_button1, Function(r) CStr(r("item_master_en_name")) = name)
    End Sub

    ''' <summary>
    ''' Acts on the next T shown, once ready (at most 30 s after it shows); what the act raises, or a
    ''' dialog not ready in time, is kept as a message and the dialog closed, so that none is left waiting.
    ''' </summary>
    Private Sub Answer(Of T As Form)(act As Action(Of T), Optional ready As Func(Of T, Boolean) = Nothing)
        ' Date.MaxValue means "no T seen yet". The time is set at the first T offered, so the 30
        ' seconds count from when the form shows, not from registration.
        Dim shown As Date = Date.MaxValue
        WhenOpen(Function(f)
                     ' Forms of other types are left to their own handlers, so nested Answer calls
                     ' for different dialogs do not take each other's forms.
                     If Not TypeOf f Is T Then Return False
                     If shown = Date.MaxValue Then shown = Now
                     ' The handler takes the form once it is ready, when no ready test was given,
                     ' or after 30 seconds even though it is still not ready.
                     Return ready Is Nothing OrElse ready(CType(f, T)) OrElse Now > shown.AddSeconds(30)
                 End Function,
                 Sub(f)
                     Try
                         ' ready is asked again. If the 30 seconds let the form through unready, a
                         ' TimeoutException goes down the same path as any other failure.
                         If ready IsNot Nothing AndAlso Not ready(CType(f, T)) Then Throw New TimeoutException(f.Name & " did not load")
                         act(CType(f, T))
                     Catch ex As Exception
                         ' GetBaseException gives the innermost message. The tests then assert on
                         ' Messages, mostly that it is empty.
                         Messages.Add(ex.GetBaseException().Message)
                         ' Closing the form lets whoever showed it (often ShowDialog) return, so
                         ' the test goes on instead of hanging.
                         f.Close()
                     End Try
                 End Sub)
    End Sub

    Private Function Rows(sql As String) As String()
        ' Each row becomes one string, its values joined by "|" and trimmed of padding. Decimal
        ' columns print at their stored scale: 11.5 in a three-place column reads "11.500", which
        ' is why the expected values carry three decimals.
        Return Pos.Query(sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) v.ToString().Trim()))).ToArray()
    End Function

    <Fact>
    Public Sub Modifier_picked_from_the_panel_goes_on_the_line_and_the_order()
        ' Chili (0.500) joins list 1 beside the seeded Garlic (1.500), so both show on the panel.
        Pos.Query("INSERT INTO pos_modifier_details (pos_modifier_id, item_master_id, barcode_master_id, unit_master_id, caption_name, qty, factor, price, min_qty, max_qty) VALUES (1, 103, 0, 1, N'Chili', 1, 1, 0.5, 1, 1)")
        Dim shown As Boolean, total As String = Nothing
        OnPos(Sub(p)
                  Item(p, "Falafel wrap")
                  ' Function 3 opens the modifier panel for the current line.
                  p.Run_Function(3)
                  ' Read right away, before the presses, to show that function 3 itself opened the
                  ' panel.
                  shown = p.Usr_selected_item_modifier1.Visible
                  ' Both presses add a modifier line: 10.000 + 1.500 + 0.500 = 12.000 before the
                  ' chili is removed.
                  Press(p.Usr_selected_item_modifier1.usr_items.pos_function_button1, Function(r) CStr(r("caption_name")) = "Garlic")
                  Press(p.Usr_selected_item_modifier1.usr_items.pos_function_button1, Function(r) CStr(r("caption_name")) = "Chili")
                  ' The chili line (0.500) clicked and removed: the line and the order keep the garlic only.
                  ClickLine(p, 0.5D)
                  p.btn_delete_item.PerformClick()
                  ' Read before Done, which may clear the till for the next order.
                  total = p.txt_total_bill.Text
                  ' Function 1 is Done. It writes the order the asserts read back from
                  ' pos_job_order_master, _tran and _modifiers.
                  p.Run_Function(1)
              End Sub)
        Assert.Empty(Messages)
        Assert.True(shown)
        ' 10.000 for the wrap plus the 1.500 garlic.
        Assert.Equal("11.500", total)
        Assert.Equal({"11.500"}, Rows("SELECT job_order_amt FROM pos_job_order_master"))
        ' The transaction line's net_price holds the wrap with its modifier, 11.500. The modifier
        ' keeps its own 1.500 row.
        Assert.Equal({"101|1.000|11.500"}, Rows("SELECT item_master_id, qty, net_price FROM pos_job_order_tran"))
        Assert.Equal({"103|1.000|1.500"}, Rows("SELECT item_master_id, qty, unit_price FROM pos_job_order_modifiers"))
    End Sub

    <Fact>
    Public Sub An_auto_popup_group_opens_the_panel_by_itself_and_its_lists_switch_the_items()
        ' With auto_popup set, picking the wrap opens the panel without function 3. A second list,
        ' "Extras" with Lemon at 0.500, is added to group 1.
        Pos.Query("UPDATE pos_modifier_groups SET auto_popup = 1;
            INSERT INTO pos_modifier_header (pos_modifier_name, pos_modifier_alt_name, pos_modifier_descr, modifire_group_id) VALUES (N'Extras', N'+', N'', N'1');
            INSERT INTO pos_modifier_details (pos_modifier_id, item_master_id, barcode_master_id, unit_master_id, caption_name, qty, factor, price, min_qty, max_qty) VALUES (2, 103, 0, 1, N'Lemon', 1, 1, 0.5, 1, 1);")
        Dim shown As Boolean, captions As New List(Of String), total As String = Nothing
        OnPos(Sub(p)
                  Dim panel = p.Usr_selected_item_modifier1
                  ' This is a function, so each call reads the captions the panel shows at that
                  ' moment. Empty cells are left out.
                  Dim items = Function() String.Join(",", panel.usr_items.pos_function_button1.Items.Where(Function(i) i.Item_Data IsNot Nothing).Select(Function(i) CStr(i.Item_Data("caption_name"))))
                  Item(p, "Falafel wrap")
                  shown = panel.Visible
                  ' The first list, Sauces, shows only Garlic here.
                  captions.Add(items())
                  ' Pressing the Extras list replaces the item buttons with that list's details.
                  Press(panel.usr_groups.pos_function_button1, Function(r) CStr(r("pos_modifier_name")) = "Extras")
                  captions.Add(items())
                  Press(panel.usr_items.pos_function_button1, Function(r) CStr(r("caption_name")) = "Lemon")
                  total = p.txt_total_bill.Text
              End Sub)
        Assert.Empty(Messages)
        Assert.True(shown)
        Assert.Equal({"Garlic", "Lemon"}, captions)
        ' 10.000 + 0.500 for the lemon.
        Assert.Equal("10.500", total)
    End Sub

    <Fact>
    Public Sub A_modifier_list_is_saved_with_its_items_and_their_captions_and_prices()
        ' As the modifier groups screen opens it (frm_pos_modifires_groups, Add) for its group.
        Dim list As New MelriLio.frm_pos_modifiers With {.Selected_Group = "1"}
        ' ShowDialog blocks, so the handler is registered before it. ready waits until the form
        ' has loaded its dataset (mydst).
        Answer(Of MelriLio.frm_pos_modifiers)(
                 Sub(f)
                     ' f is the same instance as list, so the fields are set on it directly.
                     list.txt_name.Text = "Dips"
                     list.txt_alt.Text = "with"
                     ' The finder is registered here, before btn_sub_add opens it, because the
                     ' handler has to be in place when the finder shows.
                     Answer(Of MelriLio.fnd_item_master)(Sub(g)
                                                             ' "Garlic" finds item 103, "Garlic sauce", which has
                                                             ' one barcode, 4.
                                                             g.txt_find.Text = "Garlic"
                                                             g.btn_ok.PerformClick()
                                                         End Sub)
                     list.btn_sub_add.PerformClick()
                     ' The first detail row is the one btn_sub_add just added. Its caption and
                     ' price are overwritten before the list is written.
                     list.dg_details.Rows(0).Cells("caption_name").Value = "Garlic dip"
                     list.dg_details.Rows(0).Cells("price").Value = 0.75D
                     ' Per the asserts, this click writes both the header and its details.
                     list.ToolStripButton3.PerformClick()
                     ' Closing lets ShowDialog return, so the asserts run.
                     list.Close()
                 End Sub, Function(f) f.mydst IsNot Nothing)
        list.ShowDialog()
        Assert.Empty(Messages)
        ' The new list gets id 2, after the seeded 1, and keeps group "1".
        Assert.Equal({"2|Dips|with|1"}, Rows("SELECT pos_modifier_id, pos_modifier_name, pos_modifier_alt_name, modifire_group_id FROM pos_modifier_header WHERE pos_modifier_id > 1"))
        ' Item 103 brings barcode 4. Its price was typed as 0.75D and is stored as 0.750, and its
        ' qty defaults to 1.000.
        Assert.Equal({"2|103|4|Garlic dip|0.750|1.000"}, Rows("SELECT pos_modifier_id, item_master_id, barcode_master_id, caption_name, price, qty FROM pos_modifier_details WHERE pos_modifier_id > 1"))
    End Sub

    <Fact>
    Public Sub Items_of_a_menu_group_are_given_a_modifier_list_in_frm_pick_items_modifiers()
        ' A root group of the specification tree (no parent), "Drinks", holds the juice.
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, specifications_ar_name, sort) VALUES (12, NULL, N'Drinks', N'Drinks', 2);
            INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (102, 12);")
        Dim pick As New MelriLio.frm_pick_items_modifiers
        ' Registered before pick.ShowDialog. This form has no ready test, so the act runs as soon
        ' as the form shows.
        Answer(Of MelriLio.frm_pick_items_modifiers)(
                 Sub(f)
                     Answer(Of MelriLio.frm_select_specification)(
                              Sub(g)
                                  ' Only top-level nodes are searched, which is why "Drinks" was
                                  ' inserted with no parent.
                                  Dim drinks = Find(Of TreeView)(g, "TreeView1").Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = "Drinks")
                                  ' Checking the node marks the group as picked; Button1 then
                                  ' confirms it.
                                  If drinks IsNot Nothing Then drinks.Checked = True
                                  ' Button1 confirms the check. When no "Drinks" node was found,
                                  ' Button2 is pressed instead, so the dialog still gets a click.
                                  Find(Of Button)(g, If(drinks Is Nothing, "Button2", "Button1")).PerformClick()
                              End Sub)
                     ' This loads the items of the picked group, and the juice is the only one.
                     pick.btn_find_record.PerformClick()
                     For Each grid In {pick.DataGridView1, pick.DataGridView2}
                         ' A grid with no rows is skipped, so row 0 is never read from an empty
                         ' grid.
                         If grid.Rows.Count > 0 Then grid.Rows(0).Cells("Select").Value = True
                     Next
                     pick.btn_update_record.PerformClick()
                     pick.Close()
                 End Sub)
        pick.ShowDialog()
        ' The update's confirmation is the only message collected.
        Assert.Equal({"successfully updated"}, Messages)
        ' The juice (102) is linked to list 1, the seeded "Sauces".
        Assert.Equal({"102|1"}, Rows("SELECT item_master_id, pos_modifier_id FROM pos_modifiers_item"))
    End Sub

    <Fact>
    Public Sub Size_picked_and_quantity_entered_price_the_line()
        Dim sizes As String() = Nothing, total As String = Nothing
        OnPos(Sub(p)
                  ' Juice has two barcodes, so picking it opens the size dialog. The handler must
                  ' be in place before Item.
                  Answer(Of MelriLio.frm_select_pos_item_price_list)(
                           Sub(f)
                               Dim buttons = Find(Of FlowLayoutPanel)(f, "FlowLayoutPanel1").Controls.OfType(Of Button)().ToList()
                               ' Each button shows barcode and price on two lines. Joining them
                               ' gives "6002 3.000".
                               sizes = buttons.Select(Function(b) b.Text.Replace(vbCrLf, " ")).ToArray()
                               ' The Large size is picked by its barcode, 6003, at 5.000.
                               buttons.First(Function(b) b.Text.StartsWith("6003")).PerformClick()
                           End Sub)
                  Item(p, "Juice")
                  ' The quantity dialog is answered when btn_qty opens it. The 3 goes to the line
                  ' just added.
                  Answer(Of MelriLio.frm_qty)(
                           Sub(f)
                               f.TextBox1.Text = "3"
                               Find(Of Button)(f, "btn_ok").PerformClick()
                           End Sub)
                  p.btn_qty.PerformClick()
                  ' 3 x 5.000 = 15.000.
                  total = p.txt_total_bill.Text
                  p.Run_Function(1)
              End Sub)
        Assert.Empty(Messages)
        Assert.Equal({"6002 3.000", "6003 5.000"}, sizes)
        Assert.Equal("15.000", total)
        ' Barcode 3 is the Large juice, saved at quantity 3 and net 15.000.
        Assert.Equal({"102|3|3.000|15.000"}, Rows("SELECT item_master_id, barcode_master_id, qty, net_price FROM pos_job_order_tran"))
    End Sub

    <Fact>
    Public Sub A_line_at_a_typed_price_is_saved_with_its_order()
        OnPos(Sub(p)
                  ' The price button opens the same frm_qty entry dialog as the quantity button.
                  Answer(Of MelriLio.frm_qty)(Sub(f)
                                                  f.TextBox1.Text = "7"
                                                  Find(Of Button)(f, "btn_ok").PerformClick()
                                              End Sub)
                  ' The price is entered before any item, so it prices the next item picked.
                  p.btn_price.PerformClick()
                  Item(p, "Mint tea")
                  p.Run_Function(1)
              End Sub)
        Assert.Empty(Messages)
        ' The tea is saved at the typed 7.000 instead of its list 4.000, and the order total
        ' follows it.
        Assert.Equal({"104|7.000|7.000"}, Rows("SELECT t.item_master_id, t.net_price, m.job_order_amt FROM pos_job_order_tran t JOIN pos_job_order_master m ON m.job_order_id = t.job_order_id"))
    End Sub

    <Fact>
    Public Sub A_typed_price_prices_the_next_item_alone()
        Dim lines As String() = Nothing
        OnPos(Sub(p)
                  Answer(Of MelriLio.frm_qty)(Sub(f)
                                                  f.TextBox1.Text = "7"
                                                  Find(Of Button)(f, "btn_ok").PerformClick()
                                              End Sub)
                  p.btn_price.PerformClick()
                  Item(p, "Mint tea")
                  Item(p, "Falafel wrap")
                  ' Lines come from the order's "tran" table, each as item id and unit price to
                  ' three places.
                  lines = p.dst_job_order.Tables("tran").Rows.Cast(Of DataRow).Select(Function(r) $"{r("item_master_id")} {CDec(r("unit_price")):0.000}").ToArray()
              End Sub)
        Assert.Empty(Messages)
        ' The wrap that follows is back at its list price, 10.000.
        Assert.Equal({"104 7.000", "101 10.000"}, lines)
    End Sub

    <Fact>
    Public Sub A_size_cancelled_adds_nothing_and_a_quantity_of_no_number_or_zero_leaves_the_line()
        Dim lines As Integer = -1, total As String = Nothing
        OnPos(Sub(p)
                  ' Button1 of the size dialog cancels it.
                  Answer(Of MelriLio.frm_select_pos_item_price_list)(Sub(f) f.Button1.PerformClick())
                  Item(p, "Juice")
                  ' Counted right after the cancel. Zero means no juice line was added.
                  lines = p.dst_job_order.Tables("tran").Rows.Count
                  Item(p, "Falafel wrap")
                  Answer(Of MelriLio.frm_qty)(Sub(f)
                                                  ' Both entries go to the same dialog. "two" is
                                                  ' refused with a message, and then "0" is tried.
                                                  f.TextBox1.Text = "two"
                                                  Find(Of Button)(f, "btn_ok").PerformClick()
                                                  f.TextBox1.Text = "0"
                                                  Find(Of Button)(f, "btn_ok").PerformClick()
                                              End Sub)
                  p.btn_qty.PerformClick()
                  total = p.txt_total_bill.Text
              End Sub)
        ' Only the non-numeric entry gives a message. The zero is refused silently.
        Assert.Equal({"Please,enter numeric value"}, Messages)
        Assert.Equal(0, lines)
        ' The wrap stays at quantity 1, 10.000.
        Assert.Equal("10.000", total)
    End Sub

    ''' <summary>Dine-in (mode 3) with table T1 in the hall, as the back office keeps them.</summary>
    Private Sub DineInHall()
        ' Mode 3 is Dine In. The hall holds table T1 at (10, 10), 60 wide and 60 high.
        Pos.Query("INSERT INTO pos_job_order_mode_list (job_order_mode_id, job_order_mode_en_name, job_order_mode_ar_name, assign_to, branch_master_id, company_master_id, sort, ask_waiter_id, count_of_receipt_copy, count_of_done_copy) VALUES (3, N'Dine In', N'Dine In', 3, 1, 1, 3, 0, 1, 1);
            INSERT INTO sys_company_diagram (company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id, require_guest) VALUES (6, N'Hall', N'Hall', 1, 0);
            INSERT INTO sys_section_component_master (company_diagram_id, section_component_en_caption, loc_x, loc_y, size_width, size_height) VALUES (1, N'T1', 10, 10, 60, 60);")
        ' The splash form's mode list is loaded again, so the new mode is among the buttons the
        ' mode dialog shows.
        MelriLio.My.MyProject.Forms.frmsplash.load_pos_job_order_mode_list()
    End Sub

    ''' <summary>The order-mode button, Dine In, and act on the floor plan.</summary>
    Private Sub OnFloor(p As MelriLio.frm_pos, act As Action(Of MelriLio.frm_select_tables))
        ' The mode dialog counts as ready once its buttons carry data, so the press below finds
        ' "Dine In".
        Answer(Of MelriLio.frm_select_job_order_mode)(Sub(f)
                                                          ' The floor handler is registered inside the mode
                                                          ' handler, before the Dine In press opens the floor
                                                          ' plan. The floor counts as ready once its Tables
                                                          ' list has entries.
                                                          Answer(act, Function(floor) floor.Tables IsNot Nothing AndAlso floor.Tables.Count > 0)
                                                          Press(f.Usr_functions1.pos_function_button1, Function(r) CStr(r("job_order_mode_en_name")) = "Dine In")
                                                      End Sub, Function(f) f.Usr_functions1.pos_function_button1.Items.Any(Function(i) i.Item_Data IsNot Nothing))
        ' Both handlers are already in place when this click opens the mode dialog.
        p.btn_job_order_mode.PerformClick()
    End Sub

    ''' <summary>A click on table T1 of the floor plan.</summary>
    Private Shared Sub T1(floor As Form)
        ' (30, 30) lies inside T1's stored square, which runs from 10 to 70 on each axis.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Find(Of Control)(floor, "UserControl11"), {New MouseEventArgs(MouseButtons.Left, 1, 30, 30, 0)})
    End Sub

    ''' <summary>
    ''' On the floor plan, Split at T1: the line named so (qty of it, when given) goes to a new bill.
    ''' Then T1 again asks which bill: the bills' totals are given back and the bill at index pick is opened on the till.
    ''' </summary>
    Private Function SplitAtT1(p As MelriLio.frm_pos, name As String, qty As String, pick As Integer) As List(Of String)
        ' Bill totals are collected in tab order. The caller reads them once OnFloor returns.
        Dim bills As New List(Of String)
        OnFloor(p, Sub(floor)
                       ' Registered before the split button and the T1 click open the split
                       ' dialog.
                       Answer(Of MelriLio.frm_split_job_order)(
                           Sub(sp)
                               sp.Button2.PerformClick()
                               ' The row is found by a name prefix, so "Mint" reaches "Mint tea".
                               ' Selecting it marks the line to move.
                               sp.Usr_bill2.dg_bill.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("item_master_en_name").Value).StartsWith(name)).Selected = True
                               ' Single requires exactly one target button in the chooser and
                               ' throws otherwise.
                               Answer(Of MelriLio.frm_select_split_order)(Sub(h) h.FlowLayoutPanel1.Controls.OfType(Of Button).Single().PerformClick())
                               ' The quantity dialog is answered only when qty is given. With
                               ' Nothing, the whole line moves.
                               If qty IsNot Nothing Then Answer(Of MelriLio.frm_qty)(Sub(q)
                                                                                       q.TextBox1.Text = qty
                                                                                       Find(Of Button)(q, "btn_ok").PerformClick()
                                                                                   End Sub)
                               sp.btn_send_to.PerformClick()
                               sp.btn_submite.PerformClick()
                           End Sub)
                       ' Split mode is turned on first, so the T1 click that follows opens the
                       ' split dialog and not the order.
                       floor.btn_split.PerformClick()
                       T1(floor)
                       ' Registered now, before the second T1 click below shows the bill chooser.
                       Answer(Of MelriLio.frm_splited_bill)(
                           Sub(sb)
                               For i = 0 To sb.TabControl1.TabPages.Count - 1
                                   ' Each tab is selected before its usr_bill total is read.
                                   sb.TabControl1.SelectedIndex = i
                                   bills.Add(sb.TabControl1.SelectedTab.Controls.OfType(Of MelriLio.usr_bill).Single().txt_total_bill.Text)
                               Next
                               ' pick is a zero-based tab index. Index 0 is the first bill listed.
                               sb.TabControl1.SelectedIndex = pick
                               sb.btn_select.PerformClick()
                           End Sub)
                       ' The second click on T1, after the split, asks which bill to open.
                       T1(floor)
                   End Sub)
        Return bills
    End Function

    <Fact>
    Public Sub A_table_bill_split_on_the_floor_plan_is_picked_again_from_its_bills()
        DineInHall()
        Dim bills As List(Of String) = Nothing, total As String = Nothing
        OnPos(Sub(p)
                  ' T1 seats the order at the table before any item is picked.
                  OnFloor(p, AddressOf T1)
                  Item(p, "Falafel wrap")
                  Item(p, "Mint tea")
                  p.Run_Function(1)
                  ' The tea line moves to a new bill, and the bill at index 1, the tea's, is
                  ' opened on the till.
                  bills = SplitAtT1(p, "Mint", Nothing, 1)
                  total = p.txt_total_bill.Text
              End Sub)
        Assert.Equal({"Split Process Successfully"}, Messages)
        ' 14.000 split into the 10.000 wrap and the 4.000 tea.
        Assert.Equal({"10.000", "4.000"}, bills)
        Assert.Equal("4.000", total)
        ' Two orders are saved, one for each bill.
        Assert.Equal({"10.000", "4.000"}, Rows("SELECT job_order_amt FROM pos_job_order_master ORDER BY job_order_id"))
    End Sub

    <Fact>
    Public Sub A_table_is_booked_after_an_older_booking_was_cleared()
        DineInHall()
        ' L1 was cleared (frm_initializing_data deletes bookings by date); L2 stays.
        Pos.Query("INSERT INTO pos_book_master (book_master_id, section_component_id, branch_master_id, company_master_id) VALUES (N'L2', 1, 1, 1)")
        OnPos(Sub(p)
                  OnFloor(p, AddressOf T1)
                  Item(p, "Mint tea")
                  p.Run_Function(1)
              End Sub)
        Assert.Empty(Messages)
        ' The new booking is L3, one past the highest id kept. A number taken from the single
        ' remaining row would have given L2 again.
        Assert.Equal({"L2", "L3"}, Rows("SELECT book_master_id FROM pos_book_master ORDER BY book_master_id"))
    End Sub

    <Fact>
    Public Sub Part_of_a_line_split_off_takes_its_share_of_the_price_and_its_modifiers()
        DineInHall()
        Dim bills As List(Of String) = Nothing
        OnPos(Sub(p)
                  OnFloor(p, AddressOf T1)
                  Item(p, "Falafel wrap")
                  ' The garlic is added while the line has quantity 1, and then 3 is set.
                  p.Run_Function(3)
                  Press(p.Usr_selected_item_modifier1.usr_items.pos_function_button1, Function(r) CStr(r("caption_name")) = "Garlic")
                  Answer(Of MelriLio.frm_qty)(Sub(f)
                                                  f.TextBox1.Text = "3"
                                                  Find(Of Button)(f, "btn_ok").PerformClick()
                                              End Sub)
                  p.btn_qty.PerformClick()
                  p.Run_Function(1)
                  ' Two of the three wraps move. Tab 0, the bill that stays, is opened on the
                  ' till.
                  bills = SplitAtT1(p, "Falafel", "2", 0)
              End Sub)
        Assert.Equal({"Split Process Successfully"}, Messages)
        ' Three wraps with garlic, 34.500: two of them (23.000) go to the new bill with two garlics.
        Assert.Equal({"11.500", "23.000"}, bills)
        ' The garlic modifier splits with the wraps: 1 stays and 2 go. Each wrap with garlic is
        ' 11.500.
        Assert.Equal({"11.500|1.000", "23.000|2.000"}, Rows("SELECT m.job_order_amt, d.qty FROM pos_job_order_master m JOIN pos_job_order_modifiers d ON d.job_order_id = m.job_order_id ORDER BY m.job_order_id"))
    End Sub

    <Fact>
    Public Sub A_split_of_more_than_the_line_holds_moves_only_the_line()
        DineInHall()
        Dim bills As List(Of String) = Nothing
        OnPos(Sub(p)
                  OnFloor(p, AddressOf T1)
                  Item(p, "Mint tea")
                  Item(p, "Falafel wrap")
                  Answer(Of MelriLio.frm_qty)(Sub(f)
                                                  f.TextBox1.Text = "3"
                                                  Find(Of Button)(f, "btn_ok").PerformClick()
                                              End Sub)
                  p.btn_qty.PerformClick()
                  p.Run_Function(1)
                  ' 5 is asked of 3 wraps. Tab 0, the tea's bill, is picked.
                  bills = SplitAtT1(p, "Falafel", "5", 0)
              End Sub)
        ' 5 asked of a line of 3 wraps moves the 3 (30.000), and makes no wraps from nothing.
        Assert.Equal({"4.000", "30.000"}, bills)
    End Sub

    <Fact>
    Public Sub A_modifier_follows_the_line_quantity_and_never_takes_the_line_below_zero()
        ' A modifier priced -12 would take the 10.000 wrap below zero.
        Pos.Query("INSERT INTO pos_modifier_details (pos_modifier_id, item_master_id, barcode_master_id, unit_master_id, caption_name, qty, factor, price, min_qty, max_qty) VALUES (1, 103, 0, 1, N'No wrap', 1, 1, -12, 1, 1)")
        Dim totals As New List(Of String)
        OnPos(Sub(p)
                  Item(p, "Falafel wrap")
                  p.Run_Function(3)
                  ' The order matters. "No wrap" is refused first, and then Garlic is added to the
                  ' untouched 10.000 line.
                  For Each caption In {"No wrap", "Garlic"}
                      Press(p.Usr_selected_item_modifier1.usr_items.pos_function_button1, Function(r) CStr(r("caption_name")) = caption)
                      totals.Add(p.txt_total_bill.Text)
                  Next
                  ' Quantity 2 applies to the wrap and its garlic: 2 x (10.000 + 1.500) = 23.000.
                  Answer(Of MelriLio.frm_qty)(Sub(f)
                                                  f.TextBox1.Text = "2"
                                                  Find(Of Button)(f, "btn_ok").PerformClick()
                                              End Sub)
                  p.btn_qty.PerformClick()
                  totals.Add(p.txt_total_bill.Text)
                  p.Run_Function(1)
              End Sub)
        Assert.Empty(Messages)
        ' -12.000 on a 10.000 line is refused; garlic 1.500 is added; two wraps with garlic: 23.000.
        Assert.Equal({"10.000", "11.500", "23.000"}, totals)
        Assert.Equal({"101|2.000|23.000"}, Rows("SELECT item_master_id, qty, net_price FROM pos_job_order_tran"))
        ' The modifier's quantity follows the line to 2, at 1.500 each.
        Assert.Equal({"103|2.000|1.500"}, Rows("SELECT item_master_id, qty, unit_price FROM pos_job_order_modifiers"))
    End Sub

    <Fact>
    Public Sub A_modifier_added_to_or_removed_from_a_discounted_line_keeps_the_line_discount()
        Dim added As String() = Nothing, removed As String() = Nothing
        OnPos(Sub(p)
                  Item(p, "Falafel wrap")
                  ' A 10% discount on the wrap line just added.
                  Answer(Of MelriLio.frm_line_discount)(Sub(d)
                                                            d.txt_disc_perc.Text = "10"
                                                            d.btn_ok.PerformClick()
                                                        End Sub)
                  p.btn_line_discount.PerformClick()
                  p.Run_Function(3)
                  Press(p.Usr_selected_item_modifier1.usr_items.pos_function_button1, Function(r) CStr(r("caption_name")) = "Garlic")
                  ' btn_discount shows the order's discount amount, read next to the total.
                  added = {p.txt_total_bill.Text, p.btn_discount.Text}
                  ' The garlic is the only line at 1.500, so this selects the modifier line for
                  ' deleting.
                  ClickLine(p, 1.5D)
                  p.btn_delete_item.PerformClick()
                  removed = {p.txt_total_bill.Text, p.btn_discount.Text}
              End Sub)
        Assert.Empty(Messages)
        ' 10% off the 10.000 wrap (1.000) stays off when garlic (1.500) is added.
        Assert.Equal({"10.500", "1.000"}, added)
        ' The garlic taken off again: the wrap is 9.000, its 1.000 off still off.
        Assert.Equal({"9.000", "1.000"}, removed)
    End Sub

    <Fact>
    Public Sub A_promoted_item_added_three_at_once_is_priced_for_the_three()
        ' The promotion runs from the day before to the day after the current date, on every
        ' weekday, at 25% off. doc_ref 1 ties it to the tea and to order mode 1, the mode new
        ' orders start in here.
        Pos.Query("INSERT INTO pos_promotion_header (from_date, to_date, from_time, to_time, disc_perc, Saturday, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday) VALUES (CONVERT(date, GETDATE() - 1), CONVERT(date, GETDATE() + 1), 0, 1439, 25, 1, 1, 1, 1, 1, 1, 1);
            INSERT INTO pos_promotion_items (doc_ref, item_master_id) VALUES (1, 104);
            INSERT INTO pos_promotions_order_mode (doc_ref, job_order_mode_id) VALUES (1, 1);")
        Dim shown As String() = Nothing
        OnPos(Sub(p)
                  Answer(Of MelriLio.frm_qty)(Sub(f)
                                                  f.TextBox1.Text = "3"
                                                  Find(Of Button)(f, "btn_ok").PerformClick()
                                              End Sub)
                  ' The quantity is entered before the item, so the tea is added three at once.
                  p.btn_qty.PerformClick()
                  Item(p, "Mint tea")
                  shown = {p.txt_total_bill.Text, p.btn_discount.Text}
              End Sub)
        Assert.Empty(Messages)
        ' Three teas at 4.000 promoted 25% off: 3 x 3.000, with 3 x 1.000 off.
        Assert.Equal({"9.000", "3.000"}, shown)
    End Sub

    <Fact>
    Public Sub Done_with_the_order_mode_cancelled_leaves_the_till_working()
        Dim state As Boolean() = Nothing
        OnPos(Sub(p)
                  ' A delivery (mode 2) with no customer yet: Done asks for the order mode.
                  p.job_order_mode_id = 2
                  Item(p, "Mint tea")
                  ' The mode dialog is closed without a choice, which cancels Done.
                  Answer(Of MelriLio.frm_select_job_order_mode)(Sub(f) f.Close(), Function(f) f.Usr_functions1.pos_function_button1.Items.Any(Function(i) i.Item_Data IsNot Nothing))
                  p.Run_Function(1)
                  ' Both values are read after the cancelled Done, to show the till was not left
                  ' disabled.
                  state = {p.Timer1.Enabled, p.Usr_functions1.Enabled}
              End Sub)
        Assert.Empty(Messages)
        ' The idle logout runs again and the function buttons answer.
        Assert.Equal({True, True}, state)
    End Sub

    <Fact>
    Public Sub Lines_brought_back_by_Find_keep_their_quantity_and_take_no_modifier()
        Dim shown As Boolean = True, total As String = Nothing, selected As String = Nothing
        OnPos(Sub(p)
                  Item(p, "Falafel wrap")
                  ' The order is saved first, so Find has a take-away order to bring back.
                  p.Run_Function(1)
                  ' Registered before function 2 opens the retrieve dialog. The dialog counts as
                  ' ready once its mode buttons carry data.
                  Answer(Of MelriLio.frm_retrive_orders)(Sub(find)
                                                             ' The "Take Away" tab lists the order just saved.
                                                             ' Its first row is retrieved.
                                                             Press(find.Usr_functions1.pos_function_button1, Function(r) CStr(r("job_order_mode_en_name")) = "Take Away")
                                                             find.dg_orders.Rows(0).Selected = True
                                                             find.btn_retrieve.PerformClick()
                                                         End Sub, Function(find) find.Usr_functions1.pos_function_button1.Items.Any(Function(i) i.Item_Data IsNot Nothing))
                  p.Run_Function(2)
                  p.select_grid_row(1)
                  ' Each selected line is read as its trimmed name plus its status. "old" marks a
                  ' line brought back by Find.
                  selected = String.Join(" ", p.dg_order_details.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("item_master_en_name").Value).Trim() & " " & CStr(r.Cells("status").Value)))
                  ' Function 3 on an old line must leave the modifier panel hidden.
                  p.Run_Function(3)
                  shown = p.Usr_selected_item_modifier1.Visible
                  Answer(Of MelriLio.frm_qty)(Sub(f)
                                                  f.TextBox1.Text = "3"
                                                  Find(Of Button)(f, "btn_ok").PerformClick()
                                              End Sub)
                  ' The quantity 3 is refused for the old line, so the total and the saved qty
                  ' stay at 1.
                  p.btn_qty.PerformClick()
                  total = p.txt_total_bill.Text
              End Sub)
        Assert.Empty(Messages)
        Assert.Equal("Falafel wrap old", selected)
        Assert.False(shown)
        Assert.Equal("10.000", total)
        Assert.Equal({"1.000"}, Rows("SELECT qty FROM pos_job_order_tran"))
    End Sub

    Private Sub DisposeAll() Implements IDisposable.Dispose
        ' The base teardown runs before the printer queue is disposed.
        MyBase.Dispose()
        Cashier.Dispose()
    End Sub
End Class
