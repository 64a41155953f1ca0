' Back office, items: item prices and their history, recipes and ingredients,
' export and import of items. Each screen opened as frm_backoffice opens a page, by its
' sys_pages.form_name from the POS assembly, behind the licence check (PosBehindLicence); filled
' and its buttons pressed as a user would; then what the database holds and what the screen shows.
Public Class ItemsPricesRecipesTests
    Implements IDisposable

    ''' <summary>
    ''' Every seed row and every database assertion goes through Pos.Query, and Dispose disposes it
    ''' once the test is over.
    ''' </summary>
    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's message boxes (frmmessage), each answered with Answer (or ok).</summary>
    Private ReadOnly Said As New List(Of String)
    ''' <summary>
    ''' This is the name of the button the timer presses on each message box. It falls back to "ok"
    ''' when the box has no visible control of that name. Tests set it to "yes" or "no" just before
    ''' the action whose question they answer, and it is never reset, so it also holds for any later
    ''' box in the same test.
    ''' </summary>
    Private Answer As String = "ok"
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread's message loop, and that includes the loop a
    ''' dialog runs. So boxes are answered while the program is still waiting on them, checked every
    ''' 100 ms.
    ''' </summary>
    Private ReadOnly Boxes As New Timer With {.Interval = 100}
    ''' <summary>
    ''' This set holds the boxes whose text is already recorded. A box still showing on a later tick
    ''' is clicked again, but its text is not added to Said a second time.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)

    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   ' Hidden boxes are dropped first, so the set keeps only boxes
                                   ' still showing. A form hidden and later shown again is
                                   ' recorded anew.
                                   Answered.RemoveWhere(Function(x) Not x.Visible)
                                   ' ToList takes a copy of OpenForms, because pressing a button
                                   ' can close a box and change the collection during the loop.
                                   For Each f In Application.OpenForms.OfType(Of MelriLio.frmmessage)().Where(Function(x) x.Visible).ToList()
                                       If Answered.Add(f) Then Said.Add(f.LinkLabel1.Text)
                                       ' Controls.Find searches all children by control name.
                                       ' Example: with Answer "yes", a box that has no visible
                                       ' "yes" control gets its "ok" pressed instead.
                                       Find(Of Button)(f, If(f.Controls.Find(Answer, True).FirstOrDefault()?.Visible, Answer, "ok")).PerformClick()
                                   Next
                               End Sub
        ' The timer starts in the constructor, so it runs through every test until Dispose stops
        ' it.
        Boxes.Start()
        ' Price lists 1 Dine In and 2 Delivery; item 1 Burger (size Regular, 10.000 in Dine In);
        ' items 2 Bun and 3 Patty, its ingredients, with their costs.
        Pos.Query("INSERT INTO inv_price_list_types (price_list_type_id, price_list_type_en_name, active) VALUES (1, N'Sales', 1);
INSERT INTO inv_price_list_master (price_list_master_id, price_list_type_id, price_list_master_en_name, price_list_master_ar_name, active) VALUES (1, 1, N'Dine In', N'Dine In', 1), (2, 1, N'Delivery', N'Delivery', 1);
INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, cost, active) VALUES (1, N'Burger', N'Burger', 1, 0, 1), (2, N'Bun', N'Bun', 1, 0.2, 1), (3, N'Patty', N'Patty', 1, 1.5, 1);
INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) VALUES (1, 1, N'Regular', N'Regular', 1, 1, 1), (2, 2, N'2001', N'2001', 1, 1, 1), (3, 3, N'3001', N'3001', 1, 1, 1);
INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, barcode, price_list_master_id, sales_price, net_price, max_discount, active, createdate) VALUES (1, 1, N'Regular', 1, 10, 10, 0, 1, '2025-01-05')")
    End Sub

    ''' <summary>The page's form, created as frm_backoffice creates it (by form_name from the POS assembly), and shown.</summary>
    Private Function Open(Of T As Form)() As T
        ' The type name is passed as @p0 and must be a sys_pages row under parent_page_id 2.
        ' Rows(0) throws when no such row exists, so a screen missing from that menu fails the
        ' test here.
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = @p0 AND parent_page_id = 2", GetType(T).Name).Rows(0)(0)
        ' The form is created by name from the assembly that holds frmsplash. DirectCast fails if
        ' the class found there is not T.
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), T)
        f.Show()
        ' DoEvents lets the form's load and first-paint handlers run before the test touches its
        ' controls.
        Application.DoEvents()
        Return f
    End Function

    Private Function Rows(text As String, ParamArray values() As Object) As String()
        ' Each result row is joined with "|" after ToString on every value. DBNull becomes an
        ' empty string, and decimals keep their stored scale (10 reads "10.000"). An empty result
        ' gives an empty array, which the Assert.Empty checks rely on.
        Return Pos.Query(text, values).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) v.ToString()))).ToArray()
    End Function

    ''' <summary>Answers the item finder (fnd_item_master) that opens next with the first item found by this text.</summary>
    Private Shared Sub FindItem(text As String)
        ' The answer has to be queued before the click that opens the finder, which is why tests
        ' call FindItem before btn_find_record or btn_sub_add.
        WhenOpen(Function(x) TypeOf x Is MelriLio.fnd_item_master,
                 Sub(x)
                     Dim fnd = DirectCast(x, MelriLio.fnd_item_master)
                     fnd.txt_find.Text = text
                     fnd.btn_ok.PerformClick()
                 End Sub)
    End Sub

    ''' <summary>Answers the item picker (fnd_multi_item_master) that opens next: the first item found by this text added (its Add cell clicked), then Select.</summary>
    Private Shared Sub PickItems(text As String)
        WhenOpen(Function(x) TypeOf x Is MelriLio.fnd_multi_item_master,
                 Sub(x)
                     Dim fnd = DirectCast(x, MelriLio.fnd_multi_item_master)
                     fnd.txt_find.Text = text
                     ' OnCellClick is protected, so it is invoked by reflection to raise CellClick
                     ' as a real click would. The click lands on the Select cell of row 0, the
                     ' first item the typed text finds.
                     GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fnd.DataGridView1, {New DataGridViewCellEventArgs(fnd.DataGridView1.Columns("Select").Index, 0)})
                     fnd.btn_select.PerformClick()
                 End Sub)
    End Sub

    ''' <summary>Writes the sheet (each row's cells tab-separated, as the export writes them), imports it through the
    ''' items screen's Import and gives back each row's status as the import screen shows it.</summary>
    Private Function ImportSheet(ParamArray lines As String()()) As String()
        ' A new GUID gives each call its own temp file. The content is tab-separated text even
        ' though the name ends in .xls.
        Dim sheet = IO.Path.Combine(IO.Path.GetTempPath(), "menu-" & Guid.NewGuid().ToString("N") & ".xls")
        ' Each inner array becomes one line of the sheet, so the first array is the header row.
        IO.File.WriteAllLines(sheet, lines.Select(Function(cells) String.Join(vbTab, cells)).ToArray())
        Dim f = Open(Of MelriLio.frm_items_master)()
        Dim status As String() = Nothing
        ' This is queued before ToolStripButton1 opens the import screen. The statuses are read
        ' inside the handler, before the screen is closed. If the screen never opens, status stays
        ' Nothing.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_imports_items,
                 Sub(x)
                     Dim import = DirectCast(x, MelriLio.frm_imports_items)
                     ' The file choice is queued before either import button is pressed, so
                     ' whichever one asks for a file gets this sheet.
                     PickFile(sheet)
                     import.Button10.PerformClick()
                     import.Button1.PerformClick()
                     ' The grid's new-row placeholder is skipped, and each remaining row's Status
                     ' cell is read in sheet order.
                     status = import.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("Status").Value.ToString()).ToArray()
                     import.closebutton.PerformClick()
                 End Sub)
        f.ToolStripButton1.PerformClick()
        ' The sheet is deleted only after the import screen has closed.
        IO.File.Delete(sheet)
        f.Close()
        Return status
    End Function

    <Fact>
    Public Sub Item_price_added_in_a_second_price_list_is_saved_and_shown_in_the_price_history()
        Dim f = Open(Of MelriLio.frm_item_price_list)()
        ' The form is cleared first, so the item loaded by the finder starts from a blank record.
        f.btn_clear_record.PerformClick()
        FindItem("Burger")
        f.btn_find_record.PerformClick()
        Assert.Equal("Burger", f.txt_item_name.Text)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_edit_item_price,
                 Sub(x)
                     Dim e = DirectCast(x, MelriLio.frm_edit_item_price)
                     ' Value 2 is the Delivery list seeded in the constructor.
                     e.cmb_price_list.SelectedValue = 2
                     e.txt_sales_price.Text = "14"
                     e.txt_net_price.Text = "13.5"
                     e.txt_discount.Text = "1"
                     e.btn_ok.PerformClick()
                 End Sub)
        ' The dialog answer above was queued first, because btn_sub_add opens frm_edit_item_price.
        f.btn_sub_add.PerformClick()
        f.btn_update_record.PerformClick()

        Assert.Contains("item updated successfully", Said)
        ' The Dine In row keeps its seeded 10, and the Delivery row is added on barcode 1, the
        ' Burger's only size (Regular).
        Assert.Equal({"1|1|10.000|10.000", "2|1|14.000|13.500"}, Rows("SELECT price_list_master_id, barcode_master_id, sales_price, net_price FROM inv_item_price_list WHERE item_master_id = 1 ORDER BY price_list_master_id"))
        Assert.Equal(2, f.dg_price_list.Rows.Count)
        f.Close()

        Dim h = Open(Of MelriLio.frm_item_price_history)()
        PickItems("Burger")
        h.Button1.PerformClick()
        ' TextBox1 lists the picked item ids, each followed by a comma, so Burger alone gives
        ' "1,".
        Assert.Equal("1,", h.TextBox1.Text)
        ' Dates are typed into the pickers' text boxes in the dd/MMM/yyyy form, and both ends of
        ' the range are today.
        h.dt_from.TextBox1.Text = Today.ToString("dd/MMM/yyyy")
        h.dt_to.TextBox1.Text = Today.ToString("dd/MMM/yyyy")
        ' The open report viewers are noted first, so the one opened by the preview is found as
        ' the viewer not in this list.
        Dim before = Application.OpenForms.OfType(Of MelriLio.frm_rpt_view)().ToList()
        h.btn_preview_report.PerformClick()
        Application.DoEvents()
        ' The viewer control named CrystalReportViewer1 is found, and its first child's Text is
        ' read. The assertions treat that text as a dump of the report's table.
        Dim text = Find(Of Control)(Application.OpenForms.OfType(Of MelriLio.frm_rpt_view)().Last(Function(x) Not before.Contains(x)), "CrystalReportViewer1").Controls(0).Text
        ' Skip(1) allows only the save message that came before, so the preview itself showed no
        ' box.
        Assert.Empty(Said.Skip(1))
        ' Save sends every price of the item again, so both are set today.
        Assert.Contains("Table load_price_list_report (2 rows)", text)
        Assert.Contains("1 | Burger | Burger | Regular | Dine In | Dine In | 10.000 | 10.000 | 0.000 | 01/05/2025", text)
        Assert.Contains("1 | Burger | Burger | Regular | Delivery | Delivery | 14.000 | 13.500 | 1.000 |", text)
        h.Close()
    End Sub

    <Fact>
    Public Sub Recipe_of_two_ingredients_is_saved_and_listed_on_the_ingredients_screen()
        Dim f = Open(Of MelriLio.frm_item_master_recipe)()
        f.btn_clear_record.PerformClick() ' New: a blank item row (the first columns of inv_item_master)
        FindItem("Burger")
        f.btn_find_record.PerformClick()
        Assert.Equal("Burger", f.txt_item_name.Text)
        ' For each ingredient the finder answer is queued, then btn_sub_add adds a row. Bun ends
        ' up in row 0 and Patty in row 1.
        For Each ingredient In {"Bun", "Patty"}
            FindItem(ingredient)
            f.btn_sub_add.PerformClick()
        Next
        ' Setting the current cell on row 1 makes the edit below apply to Patty.
        f.dg_recipe_list.CurrentCell = f.dg_recipe_list.Rows(1).Cells("qty")
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_edit_item_recipe,
                 Sub(x)
                     Dim e = DirectCast(x, MelriLio.frm_edit_item_recipe)
                     e.txt_qty.Text = "2"
                     e.Button2.PerformClick()
                 End Sub)
        f.btn_sub_edit.PerformClick()
        f.btn_update_record.PerformClick()

        Assert.Contains("item updated successfully", Said)
        ' Bun keeps quantity 1 and Patty gets the edited 2. Both rows hang off main item 1 and its
        ' barcode 1 (Regular).
        Assert.Equal({"1|1|2|2|1.000|1|1.000", "1|1|3|3|2.000|1|1.000"}, Rows("SELECT main_item_master_id, main_barcode_master_id, item_master_id, barcode_master_id, qty, unit_master_id, factor FROM inv_item_master_assembly ORDER BY item_master_id"))
        Assert.Equal(2, f.dg_recipe_list.Rows.Count)
        f.Close()

        Dim g = Open(Of MelriLio.frm_ingrediants)()
        ' Picked as a user picks: Mono raises no change for the bound combo's first row.
        g.cmb_items.SelectedIndex = -1
        ' Value 1 selects the Burger, the item whose recipe was saved above.
        g.cmb_items.SelectedValue = 1
        ' Each row is compared as name, quantity to three decimals and unit name.
        Assert.Equal({"Bun|1.000|Piece", "Patty|2.000|Piece"},
                     g.dg_item_recipe.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("item_master_en_name").Value.ToString() & "|" & CDec(r.Cells("qty").Value).ToString("0.000") & "|" & r.Cells("unit_master_en_name").Value.ToString()).ToArray())
        g.Close()
        Assert.Empty(Said.Skip(1))
    End Sub

    <Fact>
    Public Sub Items_are_exported_to_a_sheet_of_one_row_a_price()
        ' Group 2 (Burgers) is made under parent 1, and the Burger is put in it, so the export has
        ' a group name to write.
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (2, 1, N'Burgers', 1, 1);
UPDATE inv_item_master SET group_id = 2 WHERE item_master_id = 1")
        Dim sheet = IO.Path.Combine(IO.Path.GetTempPath(), "menu-" & Guid.NewGuid().ToString("N") & ".xls")
        Dim f = Open(Of MelriLio.frm_items_master)()
        ' The save path is queued before ToolStripButton3 starts the export.
        PickFile(sheet)
        f.ToolStripButton3.PerformClick()

        Assert.Contains("Export process completed successfully ", Said)
        ' A header line, then one line per price. Only the Dine In price exists, so there is one
        ' data line, with an empty Status and group_id 2 last.
        Assert.Equal({"ItemID" & vbTab & "ItemenName" & vbTab & "ItemarName" & vbTab & "GroupName" & vbTab & "SizeName" & vbTab & "SizePrice" & vbTab & "Status" & vbTab & "group_id",
                      "1" & vbTab & "Burger" & vbTab & "Burger" & vbTab & "Burgers" & vbTab & "Regular" & vbTab & "10.000" & vbTab & vbTab & "2"}, IO.File.ReadAllLines(sheet))
        IO.File.Delete(sheet)
        f.Close()
    End Sub

    <Fact>
    Public Sub Items_sheet_is_imported_its_items_groups_sizes_and_prices_saved()
        ' This is the same group seed as the export test, so row 1 of the sheet matches an
        ' existing item and group.
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (2, 1, N'Burgers', 1, 1);
UPDATE inv_item_master SET group_id = 2 WHERE item_master_id = 1")
        ' The sheet as the export writes it, edited: the burger's price changed, an item of a new group added.
        Dim status = ImportSheet({"ItemID", "ItemenName", "ItemarName", "GroupName", "SizeName", "SizePrice", "Status", "group_id"},
                                 {"1", "Burger", "برجر", "Burgers", "Regular", "11", "", "2"},
                                 {"4", "Club", "كلوب", "Sandwiches", "Large", "7.5", "", ""})

        Assert.Contains("Finished Import Process", Said)
        Assert.Equal({"Imported", "Imported"}, status)
        ' The Burger keeps group 2 and takes the sheet's Arabic name. The Club is created in group
        ' 3, which is made for "Sandwiches".
        Assert.Equal({"1|Burger|برجر|2", "4|Club|كلوب|3"}, Rows("SELECT item_master_id, item_master_en_name, item_master_ar_name, group_id FROM inv_item_master WHERE item_master_id IN (1, 4) ORDER BY item_master_id"))
        Assert.Equal({"Sandwiches"}, Rows("SELECT specifications_en_name FROM inv_specifications_master WHERE specifications_id = 3"))
        ' Each item is also linked to its group through inv_item_master_specifications.
        Assert.Equal({"1|2", "4|3"}, Rows("SELECT item_master_id, specifications_id FROM inv_item_master_specifications ORDER BY item_master_id"))
        ' Both prices land in list 1: the Burger's changed to 11, and the Club's new Large size at
        ' 7.5.
        Assert.Equal({"1|Regular|1|11.000", "4|Large|1|7.500"}, Rows("SELECT b.item_master_id, b.barcode, p.price_list_master_id, p.sales_price FROM inv_barcode_master b INNER JOIN inv_item_price_list p ON p.barcode_master_id = b.barcode_master_id WHERE b.item_master_id IN (1, 4) ORDER BY b.item_master_id"))
    End Sub

    <Fact>
    Public Sub Price_dialog_offers_only_lists_not_yet_priced_and_a_removed_price_is_deleted_on_save()
        Dim f = Open(Of MelriLio.frm_item_price_list)()
        FindItem("Burger")
        f.btn_find_record.PerformClick()
        Dim offered As String() = Nothing
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_edit_item_price,
                 Sub(x)
                     Dim e = DirectCast(x, MelriLio.frm_edit_item_price)
                     ' The combo's items are DataRowViews, so the names are read from their
                     ' price_list_master_en_name column.
                     offered = e.cmb_price_list.Items.Cast(Of DataRowView).Select(Function(r) r("price_list_master_en_name").ToString()).ToArray()
                     e.btn_cancel.PerformClick()
                 End Sub)
        f.btn_sub_add.PerformClick()
        ' Dine In is already priced for the Burger, so only Delivery is offered. Cancel leaves the
        ' grid at its one row.
        Assert.Equal({"Delivery"}, offered)
        Assert.Equal(1, f.dg_price_list.Rows.Count)

        f.dg_price_list.CurrentCell = f.dg_price_list.Rows(0).Cells("sales_price")
        ' "yes" answers the remove question that btn_sub_delete raises.
        Answer = "yes"
        f.btn_sub_delete.PerformClick()
        f.btn_update_record.PerformClick()

        ' The remove question and the save message are the only boxes shown, in that order.
        Assert.Equal({"Are you sure you want to remove current price list for selected item?", "item updated successfully"}, Said)
        Assert.Empty(Rows("SELECT item_price_list_id FROM inv_item_price_list WHERE item_master_id = 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Recipe_quantity_of_zero_is_refused_and_a_removed_ingredient_is_deleted_on_save()
        ' The recipe is seeded as Bun and Patty, each with quantity 1.
        Pos.Query("INSERT INTO inv_item_master_assembly (main_item_master_id, main_barcode_master_id, item_master_id, barcode_master_id, qty, unit_master_id, factor) VALUES (1, 1, 2, 2, 1, 1, 1), (1, 1, 3, 3, 1, 1, 1)")
        Dim f = Open(Of MelriLio.frm_item_master_recipe)()
        FindItem("Burger")
        f.btn_find_record.PerformClick()
        Assert.Equal(2, f.dg_recipe_list.Rows.Count)
        Dim stayedOpen As Boolean
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_edit_item_recipe,
                 Sub(x)
                     Dim e = DirectCast(x, MelriLio.frm_edit_item_recipe)
                     e.txt_qty.Text = "0"
                     e.Button2.PerformClick()
                     ' The refusal shows as the dialog still being visible after Button2, so this
                     ' is read before Button3 is pressed.
                     stayedOpen = e.Visible
                     e.Button3.PerformClick()
                 End Sub)
        f.btn_sub_edit.PerformClick()
        Assert.Equal({"You should enter qty more than 0 !"}, Said)
        Assert.True(stayedOpen)

        ' Row 1 is Patty, the seeded ingredient to remove.
        f.dg_recipe_list.CurrentCell = f.dg_recipe_list.Rows(1).Cells("qty")
        Answer = "yes"
        f.btn_sub_delete.PerformClick()
        f.btn_update_record.PerformClick()

        Assert.Contains("item updated successfully", Said)
        ' Only Bun (item 2) is left in the Burger's recipe.
        Assert.Equal({"2|1.000"}, Rows("SELECT item_master_id, qty FROM inv_item_master_assembly WHERE main_item_master_id = 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Import_makes_a_price_list_of_a_new_price_column_and_a_row_without_a_group_takes_the_one_above()
        ' "Kiosk Price" is not one of the export's headers. Coffee's GroupName is left blank.
        ImportSheet({"ItemID", "ItemenName", "ItemarName", "GroupName", "SizeName", "SizePrice", "Kiosk Price", "Status"},
                    {"5", "Tea", "شاي", "Drinks", "Cup", "1", "1.2", ""},
                    {"6", "Coffee", "قهوة", "", "Cup", "2", "2.5", ""})

        Assert.Contains("Finished Import Process", Said)
        ' The unknown price column becomes a new price list, id 3, after the two seeded ones.
        Assert.Equal({"3|Kiosk Price"}, Rows("SELECT price_list_master_id, price_list_master_en_name FROM inv_price_list_master WHERE price_list_master_id > 2"))
        ' Each item gets one price per price column: SizePrice goes to list 1 and Kiosk Price to
        ' list 3.
        Assert.Equal({"5|1|1.000", "5|3|1.200", "6|1|2.000", "6|3|2.500"}, Rows("SELECT item_master_id, price_list_master_id, sales_price FROM inv_item_price_list WHERE item_master_id IN (5, 6) ORDER BY item_master_id, price_list_master_id"))
        ' The Drinks id is read back because the import assigns it.
        Dim drinks = Pos.Query("SELECT specifications_id FROM inv_specifications_master WHERE specifications_en_name = N'Drinks'").Rows(0)(0)
        ' Coffee's blank group takes Drinks from the row above.
        Assert.Equal({"5|" & drinks.ToString(), "6|" & drinks.ToString()}, Rows("SELECT item_master_id, group_id FROM inv_item_master WHERE item_master_id IN (5, 6) ORDER BY item_master_id"))
    End Sub

    <Fact>
    Public Sub Import_row_that_fails_keeps_its_item_as_it_was_and_shows_its_error_while_the_next_row_is_imported()
        ' The burger's price mistyped as a word: its row fails once its sizes and prices are cleared.
        Dim status = ImportSheet({"ItemID", "ItemenName", "ItemarName", "GroupName", "SizeName", "SizePrice", "Status"},
                                 {"1", "Burger", "Burger", "Burgers", "Regular", "ten", ""},
                                 {"5", "Tea", "شاي", "Drinks", "Cup", "1", ""})

        Assert.Contains("Finished Import Process", Said)
        ' Together, these two checks mean the failed row shows some text other than Imported: its
        ' error.
        Assert.NotEqual("Imported", status(0))
        Assert.NotEqual("", status(0))
        Assert.Equal("Imported", status(1))
        ' The Burger's Regular size keeps its seeded 10 in list 1, and the Tea row after it is
        ' still imported.
        Assert.Equal({"1|Regular|1|10.000", "5|Cup|1|1.000"}, Rows("SELECT b.item_master_id, b.barcode, p.price_list_master_id, p.sales_price FROM inv_barcode_master b INNER JOIN inv_item_price_list p ON p.barcode_master_id = b.barcode_master_id WHERE b.item_master_id IN (1, 5) ORDER BY b.item_master_id"))
    End Sub

    <Fact>
    Public Sub Price_history_asks_before_a_second_pick_and_No_replaces_the_items_picked()
        Dim h = Open(Of MelriLio.frm_item_price_history)()
        PickItems("Burger")
        h.Button1.PerformClick()
        ' The second pick: the first two items found by "Bu" (Burger, then Bun) and Patty added, then
        ' Burger removed.
        Dim listed As String() = Nothing
        ' This answer is for the second pick, queued before the second Button1.
        WhenOpen(Function(x) TypeOf x Is MelriLio.fnd_multi_item_master,
                 Sub(x)
                     Dim fnd = DirectCast(x, MelriLio.fnd_multi_item_master)
                     Dim click = GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                     ' Each search is followed by a click on the Select cell of row 0, so a search
                     ' repeated with the same text still adds one more item.
                     For Each search In {"Bu", "Bu", "Patty"}
                         fnd.txt_find.Text = search
                         click.Invoke(fnd.DataGridView1, {New DataGridViewCellEventArgs(fnd.DataGridView1.Columns("Select").Index, 0)})
                     Next
                     ' Row 0 of the picked list, the Burger, is removed with its Remove cell.
                     click.Invoke(fnd.DataGridView2, {New DataGridViewCellEventArgs(fnd.DataGridView2.Columns("Remove").Index, 0)})
                     listed = fnd.DataGridView2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("item_master_name").Value.ToString()).ToArray()
                     fnd.btn_select.PerformClick()
                 End Sub)
        ' "no" answers the append question, so the new pick replaces the Burger instead of being
        ' added to it.
        Answer = "no"
        h.Button1.PerformClick()

        Assert.Equal({"You already select some item ,are you want to append selected item list with currenct  item list?"}, Said)
        Assert.Equal({"Bun", "Patty"}, listed)
        ' The ids of Bun and Patty, each followed by a comma.
        Assert.Equal("2,3,", h.TextBox1.Text)
        h.Close()
    End Sub

    ''' <summary>
    ''' The timer is stopped before the database is disposed, so no tick runs against a test that
    ''' has ended.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
