' Back office, items, menu and inventory: each screen opened as frm_backoffice opens a
' page, by its sys_pages.form_name from the POS assembly, behind the licence check
' (PosBehindLicence); filled and its buttons pressed as a user would; then what the database holds
' and what the screen said. The rules these jobs rest on follow, grouped by screen.
Public Class ItemsInventoryTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's message boxes (frmmessage), each answered with Answer.</summary>
    Private ReadOnly Said As New List(Of String)
    ''' <summary>
    ''' This is the name of the button control to press. A test sets it to "yes" before a step that
    ''' asks, and it stays so for the rest of that test.
    ''' </summary>
    Private Answer As String = "ok"
    ''' <summary>
    ''' This is a Windows Forms timer, so Tick runs on the UI thread whenever messages are pumped,
    ''' including during a click that raises a box.
    ''' </summary>
    Private ReadOnly Boxes As New Timer With {.Interval = 100}
    ''' <summary>
    ''' This set holds the boxes already logged. A box's text is logged once however many ticks it
    ''' stays up, while the box is still pressed on each tick.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)

    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   ' Hidden boxes are dropped first, so a form shown again later
                                   ' is logged again rather than skipped.
                                   Answered.RemoveWhere(Function(x) Not x.Visible)
                                   ' ToList copies the open boxes, since pressing a button can
                                   ' close one and change Application.OpenForms.
                                   For Each f In Application.OpenForms.OfType(Of MelriLio.frmmessage)().Where(Function(x) x.Visible).ToList()
                                       ' HashSet.Add gives False for a box already seen, so only
                                       ' the first sighting reaches Said.
                                       If Answered.Add(f) Then Said.Add(f.LinkLabel1.Text)
                                       ' Controls.Find looks for a control with Answer's name at
                                       ' any depth. When none is found, ?. gives Nothing, If
                                       ' treats it as False, and ok is pressed. Example: Answer
                                       ' "yes" on a box with only ok presses ok.
                                       Find(Of Button)(f, If(f.Controls.Find(Answer, True).FirstOrDefault()?.Visible, Answer, "ok")).PerformClick()
                                   Next
                               End Sub
        Boxes.Start()
    End Sub

    ''' <summary>The page's form, created as frm_backoffice creates it (by form_name from the POS assembly), and shown.</summary>
    Private Function Open(Of T As Form)() As T
        ' The page is found by T's own type name and must sit under parent page 2 or 3. Rows(0)
        ' throws otherwise, so each test also checks that its screen is a registered page.
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = @p0 AND parent_page_id IN (2, 3)", GetType(T).Name).Rows(0)(0)
        ' The form is built from form_name in the assembly holding frmsplash, using the
        ' parameterless constructor. DirectCast fails if form_name names another type.
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), T)
        f.Show()
        ' DoEvents processes what Show queued, so the screen's lists are loaded before the test
        ' fills them.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Picks the value in a bound combo as a user does, so that its SelectedValueChanged runs: Mono
    ''' raises none when the combo is bound, where Windows raises it for the first row.
    ''' </summary>
    Private Shared Sub Pick(combo As ComboBox, value As Object)
        ' Setting -1 first makes the next line a real change even when the value is already
        ' selected. Example: a combo on branch 1 given Pick(combo, 1) goes to none and back to 1,
        ' so its change handlers run.
        combo.SelectedIndex = -1
        combo.SelectedValue = value
    End Sub

    Private Function Rows(text As String, ParamArray values() As Object) As String()
        ' Each row becomes its columns' ToString joined with "|". Decimals keep their scale
        ' ("12.500"), bits read True or False, and NULL reads as an empty string. Example: a row
        ' (1, 'Cheese Burger', 2) gives "1|Cheese Burger|2".
        Return Pos.Query(text, values).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) v.ToString()))).ToArray()
    End Function

    ''' <summary>Add clicked and answered in the item picker: the item found by name and its quantity picked.</summary>
    Private Sub AddPicked(add As Button, item As String, qty As String)
        ' The handler is set before Add is pressed, so it is waiting when Add opens the picker.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_select_item_modifier,
                 Sub(x)
                     Dim pick = DirectCast(x, MelriLio.frm_select_item_modifier)
                     pick.txt_find.Text = item
                     pick.txt_qty.Text = qty
                     pick.btn_select.PerformClick()
                 End Sub)
        ' Each call adds one line to the screen's grid.
        add.PerformClick()
    End Sub

    ''' <summary>Two price lists of branch 1 (Dine In, Delivery) and a menu group Burgers under the seeded root (1, Menu).</summary>
    Private Sub PriceListsAndGroups()
        ' Ids are given explicitly so tests can name them: type 1 (Sales), lists 1 and 2, and
        ' group 2 (Burgers).
        Pos.Query("INSERT INTO inv_price_list_types (price_list_type_id, price_list_type_en_name, active) VALUES (1, N'Sales', 1);
INSERT INTO inv_price_list_master (price_list_master_id, price_list_type_id, price_list_master_en_name, price_list_master_ar_name, active) VALUES (1, 1, N'Dine In', N'Dine In', 1), (2, 1, N'Delivery', N'Delivery', 1);
INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (2, 1, N'Burgers', 1, 1)")
    End Sub

    <Fact>
    Public Sub Item_is_saved_with_its_group_and_a_size_priced_in_each_price_list()
        PriceListsAndGroups()
        ' The printers get ids 1 (Grill) and 2 (Bar) in insert order, both of branch 1, and they
        ' are listed in that order.
        Pos.Query("INSERT INTO pos_kitchen_printer_master (pos_kitchen_printer_name, pos_kitchen_printer_path, branch_master_id) VALUES (N'Grill', N'G', 1), (N'Bar', N'B', 1)")
        Dim f = Open(Of MelriLio.frm_items_master)()
        f.txt_item_name.Text = "Cheese Burger"
        f.txt_other_name.Text = "برجر"
        ' 2 is the Burgers group.
        f.cmb_categories.SelectedValue = 2
        ' The size row goes straight into the DataTable behind the price grid. That table has a
        ' barcode column and a column named after each price list.
        Dim size = f.dt_price_list.Rows.Add()
        size("barcode") = "Regular"
        size("Dine In") = "12.5"
        ' Prices given as text are stored as decimals, so 12.5 reads back as 12.500.
        size("Delivery") = "14"
        ' Both kitchen printers ticked by their boxes, each click left by the next, then a name cell.
        ClickMiddle(f.dg_printers, 0, "Select")
        ClickMiddle(f.dg_printers, 1, "Select")
        ClickMiddle(f.dg_printers, 0, "pos_kitchen_printer_name")
        ' The first save stores the item, its group, the size with its prices, and both printers.
        f.btn_update_record.PerformClick()
        Assert.Equal({"1", "2"}, Rows("SELECT pos_kitchen_printer_id FROM pos_kitchen_printer_items WHERE item_master_id = 1 ORDER BY 1"))
        ' Bar unticked by its box: saved without it.
        ClickMiddle(f.dg_printers, 1, "Select")
        ClickMiddle(f.dg_printers, 0, "pos_kitchen_printer_name")
        ' Saving again replaces the item's printer links with the ticked ones, so Bar's link is
        ' gone.
        f.btn_update_record.PerformClick()
        Assert.Equal({"1"}, Rows("SELECT pos_kitchen_printer_id FROM pos_kitchen_printer_items WHERE item_master_id = 1"))

        Assert.Contains("item updated successfully", Said)
        ' The item keeps id 1 over both saves, with group_id 2.
        Assert.Equal({"1|Cheese Burger|برجر|2"}, Rows("SELECT item_master_id, item_master_en_name, item_master_ar_name, group_id FROM inv_item_master"))
        ' The group is also stored in the table linking items to groups.
        Assert.Equal({"1|2"}, Rows("SELECT item_master_id, specifications_id FROM inv_item_master_specifications"))
        Dim barcode = Rows("SELECT barcode_master_id, barcode FROM inv_barcode_master WHERE item_master_id = 1")
        Assert.Equal({"1|Regular"}, barcode)
        ' There is one price row per list for barcode 1: Dine In 12.500 and Delivery 14.000.
        Assert.Equal({"1|1|12.500", "2|1|14.000"}, Rows("SELECT price_list_master_id, barcode_master_id, sales_price FROM inv_item_price_list WHERE item_master_id = 1 ORDER BY price_list_master_id"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Item_photo_picked_in_the_open_dialog_is_saved_with_the_item()
        PriceListsAndGroups()
        ' The name is unique under the temp folder; Guid format "N" gives 32 hex digits without
        ' hyphens.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "burger-" & Guid.NewGuid().ToString("N") & ".png")
        ' Using disposes the bitmap, so the file is not held open when the screen reads it.
        Using bmp As New Drawing.Bitmap(12, 7)
            bmp.Save(file, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim f = Open(Of MelriLio.frm_items_master)()
        f.txt_item_name.Text = "Cheese Burger"
        f.cmb_categories.SelectedValue = 2
        ' The file is given before the button that opens the file dialog is pressed.
        PickFile(file)
        f.btn_open_foto.PerformClick()
        Assert.Equal(New Drawing.Size(12, 7), f.pic_photo.Image.Size)
        f.btn_update_record.PerformClick()

        Assert.Contains("item updated successfully", Said)
        ' barcode_master_id 0 marks the photo of the item itself rather than of a size.
        Dim photo = DirectCast(Pos.Query("SELECT photo FROM inv_item_master_photos WHERE item_master_id = 1 AND barcode_master_id = 0").Rows(0)(0), Byte())
        ' Decoding the stored bytes back into a 12 by 7 bitmap shows that a whole image was saved.
        Using saved As New Drawing.Bitmap(New IO.MemoryStream(photo))
            Assert.Equal(New Drawing.Size(12, 7), saved.Size)
        End Using
        f.Close()
        ' The file is deleted only after the form has closed.
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub Unit_is_added()
        Dim f = Open(Of MelriLio.frm_units_master)()
        f.txt_unit_name.Text = "Kilogram"
        f.txt_other_name.Text = "كيلو"
        f.txt_description.Text = "by weight"
        f.btn_update_record.PerformClick()

        Assert.Contains("Successfully inserted record", Said)
        ' Contains is used because units may already exist; seed rows in other tests use unit 1
        ' without creating it.
        Assert.Contains("Kilogram|كيلو|by weight|True", Rows("SELECT unit_master_en_name, unit_master_ar_name, unit_master_descr, active FROM inv_unit_master"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Price_list_type_then_a_price_list_of_that_type_used_by_the_branch()
        Dim t = Open(Of MelriLio.frm_price_list_type)()
        t.txt_type_name.Text = "Take Away"
        t.txt_other_name.Text = "سفري"
        t.btn_update_record.PerformClick()
        t.Close()
        ' The type's id is read back by name rather than assumed.
        Dim typeId = CInt(Pos.Query("SELECT price_list_type_id FROM inv_price_list_types WHERE price_list_type_en_name = N'Take Away'").Rows(0)(0))

        Dim f = Open(Of MelriLio.frm_price_list_names)()
        f.cmb_type.SelectedValue = typeId
        f.txt_type_name.Text = "Counter"
        f.txt_other_name.Text = "الكاونتر"
        ' Branch 1 is ticked through the Select column of the third table behind the branch grid,
        ' the rows the save reads.
        DirectCast(f.DataGridView2.DataSource, DataSet).Tables(2).Select("branch_master_id = 1")(0)("Select") = True
        f.btn_update_record.PerformClick()

        Assert.Contains("Successfully updated record", Said)
        Dim id = Pos.Query("SELECT price_list_master_id FROM inv_price_list_master WHERE price_list_master_en_name = N'Counter' AND price_list_type_id = @p0", typeId).Rows(0)(0)
        ' The new list is linked to branch 1 only.
        Assert.Equal({"1"}, Rows("SELECT branch_master_id FROM sys_branch_price_list WHERE price_list_master_id = @p0", id))
        f.Close()
    End Sub

    <Fact>
    Public Sub Modifier_groups_are_added_each_under_its_own_id()
        Dim f = Open(Of MelriLio.frm_pos_modifires_groups)()
        For Each name In {"Sauces", "Sides"}
            ' Clearing before each name makes the second save a new group, not a rename of the
            ' first.
            f.btn_clear_record.PerformClick()
            f.txt_en_name.Text = name
            f.chk_auto_popup.Checked = True
            f.btn_update_record.PerformClick()
        Next

        ' Ordered by trn, each group got its own id, 1 and 2.
        Assert.Equal({"1|Sauces|True", "2|Sides|True"}, Rows("SELECT modifire_group_id, modifire_group_name, auto_popup FROM pos_modifier_groups ORDER BY trn"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Modifier_list_of_a_new_group_is_saved_with_an_item_found_in_the_item_finder()
        ' Cheese is item 1, with barcode 1 (7001), for the finder to find.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, active) VALUES (1, N'Cheese', N'Cheese', 1, 1);
INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) VALUES (1, 1, N'7001', N'7001', 1, 1, 1)")
        Dim f = Open(Of MelriLio.frm_pos_modifires_groups)()
        f.txt_en_name.Text = "Toppings"
        Dim shown As New List(Of String)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_pos_modifiers,
                 Sub(x)
                     Dim m = DirectCast(x, MelriLio.frm_pos_modifiers)
                     m.txt_name.Text = "Extra cheese"
                     m.txt_alt.Text = "جبنة"
                     m.txt_descr.Text = "one slice"
                     WhenOpen(Function(y) TypeOf y Is MelriLio.fnd_item_master,
                              Sub(y)
                                  Dim fnd = DirectCast(y, MelriLio.fnd_item_master)
                                  fnd.txt_find.Text = "Cheese"
                                  fnd.btn_ok.PerformClick()
                              End Sub)
                     ' btn_sub_add opens the item finder answered above, and the found item
                     ' becomes a detail line.
                     m.btn_sub_add.PerformClick()
                     ' ToolStripButton3 saves the list. The rows recorded next are read after that
                     ' save, when each shows status "old".
                     m.ToolStripButton3.PerformClick()
                     shown.AddRange(m.dg_details.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("caption_name").Value.ToString() & "|" & r.Cells("status").Value.ToString()))
                     m.btn_close.PerformClick()
                 End Sub)
        ' Button1 opens the list screen for the group being typed. The group, never saved by hand
        ' here, is in the database afterwards.
        f.Button1.PerformClick()

        Dim group = Rows("SELECT modifire_group_id FROM pos_modifier_groups WHERE modifire_group_name = N'Toppings'")
        ' The list is stored under the id the new group got.
        Assert.Equal({"Extra cheese|جبنة|one slice|" & group(0)}, Rows("SELECT pos_modifier_name, pos_modifier_alt_name, pos_modifier_descr, modifire_group_id FROM pos_modifier_header"))
        ' The item line takes defaults: quantity 1, price 0, and minimum and maximum 1.
        Assert.Equal({"1|1|Cheese|1.000|0.000|1.000|1.000"}, Rows("SELECT item_master_id, barcode_master_id, caption_name, qty, price, min_qty, max_qty FROM pos_modifier_details"))
        Assert.Equal({"Cheese|old"}, shown)
        ' No box came up during the whole run.
        Assert.Empty(Said)
        ' After the dialog closes, the group screen's header grid lists the new list.
        Assert.Equal({"Extra cheese"}, f.dg_header.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("pos_modifier_name").Value.ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Modifier_list_deleted_takes_its_items_and_their_links_with_it()
        ' This sets up one group and list 1 (Dips), with one detail line and one link to item 1.
        Pos.Query("INSERT INTO pos_modifier_groups (modifire_group_id, modifire_group_name, auto_popup) VALUES (N'1', N'Sauces', 0);
INSERT INTO pos_modifier_header (pos_modifier_name, pos_modifier_alt_name, pos_modifier_descr, modifire_group_id) VALUES (N'Dips', N'', N'', N'1');
INSERT INTO pos_modifier_details (pos_modifier_id, item_master_id, barcode_master_id, unit_master_id, caption_name, qty, factor, price, min_qty, max_qty) VALUES (1, 2, 0, 1, N'Garlic', 1, 1, 1.5, 1, 1);
INSERT INTO pos_modifiers_item (item_master_id, pos_modifier_id) VALUES (1, 1)")
        ' The delete question is answered yes.
        Answer = "yes"
        ' The form is built directly with the group and list it works on, not through Open.
        Dim f As New MelriLio.frm_pos_modifiers With {.Selected_Group = "1", .pos_modifier_id = 1}
        f.Show()
        Application.DoEvents()

        ' ToolStripButton4 deletes the list after asking.
        f.ToolStripButton4.PerformClick()

        Assert.Equal({"Are you sure want to delete selected modifiers ?"}, Said)
        ' UNION ALL over the three tables is empty only if the list is gone from all of them.
        Assert.Empty(Rows("SELECT pos_modifier_id FROM pos_modifier_header UNION ALL SELECT pos_modifier_id FROM pos_modifier_details UNION ALL SELECT pos_modifier_id FROM pos_modifiers_item"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Modifier_group_is_given_to_the_items_of_the_menu_groups_ticked()
        PriceListsAndGroups()
        ' Cheese Burger sits in Burgers (2) and Cola in Drinks (3), both with modifier group 0.
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (3, 1, N'Drinks', 1, 2);
INSERT INTO inv_item_master (item_master_id, item_master_en_name, modifire_group_id) VALUES (1, N'Cheese Burger', 0), (2, N'Cola', 0);
INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (1, 2), (2, 3)")
        Dim f = Open(Of MelriLio.frm_pos_modifires_groups)()
        f.txt_en_name.Text = "Sauces"
        ' The group is saved first, so the screen has an id to give the items.
        f.btn_update_record.PerformClick()
        ' lbl_id holds the saved group's id.
        Dim group = f.lbl_id.Text
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_load_pos_groups,
                 Sub(x)
                     Dim tree = DirectCast(x, MelriLio.frm_load_pos_groups)
                     ' Nodes.Find searches node keys at every depth. The keys are the groups' ids,
                     ' so "2" is Burgers.
                     tree.TreeView1.Nodes.Find("2", True)(0).Checked = True
                     tree.Button1.PerformClick()
                 End Sub)
        ' Button4 opens the group tree answered above.
        f.Button4.PerformClick()

        Assert.Contains("Item Updated", Said)
        ' Item 1, in Burgers, takes the group; item 2, in Drinks, keeps 0.
        Assert.Equal({"1|" & group, "2|0"}, Rows("SELECT item_master_id, modifire_group_id FROM inv_item_master ORDER BY item_master_id"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Items_ticked_while_no_modifier_group_is_loaded_keep_their_modifier_group()
        PriceListsAndGroups()
        ' Item 1 already has modifier group 1, and the screen opens with no group loaded.
        Pos.Query("INSERT INTO pos_modifier_groups (modifire_group_id, modifire_group_name, auto_popup) VALUES (N'1', N'Sauces', 0);
INSERT INTO inv_item_master (item_master_id, item_master_en_name, modifire_group_id) VALUES (1, N'Cheese Burger', 1);
INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (1, 2)")
        Dim f = Open(Of MelriLio.frm_pos_modifires_groups)()
        Dim pressed As Boolean
        ' pressed stops the handler after this one click, so a later tree dialog is left alone.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_load_pos_groups AndAlso Not pressed,
                 Sub(x)
                     Dim tree = DirectCast(x, MelriLio.frm_load_pos_groups)
                     tree.TreeView1.Nodes.Find("2", True)(0).Checked = True
                     tree.Button1.PerformClick()
                 End Sub)
        ' The tree is answered while lbl_id is "0", and no item changes.
        f.Button4.PerformClick()
        pressed = True

        Assert.Equal("0", f.lbl_id.Text)
        Assert.DoesNotContain("Item Updated", Said)
        Assert.Equal({"1|1"}, Rows("SELECT item_master_id, modifire_group_id FROM inv_item_master"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Menu_group_is_added_under_its_parent_with_its_cost_centre()
        Pos.Query("INSERT INTO sys_cost_center_master (cost_center_master_en_name, active) VALUES (N'Kitchen', 1)")
        Dim f = Open(Of MelriLio.frm_menu_category)()
        f.txt_specific_name.Text = "Pizza"
        f.txt_other_name.Text = "بيتزا"
        f.txt_sort.Text = "3"
        ' Parent 1 is the seeded root group.
        f.cmb_parent_specific.SelectedValue = 1
        f.cmb_cost_center.SelectedValue = 1
        ' ToolStripButton2 saves the group.
        f.ToolStripButton2.PerformClick()

        ' The root, id 1, is left out. The new row holds what was typed, its parent and cost
        ' centre 1.
        Assert.Equal({"1|Pizza|بيتزا|3|1"}, Rows("SELECT specifications_parent_id, specifications_en_name, specifications_ar_name, sort, cost_center_master_id FROM inv_specifications_master WHERE specifications_id <> 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Menu_group_s_items_are_moved_to_the_group_picked()
        PriceListsAndGroups()
        ' Sandwiches is group 3; both items are in Burgers (2).
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (3, 1, N'Sandwiches', 1, 2);
INSERT INTO inv_item_master (item_master_id, item_master_en_name) VALUES (1, N'Cheese Burger'), (2, N'Chicken Burger');
INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (1, 2), (2, 2)")
        Dim f = Open(Of MelriLio.frm_menu_category)()
        ' Making a row current loads that group into the form.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("specifications_en_name")
        Assert.Equal("Burgers", f.txt_specific_name.Text)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_select_category,
                 Sub(x)
                     Dim pick = DirectCast(x, MelriLio.frm_select_category)
                     ' Single fails unless exactly one row is Sandwiches.
                     Dim row = pick.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("specifications_en_name").Value) = "Sandwiches")
                     pick.DataGridView1.CurrentCell = row.Cells("specifications_en_name")
                     ' Both the current cell and the selection are set, as a click on the row sets
                     ' them.
                     row.Selected = True
                     pick.btn_ok.PerformClick()
                 End Sub)
        ' btn_transfere moves the current group's items to the group picked.
        f.btn_transfere.PerformClick()

        Assert.Equal({"1|3", "2|3"}, Rows("SELECT item_master_id, specifications_id FROM inv_item_master_specifications ORDER BY item_master_id"))
        ' The Items column counts each group's items after the move: Burgers 0 and Sandwiches 2.
        Assert.Equal({"Burgers|0", "Sandwiches|2"}, f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("specifications_en_name").Value.ToString() & "|" & r.Cells("Items").Value.ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Vat_mode_and_tax_group_chosen_on_the_menu_groups_screen_go_to_every_item()
        PriceListsAndGroups()
        ' The two items have different VAT modes and the same tax group 1.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, vat_mode, tax_group_id) VALUES (1, N'Cheese Burger', 0, 1), (2, N'Cola', 1, 1)")
        Dim f = Open(Of MelriLio.frm_menu_category)()
        ' The handler matches only once the dialog's tax group list is filled, so the value set
        ' below is in the list.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_items_vat_mode AndAlso DirectCast(x, MelriLio.frm_items_vat_mode).cmb_tax_group.Items.Count > 0,
                 Sub(x)
                     Dim vat = DirectCast(x, MelriLio.frm_items_vat_mode)
                     vat.rd_vat_inclued.Checked = True
                     vat.cmb_tax_group.SelectedValue = 0
                     vat.Button1.PerformClick()
                 End Sub)
        ' Button1 opens the VAT dialog answered above.
        f.Button1.PerformClick()

        Assert.Contains("All items updated", Said)
        ' Every item gets the same values whatever it had before: vat_mode 2 for the included
        ' option and tax group 0.
        Assert.Equal({"1|2|0", "2|2|0"}, Rows("SELECT item_master_id, vat_mode, tax_group_id FROM inv_item_master ORDER BY item_master_id"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Menu_group_s_layout_is_saved_and_shown_again_when_the_group_is_picked()
        PriceListsAndGroups()
        Dim f = Open(Of MelriLio.frm_menu_category)()
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("specifications_en_name")
        ' The current group's layout is the cl_menu_design object in the property grid. Setting
        ' its properties does what editing them in the grid would.
        Dim design = DirectCast(f.PropertyGrid1.SelectedObject, MelriLio.cl_menu_design)
        design.ItemsColumnsCount = 5
        design.GroupBackColor = Drawing.Color.FromArgb(200, 30, 40)
        ' The layout is saved with the group.
        f.ToolStripButton2.PerformClick()
        Assert.Contains("Successfully updated record", Said)

        ' After ToolStripButton1 the group is picked again, so the layout checked is the one
        ' loaded for it.
        f.ToolStripButton1.PerformClick()
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("specifications_en_name")
        design = DirectCast(f.PropertyGrid1.SelectedObject, MelriLio.cl_menu_design)
        Assert.Equal(5, design.ItemsColumnsCount)
        ' Colours are compared by ToArgb, since Color equality also compares how the colour was
        ' named.
        Assert.Equal(Drawing.Color.FromArgb(200, 30, 40).ToArgb(), design.GroupBackColor.ToArgb())
        ' The layout is stored as text in menu_design, with the colour written as 200,30,40.
        Assert.NotEmpty(Rows("SELECT specifications_id FROM inv_specifications_master WHERE specifications_id = 2 AND menu_design LIKE N'%200,30,40%'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Warehouse_and_store_are_added_to_the_branch()
        Dim w = Open(Of MelriLio.frm_warehouse)()
        ' Only the branch is picked.
        w.cmb_branch.SelectedValue = 1
        w.txt_branch_name.Text = "Cold Room"
        w.btn_update_record.PerformClick()
        w.Close()
        Assert.Contains("Successfully inserted record", Said)
        ' company_master_id 1 follows from branch 1.
        Assert.Contains("1|1|Cold Room", Rows("SELECT branch_master_id, company_master_id, inventory_master_name FROM inventory_master"))

        Dim s = Open(Of MelriLio.frm_list_of_store)()
        ' Both bound combos are set through Pick, company first, so each raises its change event.
        Pick(s.cmb_company, 1)
        Pick(s.cmb_branches, 1)
        s.txt_depart_en_name.Text = "Dry Store"
        s.txt_depart_ar_name.Text = "مخزن جاف"
        s.btn_update_record.PerformClick()
        ' The first store gets id 1 under company 1 and branch 1.
        Assert.Equal({"1|1|1|Dry Store|مخزن جاف"}, Rows("SELECT sys_store_id, company_master_id, branch_master_id, store_en_name, store_ar_name FROM sys_branch_store_master"))
        s.Close()
    End Sub

    <Fact>
    Public Sub Store_saved_new_then_renamed_and_saved_again_is_renamed_not_added_twice()
        Dim s = Open(Of MelriLio.frm_list_of_store)()
        Pick(s.cmb_branches, 1)
        s.txt_depart_en_name.Text = "Dry Store"
        s.btn_update_record.PerformClick()
        s.txt_depart_en_name.Text = "Cold Store"
        ' The second save comes after a rename on the same screen.
        s.btn_update_record.PerformClick()
        ' There is still one row, id 1, now under the new name.
        Assert.Equal({"1|Cold Store"}, Rows("SELECT sys_store_id, store_en_name FROM sys_branch_store_master"))
        s.Close()
    End Sub

    <Fact>
    Public Sub Warehouse_added_after_one_was_deleted_takes_a_free_id_and_a_second_save_adds_no_row()
        ' Only warehouse 2 exists, so id 1 is free.
        Pos.Query("INSERT INTO inventory_master (inventory_master_id, inventory_master_name, branch_master_id, company_master_id) VALUES (2, N'Dry Store', 1, 1)")
        Dim w = Open(Of MelriLio.frm_warehouse)()
        w.cmb_branch.SelectedValue = 1
        w.txt_branch_name.Text = "Cold Room"
        w.btn_update_record.PerformClick()
        ' Save is pressed twice with no change between.
        w.btn_update_record.PerformClick()
        w.Close()
        ' The new warehouse got id 3, after the existing 2, and the second press added no row.
        Assert.Equal({"2|Dry Store", "3|Cold Room"}, Rows("SELECT inventory_master_id, inventory_master_name FROM inventory_master ORDER BY inventory_master_id"))
    End Sub

    ''' <summary>A second branch with its warehouse (2), warehouse 1 of branch 1, and 20 kg of item 1 (Flour) received in warehouse 1 a week ago.</summary>
    Private Sub FlourInTheMainStore()
        ' Ids follow insert order. Receipt 1-5-1 is posted (p): 20 units at a net 200, so 10 each.
        ' The two procedures then run over these rows; later tests read 20 on hand and a cost of
        ' 10. @p0 is the receipt's date.
        Pos.Query("INSERT INTO sys_branch_master (company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (1, N'Harbour', N'Harbour');
INSERT INTO inventory_master (inventory_master_name, branch_master_id, company_master_id) VALUES (N'Main Store', 1, 1), (N'Harbour Store', 2, 1);
INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, on_hand_qty, active) VALUES (1, N'Flour', N'Flour', 1, 0, 1);
INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) VALUES (1, 1, N'1001', N'1001', 1, 1, 1);
INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, inventory_master_id, status) VALUES (N'1-5-1', 5, @p0, 1, 1, N'p');
INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, barcode_master_id, unit_master_id, factor, qty, net_price, branch_master_id, inventory_master_id) VALUES (1, N'1-5-1', 1, 1, 1, 1, 20, 200, 1, 1);
EXEC update_current_inv_item_stock 1, 1, 1;
EXEC update_inv_item_master_cost 1, 1, 1", Today.AddDays(-7))
    End Sub

    <Fact>
    Public Sub Stock_transfer_to_another_branch_moves_the_stock_between_the_warehouses()
        FlourInTheMainStore()
        Dim f = Open(Of MelriLio.frm_inv_transfer)()
        ' Pick sets the source branch so its change handler runs before warehouse 1 is set.
        Pick(f.cmb_branch_master, 1)
        f.cmb_warehouse.SelectedValue = 1
        ' The destination branch is set the same way, before warehouse 2.
        Pick(f.cmb_to_branch, 2)
        f.cmb_to_warehouse.SelectedValue = 2
        f.txt_description.Text = "to the harbour"
        AddPicked(f.btn_sub_add, "Flour", "5")
        ' The save question is answered yes.
        Answer = "yes"
        f.btn_update_record.PerformClick()

        Assert.Contains("Successfully Create New Transfere Document", Said)
        ' The header holds both ends: branch 1, warehouse 1 to branch 2, warehouse 2.
        Assert.Equal({"1-10-1|10|1|1|2|2|to the harbour"}, Rows("SELECT doc_ref, document_type_id, branch_master_id, inventory_master_id, to_branch_master_id, to_inventory_master_id, doc_description FROM inv_transfere_header"))
        Assert.Equal({"1|5.000"}, Rows("SELECT item_master_id, qty FROM inv_transfere_details WHERE doc_ref = N'1-10-1'"))
        ' 20 - 5 leaves 15 in warehouse 1, and 5 arrive in warehouse 2.
        Assert.Equal({"1|15.000", "2|5.000"}, Rows("SELECT inventory_master_id, SUM(on_hand_qty) FROM inv_item_on_hand WHERE item_master_id = 1 GROUP BY inventory_master_id ORDER BY inventory_master_id"))
        ' The item's total stays 20, because the transfer only moves stock between warehouses.
        Assert.Equal({"20.000"}, Rows("SELECT on_hand_qty FROM inv_item_master WHERE item_master_id = 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Stock_tracking_lists_the_receipt_and_the_transfer_out_with_the_running_balance()
        FlourInTheMainStore()
        ' The transfer out is made through the two procedures, dated two days ago (@p0), with
        ' status o. The 8 in the details call is what the listing shows as out.
        Pos.Query("DECLARE @ref nvarchar(50) = N'', @id int = 0;
EXEC update_inv_transfere_header @ref OUTPUT, 10, @id OUTPUT, @p0, 1, 1, NULL, N'', 1, N'o', 0, 2, 2;
EXEC update_inv_transfere_details 0, @id, 10, @ref, 1, 1, N'1001', 1, 1, 0, 8, 10, 1, 1", Today.AddDays(-2))
        Dim f = Open(Of MelriLio.frm_current_stock)()
        f.cmb_branch_master.SelectedValue = 1
        f.cmb_warehouse.SelectedValue = 1
        f.txt_item_id.Text = "1"
        f.Button3.PerformClick()

        Assert.Equal("Flour", f.lbl_item_name.Text)
        ' Cells that are not numeric, as in the opening row, count as 0. "0.###" drops trailing
        ' zeros, so 20.000 shows as "20" and 12.5 as "12.5".
        Dim cell = Function(r As DataGridViewRow, c As String) CDec(If(IsNumeric(r.Cells(c).Value), r.Cells(c).Value, 0)).ToString("0.###")
        ' An empty opening row comes first, then the receipt (in 20, balance 20) and the transfer
        ' (out 8, balance 20 - 8 = 12).
        Assert.Equal({"|0|0|0", "1-5-1|20|0|20", "1-10-1|0|8|12"},
                     f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("doc_ref").Value.ToString() & "|" & cell(r, "stock_in") & "|" & cell(r, "stock_out") & "|" & cell(r, "on_hand")).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Posted_closing_count_sets_the_stock_on_hand_to_the_counted_quantity()
        FlourInTheMainStore()
        Dim f = Open(Of MelriLio.frm_closing_stock)()
        Pick(f.cmb_branch_master, 1)
        f.cmb_warehouse.SelectedValue = 1
        ' Two lines are added: 5, then 17.
        For Each qty In {"5", "17"}
            AddPicked(f.btn_sub_add, "Flour", qty)
        Next
        Answer = "yes"
        ' The line of 5 removed: the grid's current line (Add left it so, an edit begun on it).
        f.btn_sub_delete.PerformClick()
        ' Posting writes the count with status p.
        f.btn_post.PerformClick()

        Assert.Contains("Successfully Create New Close Store Document", Said)
        Assert.Equal({"1-9-1|p|17.000"}, Rows("SELECT h.doc_ref, h.status, d.qty FROM purchase_header h INNER JOIN purchase_details d ON d.doc_id = h.doc_id WHERE h.document_type_id = 9"))
        ' The count replaces the stock, giving 17 on hand, not 20 plus or minus the count.
        Assert.Equal({"17.000"}, Rows("SELECT SUM(on_hand_qty) FROM inv_item_on_hand WHERE item_master_id = 1 AND inventory_master_id = 1"))
        ' The item's total follows, from 20 to 17.
        Assert.Equal({"17.000"}, Rows("SELECT on_hand_qty FROM inv_item_master WHERE item_master_id = 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Close_store_count_keeps_the_difference_from_the_book_stock_and_is_printed()
        FlourInTheMainStore()
        ' Flour is put in group 2 (Dry Goods) with a sales price of 3 in list 1, so it is listed
        ' under that group.
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (2, 1, N'Dry Goods', 1, 1);
INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (1, 2);
UPDATE inv_item_master SET group_id = 2;
INSERT INTO inv_item_price_list (price_list_master_id, item_master_id, barcode_master_id, barcode, sales_price) VALUES (1, 1, 1, N'1001', 3)")
        Dim f = Open(Of MelriLio.frm_close_store)()
        f.cmb_inventory.SelectedValue = 1
        ' Picking group 2 fills the grid with its items, and Flour is row 0.
        Pick(f.cmb_categories, 2)
        ' This is the qty column's index, used to raise a click in that cell.
        Dim qty = f.DataGridView1.Columns("qty").Index
        ' The keypad opened by the click is answered with 17.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_daily_stock_qty,
                 Sub(x)
                     Dim keys = DirectCast(x, MelriLio.frm_daily_stock_qty)
                     keys.TextBox1.Text = "17"
                     Find(Of Button)(keys, "btn_ok").PerformClick()
                 End Sub)
        ' OnCellClick is protected, so reflection is used to raise CellClick on qty, row 0, as a
        ' user's click does.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(qty, 0)})

        ' The count document is keyed by today's date as yyyyMMdd.
        Dim doc = Today.ToString("yyyyMMdd")
        ' old_qty is the book stock, 20, and variant_qty is 17 - 20 = -3.
        Assert.Equal({doc & "|1|1|1|17.000|20.000|-3.000"}, Rows("SELECT doc_id, branch_master_id, inventory_master_id, item_master_id, qty, old_qty, variant_qty FROM inventory_close_document"))
        ' The -3 difference is also written as a CS movement under the same reference.
        Assert.Equal({doc & "|CS|1|1|-3.000"}, Rows("SELECT doc_ref, doc_type, item_master_id, inv_master_id, qty FROM sc_tran"))
        ' sc_qty becomes the counted 17.
        Assert.Equal({"17.000"}, Rows("SELECT CONVERT(decimal(18, 3), qty) FROM sc_qty WHERE item_master_id = 1 AND inv_master_id = 1"))
        Dim printed = ""
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_report_viewer,
                 Sub(x)
                     ' The report's text is read from the first control inside the report viewer.
                     printed = Find(Of Control)(x, "CrystalReportViewer1").Controls(0).Text
                     x.Close()
                 End Sub)
        f.btn_print.PerformClick()
        ' Either order passes, however the report lays out item and group.
        Assert.Matches("Flour.*Dry Goods|Dry Goods.*Flour", printed)
        ' \b stops 17 matching inside a bigger number, and a decimal part of zeros is allowed.
        Assert.Matches("\b17(\.0+)?\b", printed)
        ' Counted again the same on another day of the month: no difference, and the book stock stays.
        f.DateTimePicker1.Value = If(Today.Day > 1, Today.AddDays(-1), Today.AddDays(1))
        ' With the picker moved to another day of the same month (tomorrow on the 1st), this count
        ' is a second document. The handler is set as before.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_daily_stock_qty,
                 Sub(x)
                     DirectCast(x, MelriLio.frm_daily_stock_qty).TextBox1.Text = "17"
                     Find(Of Button)(x, "btn_ok").PerformClick()
                 End Sub)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(qty, 0)})
        ' Against the book stock, now 17, the new count of 17 differs by 0.
        Assert.Equal({"17.000|0.000"}, Rows("SELECT qty, variant_qty FROM inventory_close_document WHERE doc_id <> @p0", doc))
        Assert.Equal({"17.000"}, Rows("SELECT CONVERT(decimal(18, 3), qty) FROM sc_qty WHERE item_master_id = 1 AND inv_master_id = 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Posted_stock_allocation_takes_its_lines_off_the_stock()
        FlourInTheMainStore()
        ' No branch or warehouse is picked; the header still gets branch 1.
        Dim f = Open(Of MelriLio.frm_inv_stock_allocation)()
        f.txt_description.Text = "kitchen use"
        AddPicked(f.btn_sub_add, "Flour", "4")
        Answer = "yes"
        ' The post question is answered yes.
        f.btn_post.PerformClick()

        Assert.Contains("Operation was successfully (Create New Document)", Said)
        ' The header is posted (p) with the description typed.
        Assert.Equal({"1-10-1|1|p|kitchen use"}, Rows("SELECT doc_ref, branch_master_id, status, doc_description FROM inv_stock_allocation_header"))
        Assert.Equal({"1|1|4.000"}, Rows("SELECT item_master_id, barcode_master_id, qty FROM inv_stock_allocation_details"))
        ' 20 - 4 leaves 16 on hand.
        Assert.Equal({"16.000"}, Rows("SELECT on_hand_qty FROM inv_item_master WHERE item_master_id = 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Stock_allocation_saved_open_is_found_again_and_posted()
        FlourInTheMainStore()
        Dim f = Open(Of MelriLio.frm_inv_stock_allocation)()
        AddPicked(f.btn_sub_add, "Flour", "6")
        Answer = "yes"
        ' The document is saved, not posted: status o, and on hand still 20.
        f.btn_update_record.PerformClick()
        Assert.Equal({"1-10-1|o|20.000"}, Rows("SELECT h.doc_ref, h.status, i.on_hand_qty FROM inv_stock_allocation_header h CROSS JOIN inv_item_master i"))

        ' Clearing empties the form, reference included.
        f.btn_clear_record.PerformClick()
        Assert.Equal("", f.txt_doc_ref.Text)
        Dim found As New List(Of String)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_find_allocation_doc,
                 Sub(x)
                     Dim find = DirectCast(x, MelriLio.frm_find_allocation_doc)
                     ' Part of a reference is typed, and the rows the search shows are recorded.
                     find.txt_find.Text = "1-10"
                     found.AddRange(find.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("doc_ref").Value.ToString()))
                     ' The guard keeps an empty list from throwing before the assert can report
                     ' it.
                     If found.Count > 0 Then find.DataGridView1.CurrentCell = find.DataGridView1.Rows(0).Cells("doc_ref")
                     find.btn_select.PerformClick()
                     ' If select did not close the dialog, cancel closes it, so the click below
                     ' returns.
                     If find.DialogResult = DialogResult.None Then find.btn_cancel.PerformClick()
                 End Sub)
        f.btn_find_record.PerformClick()
        Assert.Equal({"1-10-1"}, found)
        Assert.Equal("1-10-1", f.txt_doc_ref.Text)
        ' The found document is loaded back with its one line.
        Assert.Equal(1, f.dg_po_details.Rows.Count)
        ' Posting the loaded document updates it rather than creating another.
        f.btn_post.PerformClick()

        Assert.Contains("Operation was successfully (Update Current Document)", Said)
        ' It is now posted, and 20 - 6 leaves 14.
        Assert.Equal({"1-10-1|p|14.000"}, Rows("SELECT h.doc_ref, h.status, i.on_hand_qty FROM inv_stock_allocation_header h CROSS JOIN inv_item_master i"))
        ' There is still one detail line.
        Assert.Equal({"6.000"}, Rows("SELECT qty FROM inv_stock_allocation_details"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Stock_allocation_line_removed_after_a_save_is_deleted_at_the_next_save()
        FlourInTheMainStore()
        Dim f = Open(Of MelriLio.frm_inv_stock_allocation)()
        AddPicked(f.btn_sub_add, "Flour", "6")
        AddPicked(f.btn_sub_add, "Flour", "4")
        Answer = "yes"
        ' Both lines, 6 and 4, are saved.
        f.btn_update_record.PerformClick()
        f.dg_po_details.CurrentCell = f.dg_po_details.Rows(0).Cells("qty")
        ' The line of 6 is made current and removed.
        f.btn_sub_delete.PerformClick()
        ' The next save deletes the removed line's row.
        f.btn_update_record.PerformClick()

        Assert.Equal({"4.000"}, Rows("SELECT qty FROM inv_stock_allocation_details"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Recalculated_cost_is_the_average_of_the_receipts_and_a_transfer_carries_the_cost_of_its_date()
        FlourInTheMainStore()
        ' Two more receipts and a transfer out of 5 are added, dated three, two and one day ago.
        ' The receipts are 10 at 130 (13 each) and 15 at 210 (14 each). The transfer's cost starts
        ' at 0.
        Pos.Query("INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, inventory_master_id, status) VALUES (N'1-5-2', 5, @p0, 1, 1, N'p');
INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, barcode_master_id, unit_master_id, factor, qty, net_price, branch_master_id, inventory_master_id) VALUES (2, N'1-5-2', 1, 1, 1, 1, 10, 130, 1, 1);
INSERT INTO inv_transfere_header (doc_ref, document_type_id, doc_date, branch_master_id, inventory_master_id, to_branch_master_id, to_inventory_master_id, status) VALUES (N'1-10-1', 10, @p1, 1, 1, 2, 2, N'o');
INSERT INTO inv_transfere_details (doc_id, doc_ref, item_master_id, barcode_master_id, unit_master_id, factor, qty, cost) VALUES (1, N'1-10-1', 1, 1, 1, 1, 5, 0);
INSERT INTO purchase_header (doc_ref, document_type_id, doc_date, branch_master_id, inventory_master_id, status) VALUES (N'1-5-3', 5, @p2, 1, 1, N'p');
INSERT INTO purchase_details (doc_id, doc_ref, item_master_id, barcode_master_id, unit_master_id, factor, qty, net_price, branch_master_id, inventory_master_id) VALUES (3, N'1-5-3', 1, 1, 1, 1, 15, 210, 1, 1)", Today.AddDays(-3), Today.AddDays(-2), Today.AddDays(-1))
        Dim f = Open(Of MelriLio.frm_recalculate_cost)()
        Pick(f.cmb_branch_master, 1)
        f.cmb_warehouse.SelectedValue = 1
        f.txt_item_id.Text = "1"
        ' Button1 recalculates for item 1 in warehouse 1.
        f.Button1.PerformClick()

        ' The transfer, two days ago, follows only the first two receipts: (200 + 130) / (20 + 10)
        ' = 11.
        Assert.Equal({"11.00000"}, Rows("SELECT cost FROM inv_transfere_details WHERE doc_ref = N'1-10-1'"))
        ' All three receipts give (200 + 130 + 210) / 45 = 12, and on hand is 45 - 5 = 40.
        Assert.Equal({"12.000|40.000"}, Rows("SELECT avg_cost, on_hand_qty FROM inv_item_on_hand WHERE item_master_id = 1 AND inventory_master_id = 1"))
        ' The cost table gets the same 12.
        Assert.Equal({"12.000"}, Rows("SELECT avg_cost FROM inv_item_master_cost WHERE item_master_id = 1 AND inventory_master_id = 1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Assembly_cost_report_prices_each_recipe_line_at_its_ingredient_s_average_cost()
        FlourInTheMainStore()
        ' Bread, item 2, is made of half a unit of Flour.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, active) VALUES (2, N'Bread', N'Bread', 1, 1);
INSERT INTO inv_item_master_assembly (main_item_master_id, item_master_id, barcode_master_id, qty, unit_master_id, factor) VALUES (2, 1, 1, 0.5, 1, 1)")
        Dim f = Open(Of MelriLio.frm_item_assembly_cost)()
        ' Item 2 is typed as the user would, with a trailing comma.
        f.TextBox1.Text = "2,"
        f.showdetails.Checked = True
        ' The forms already open are noted so the report window the preview opens can be told
        ' apart.
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        f.btn_preview_report.PerformClick()
        Application.DoEvents()

        Dim viewer = Application.OpenForms.OfType(Of MelriLio.frm_rpt_view)().Last(Function(x) Not before.Contains(x))
        Dim text = Find(Of Control)(viewer, "CrystalReportViewer1").Controls(0).Text
        Assert.Empty(Said)
        Assert.Contains("Bread", text)
        ' Flour's cost is 10 (200 / 20), and the line costs 0.5 × 10 = 5, in that order after its
        ' name.
        Assert.Matches("Flour.*\b10(\.0+)?\b.*\b5(\.0+)?\b", text)
        viewer.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub Combo_is_saved_with_an_option_group_and_its_item()
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, active) VALUES (1, N'Cola', N'Cola', 1, 1), (2, N'Fries', N'Fries', 1, 1);
INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) VALUES (1, 1, N'5001', N'5001', 1, 1, 1), (2, 2, N'5002', N'5002', 1, 1, 1)")
        Dim f = Open(Of MelriLio.frm_combo_header)()
        f.txt_en_name.Text = "Burger Meal"
        f.txt_ar_name.Text = "وجبة برجر"
        ' A second group, Sides, and a second item, Fries, are added and removed before Save.
        For Each name In {"Drinks", "Sides"}
            ' On each pass the handler is set, then Button1 opens the group dialog.
            WhenOpen(Function(x) TypeOf x Is MelriLio.frm_combo_groups,
                     Sub(x)
                         Dim g = DirectCast(x, MelriLio.frm_combo_groups)
                         g.txt_group_en_name.Text = name
                         g.txt_group_ar_name.Text = If(name = "Drinks", "مشروبات", name)
                         ' A group allows up to 2 choices and needs at least 1.
                         g.nm_max_choice.Value = 2
                         g.nm_must_choose.Value = 1
                         g.btn_ok.PerformClick()
                     End Sub)
            f.Button1.PerformClick()
        Next
        ' Drinks is made current, so the items added next go into it.
        f.dg_groups.CurrentCell = f.dg_groups.Rows(0).Cells("group_en_name")
        For Each item In {"Cola", "Fries"}
            AddPicked(f.Button2, item, "1")
        Next
        ' Fries, the second line, is made current, and Button5 removes it.
        f.dg_items.CurrentCell = f.dg_items.Rows(1).Cells("item_master_en_name")
        f.Button5.PerformClick()
        ' Sides is made current, and Button4 removes it.
        f.dg_groups.CurrentCell = f.dg_groups.Rows(1).Cells("group_en_name")
        f.Button4.PerformClick()
        Assert.Equal({"Drinks"}, f.dg_groups.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("group_en_name").Value.ToString()).ToArray())
        ' ToolStripButton2 saves the combo.
        f.ToolStripButton2.PerformClick()

        Assert.Contains("updated successfully", Said)
        Assert.Equal({"1|Burger Meal|وجبة برجر"}, Rows("SELECT combo_id, combo_en_name, combo_ar_name FROM inv_item_combo_master"))
        ' Only Drinks is stored, id 1, with max 2 and must 1.
        Assert.Equal({"1|1|Drinks|2|1"}, Rows("SELECT combo_id, group_id, group_en_name, max_select, must_select FROM inv_item_combo_groups"))
        ' Only Cola is in group 1, with quantity 1.
        Assert.Equal({"1|1|1|1.000"}, Rows("SELECT combo_id, group_id, item_master_id, qty FROM inv_item_combo_group_items"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Combo_save_that_fails_keeps_the_edits_on_screen()
        ' Combo names kept unique, and the name typed is taken: the save fails.
        Pos.Query("CREATE UNIQUE INDEX ux_combo_name ON inv_item_combo_master (combo_en_name);
INSERT INTO inv_item_combo_master (combo_en_name, combo_ar_name) VALUES (N'Burger Meal', N'Burger Meal')")
        Dim f = Open(Of MelriLio.frm_combo_header)()
        f.txt_en_name.Text = "Burger Meal"
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_combo_groups,
                 Sub(x)
                     DirectCast(x, MelriLio.frm_combo_groups).txt_group_en_name.Text = "Drinks"
                     DirectCast(x, MelriLio.frm_combo_groups).btn_ok.PerformClick()
                 End Sub)
        f.Button1.PerformClick()
        ' The save fails on the unique name.
        f.ToolStripButton2.PerformClick()

        Assert.DoesNotContain("updated successfully", Said)
        ' The name and the one group are still on screen, so nothing typed is lost.
        Assert.Equal("Burger Meal", f.txt_en_name.Text)
        Assert.Equal(1, f.dg_groups.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Combo_items_by_specification_wait_for_a_group()
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (2, 1, N'Drinks', 1, 1);
INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, active) VALUES (1, N'Cola', N'Cola', 1, 1);
INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (1, 2)")
        Dim f = Open(Of MelriLio.frm_combo_header)()
        ' The flag stops the handler after this click.
        Dim clicked As Boolean
        WhenOpen(Function(x) Not clicked AndAlso TypeOf x Is MelriLio.frm_select_specification,
                 Sub(x)
                     Find(Of TreeView)(x, "TreeView1").Nodes(0).Checked = True
                     Find(Of Button)(x, "Button1").PerformClick()
                 End Sub)
        ' Button3 adds items by specification. With no combo group yet, nothing is added.
        f.Button3.PerformClick()
        clicked = True

        ' Table 2 of dst_combo holds the group items, and it is still empty.
        Assert.Equal(0, f.dst_combo.Tables(2).Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Cost_centre_and_item_code_type_are_added()
        Dim c = Open(Of MelriLio.frm_inv_cost_center)()
        c.txt_en_name.Text = "Kitchen"
        c.txt_ar_name.Text = "المطبخ"
        ' ToolStripButton2 saves the cost centre.
        c.ToolStripButton2.PerformClick()
        Assert.Equal({"Kitchen|المطبخ|True"}, Rows("SELECT cost_center_master_en_name, cost_center_master_ar_name, active FROM sys_cost_center_master"))
        c.Close()

        Dim t = Open(Of MelriLio.frm_item_code_type_master)()
        t.txt_type_name.Text = "Supplier code"
        t.txt_other_name.Text = "كود المورد"
        t.btn_update_record.PerformClick()
        Assert.Contains("Successfully inserted record", Said)
        ' The first code type gets id 1 and is active.
        Assert.Equal({"1|Supplier code|كود المورد|True"}, Rows("SELECT item_code_master_type_id, item_code_type_en_name, item_code_type_ar_name, active FROM inv_item_code_master_types"))
        t.Close()
    End Sub

    ''' <summary>Raises a grid's DoubleClick, as a user's double-click on its current row does.</summary>
    Private Shared Sub DoubleClick(grid As DataGridView)
        ' OnDoubleClick is protected on Control, so reflection is needed to raise it.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub Item_without_a_name_is_not_saved()
        PriceListsAndGroups()
        Dim f = Open(Of MelriLio.frm_items_master)()
        ' Save is pressed with every field empty.
        f.btn_update_record.PerformClick()

        Assert.Contains("Please,enter item name !", Said)
        Assert.Empty(Rows("SELECT item_master_id FROM inv_item_master"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Price_list_type_name_in_use_is_refused_and_a_type_in_use_is_only_deactivated()
        ' Type 1 (Sales) is in use by price list 1.
        Pos.Query("INSERT INTO inv_price_list_types (price_list_type_id, price_list_type_en_name, price_list_type_ar_name, active) VALUES (1, N'Sales', N'Sales', 1);
INSERT INTO inv_price_list_master (price_list_master_id, price_list_type_id, price_list_master_en_name, active) VALUES (1, 1, N'Dine In', 1)")
        Dim f = Open(Of MelriLio.frm_price_list_type)()
        f.txt_type_name.Text = "Sales"
        f.txt_other_name.Text = "Other"
        ' The English name matches type 1, so the save is refused and no row is added.
        f.btn_update_record.PerformClick()
        Assert.Contains("This name Sales is already exist.", Said)
        Assert.Equal({"1"}, Rows("SELECT COUNT(*) FROM inv_price_list_types"))

        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells("price_list_type_en_name")
        ' The double-click loads type 1 into the form.
        DoubleClick(f.DataGridView1)
        ' The deactivate question is answered yes.
        Answer = "yes"
        f.btn_delete_record.PerformClick()
        Assert.Contains("This type is already used you can not delete it,but you can deactivate. are you want to activate it", Said)
        ' The row stays, now inactive.
        Assert.Equal({"Sales|False"}, Rows("SELECT price_list_type_en_name, active FROM inv_price_list_types"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Specification_with_items_under_it_is_not_deleted_and_an_unused_one_is()
        PriceListsAndGroups()
        ' Drinks (3) has no items. Burgers (2) has one, and the root (1) has groups under it.
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (3, 1, N'Drinks', 1, 2);
INSERT INTO inv_item_master (item_master_id, item_master_en_name) VALUES (1, N'Burger');
INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (1, 2)")
        Dim f = Open(Of MelriLio.frm_specification_master)()
        For Each used In {"2", "1"}
            f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(used, True)(0)
            f.ToolStripButton3.PerformClick()
        Next
        ' Each of the two refusals came up once.
        Assert.Equal(2, Said.Where(Function(m) m = "This specific is already used you can not delete it").Count())
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find("3", True)(0)
        ' Drinks, the unused group, is deleted.
        f.ToolStripButton3.PerformClick()

        Assert.Contains("successfully deleted", Said)
        Assert.Equal({"1", "2"}, Rows("SELECT specifications_id FROM inv_specifications_master ORDER BY specifications_id"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Store_without_a_name_and_items_picked_before_a_warehouse_are_refused()
        Dim s = Open(Of MelriLio.frm_list_of_store)()
        s.btn_update_record.PerformClick()
        Assert.Contains("Please,enter store name!", Said)
        Assert.Empty(Rows("SELECT sys_store_id FROM sys_branch_store_master"))
        s.Close()

        Dim t = Open(Of MelriLio.frm_inv_transfer)()
        ' Add is pressed before any warehouse is picked.
        t.btn_sub_add.PerformClick()
        Assert.Contains("Please select warehouse first!", Said)
        ' The item picker never opened.
        Assert.False(Application.OpenForms.OfType(Of MelriLio.frm_select_item_modifier)().Any())
        t.Close()

        Dim c = Open(Of MelriLio.frm_closing_stock)()
        c.btn_sub_add.PerformClick()
        Assert.Contains("Please,select warehouse !!!", Said)
        Assert.False(Application.OpenForms.OfType(Of MelriLio.frm_select_item_modifier)().Any())
        c.Close()
    End Sub

    <Fact>
    Public Sub Closing_count_saved_open_is_printed_and_leaves_the_stock_until_it_is_posted_and_an_allocation_without_lines_is_not_saved()
        FlourInTheMainStore()
        ' Group 2 (Colour) is the specification the lines get.
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (2, 1, N'Colour', 1, 1)")
        Dim f = Open(Of MelriLio.frm_closing_stock)()
        Pick(f.cmb_branch_master, 1)
        f.cmb_warehouse.SelectedValue = 1
        AddPicked(f.btn_sub_add, "Flour", "10")
        ' The line's specification and photo are stored under the line's new tran_id, and a
        ' photo added to the count reopened after the save is stored beside the first.
        Dim addSpec = Sub()
                          ' The dialog opened by Button5 has group 2 ticked and is confirmed with
                          ' Button1.
                          WhenOpen(Function(x) TypeOf x Is MelriLio.frm_select_specification,
                                   Sub(x)
                                       Find(Of TreeView)(x, "TreeView1").Nodes.Find("2", True)(0).Checked = True
                                       Find(Of Button)(x, "Button1").PerformClick()
                                   End Sub)
                          ' Button5 adds a specification to the current line.
                          f.Button5.PerformClick()
                      End Sub
        addSpec()
        Dim addPhoto = Sub()
                           ' The handler matches only once the picture dialog's tree is filled.
                           WhenOpen(Function(x) TypeOf x Is MelriLio.frmgetimage AndAlso DirectCast(x, MelriLio.frmgetimage).trv.Nodes.Count > 0,
                                    Sub(x)
                                        ' The image is put straight on the dialog's picture box,
                                        ' and ToolStripButton4 confirms it.
                                        DirectCast(x, MelriLio.frmgetimage).PictureBox1.BackgroundImage = New Drawing.Bitmap(20, 20)
                                        DirectCast(x, MelriLio.frmgetimage).ToolStripButton4.PerformClick()
                                    End Sub)
                           ' btn_add_photo adds a photo to the current line.
                           f.btn_add_photo.PerformClick()
                       End Sub
        addPhoto()
        ' The database gives the first line id 2 (the GRN's line has 1), the second line's
        ' local number; the second line's photo stays its own and the first line's rows stay on it.
        AddPicked(f.btn_sub_add, "Flour", "7")
        ' The second line is made current for its photo.
        f.dg_grn_details.CurrentCell = f.dg_grn_details.Rows(1).Cells("qty")
        addPhoto()
        ' A third line given a specification and a photo, then removed, leaves neither; the
        ' next new line takes its local number 3, shows empty boxes and stores nothing.
        Answer = "yes"
        ' A third line of 5 gets a specification and a photo, then is removed after a box answered
        ' yes.
        AddPicked(f.btn_sub_add, "Flour", "5")
        f.dg_grn_details.CurrentCell = f.dg_grn_details.Rows(2).Cells("qty")
        addSpec()
        addPhoto()
        f.btn_sub_delete.PerformClick()
        AddPicked(f.btn_sub_add, "Flour", "2")
        f.dg_grn_details.CurrentCell = f.dg_grn_details.Rows(2).Cells("qty")
        Assert.Equal({0, 0}, {f.dg_specific.Rows.Count, f.dg_photo.Rows.Count})
        ' The count is saved, not posted.
        f.btn_update_record.PerformClick()
        Assert.Contains("Successfully Create New Close Store Document", Said)
        Assert.Equal("1-9-1", f.txt_doc_ref.Text)
        ' It is saved open (o), and the stock stays at 20.
        Assert.Equal({"o|20.000"}, Rows("SELECT h.status, i.on_hand_qty FROM purchase_header h CROSS JOIN inv_item_master i WHERE h.document_type_id = 9"))
        Dim onTheLine = "SELECT (SELECT COUNT(*) FROM purchase_item_specifications s WHERE s.tran_id = d.tran_id), (SELECT COUNT(*) FROM purchase_item_photo p WHERE p.tran_id = d.tran_id) FROM purchase_details d WHERE d.doc_ref = N'1-9-1' ORDER BY d.tran_id"
        ' Per line, in tran_id order: the first line has 1 specification and 1 photo, the second
        ' has 0 and 1, and the last has none.
        Assert.Equal({"1|1", "0|1", "0|0"}, Rows(onTheLine))
        ' The totals show nothing left of the removed line.
        Assert.Equal({"1|2"}, Rows("SELECT (SELECT COUNT(*) FROM purchase_item_specifications), (SELECT COUNT(*) FROM purchase_item_photo)"))
        ' After the save the grids show one specification and one photo.
        Assert.Equal({1, 1}, {f.dg_specific.Rows.Count, f.dg_photo.Rows.Count})
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        f.btn_print.PerformClick()
        Dim viewer = Application.OpenForms.OfType(Of MelriLio.frm_rpt_view)().Last(Function(x) Not before.Contains(x))
        ' The report shows the reference, the warehouse, the item and the first line's 10, in that
        ' order.
        Assert.Matches("1-9-1.*Main Store.*Flour.*\b10(\.0+)?\b", Find(Of Control)(viewer, "CrystalReportViewer1").Controls(0).Text)
        viewer.Close()

        ' Another photo is added to the current line after the save.
        addPhoto()
        f.btn_post.PerformClick()
        Assert.Contains("Successfully Update Current Close Store Document", Said)
        ' On hand becomes the counted total, 10 + 7 + 2 = 19.
        Assert.Equal({"p|19.000"}, Rows("SELECT h.status, i.on_hand_qty FROM purchase_header h CROSS JOIN inv_item_master i WHERE h.document_type_id = 9"))
        ' The first line now has two photos; the other lines are unchanged.
        Assert.Equal({"1|2", "0|1", "0|0"}, Rows(onTheLine))
        f.Close()

        Dim a = Open(Of MelriLio.frm_inv_stock_allocation)()
        ' A save with no lines writes no header.
        a.btn_update_record.PerformClick()
        Assert.Empty(Rows("SELECT doc_id FROM inv_stock_allocation_header"))
        a.Close()
    End Sub

    <Fact>
    Public Sub Close_store_keypad_refuses_a_count_that_is_not_a_number_or_is_negative()
        FlourInTheMainStore()
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, active, sort) VALUES (2, 1, N'Dry Goods', 1, 1);
INSERT INTO inv_item_master_specifications (item_master_id, specifications_id) VALUES (1, 2)")
        Dim f = Open(Of MelriLio.frm_close_store)()
        f.cmb_inventory.SelectedValue = 1
        Pick(f.cmb_categories, 2)
        ' Each attempt adds one entry, True when the keypad stayed open.
        Dim stayedOpen As New List(Of Boolean)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_daily_stock_qty,
                 Sub(x)
                     Dim keys = DirectCast(x, MelriLio.frm_daily_stock_qty)
                     For Each typed In {"abc", "-2"}
                         keys.TextBox1.Text = typed
                         Find(Of Button)(keys, "btn_ok").PerformClick()
                         ' DialogResult None means the keypad did not close.
                         stayedOpen.Add(keys.DialogResult = DialogResult.None)
                     Next
                     ' The keypad is closed without a count.
                     Find(Of Button)(keys, "btn_close").PerformClick()
                 End Sub)
        ' This raises CellClick on qty, row 0, which opens the keypad.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(f.DataGridView1.Columns("qty").Index, 0)})

        Assert.Equal({True, True}, stayedOpen)
        ' One box text came up over both attempts.
        Assert.Equal({"Please, enter numeric values !"}, Said)
        ' Neither the count nor a movement was saved.
        Assert.Empty(Rows("SELECT id FROM inventory_close_document"))
        Assert.Empty(Rows("SELECT sc_tran_id FROM sc_tran"))
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before the POS is disposed, so no tick runs while the test ends.
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
