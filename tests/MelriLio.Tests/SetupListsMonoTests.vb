' Set-up pages that list a company's branches, and grids whose removed rows must stay removed:
' each page opened by its sys_pages.form_name behind the licence
' check, with the one company the install makes, as a user finds it; no list is picked for it.

Public Class SetupListsMonoTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>
    ''' Tests read Said.Last(), so the newest message is the reply to the last save.
    ''' </summary>
    Private ReadOnly Said As New List(Of String)
    Private ReadOnly Boxes As New Timer With {.Interval = 100}

    ''' <summary>Each of the program's message boxes (frmmessage) is answered Yes, or OK where it asks nothing.</summary>
    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of MelriLio.frmmessage)().Where(Function(x) x.Visible).ToList()
                                       Said.Add(f.LinkLabel1.Text)
                                       ' The button is looked up by its name "yes"; when it is
                                       ' hidden, the box only informs, and OK is clicked instead.
                                       Dim b = Find(Of Button)(f, "yes")
                                       If Not b.Visible Then b = f.ok
                                       b.PerformClick()
                                   Next
                               End Sub
        Boxes.Start()
    End Sub

    ''' <summary>
    ''' Each cell is read with CStr in displayed row order, skipping the new-row placeholder; an
    ''' empty grid gives an empty array.
    ''' </summary>
    Private Shared Function Column(grid As DataGridView, name As String) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(name).Value)).ToArray()
    End Function

    Private Shared Sub SelectRow(grid As DataGridView, column As String, value As String)
        ' First throws when no row holds the value, so a missing row fails the test at this point.
        Dim r = grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(column).Value) = value)
        ' DataGridView refuses a hidden cell as the current cell, so the first visible cell of the
        ' row is used.
        grid.CurrentCell = r.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        ' The row is also marked selected, for code that reads SelectedRows rather than
        ' CurrentCell.
        r.Selected = True
    End Sub

    <Fact>
    Public Sub Branch_payment_types_open_on_the_branch_with_its_types()
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_master_payment_types)()
        Assert.Equal(1, CInt(f.cmb_branches.SelectedValue))
        ' Rows.Count is taken directly, unlike Column, so any new-row placeholder is counted too.
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Branch_payment_type_deleted_stays_deleted_after_save()
        ' A second payment type is added for branch 1 so that one can be removed while the other
        ' stays.
        Pos.Query("INSERT INTO sys_branch_payment_type_master (payment_type_id, branch_master_id, company_master_id, branch_payment_type_en_name, branch_payment_type_ar_name, payment_type_rate, assign_to, rounding, decimal, percentage_taxes, amount_taxes) VALUES (2, 1, 1, 'Gift Card', 'Gift Card', 1, 0, 0, 3, 0, 0)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_master_payment_types)()
        SelectRow(f.DataGridView1, "branch_payment_type_en_name", "Gift Card")
        f.btn_sub_delete.PerformClick()
        f.btn_update_record.PerformClick()
        Assert.Equal("Updated successfully", Said.Last())
        ' The row must be gone from the table, not only hidden on the screen.
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_branch_payment_type_master WHERE branch_payment_type_en_name = 'Gift Card'").Rows(0)(0))
        ' After the save the grid is read again, so a reload must not bring the deleted type back.
        Assert.DoesNotContain("Gift Card", Column(f.DataGridView1, "branch_payment_type_en_name"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Branch_order_modes_open_on_the_branch_with_its_modes()
        Dim modes = Pos.Query("SELECT job_order_mode_en_name FROM pos_job_order_mode_list WHERE branch_master_id = 1 ORDER BY job_order_mode_en_name").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        ' A non-empty list keeps the comparison below from passing with both sides empty.
        Assert.NotEmpty(modes)
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_order_mode)()
        Assert.Equal(1, CInt(f.cmb_branches.SelectedValue))
        ' Both sides are sorted by name, so only the set of modes counts and not the order the
        ' form loads them in.
        Assert.Equal(modes, Column(f.DataGridView1, "job_order_mode_en_name").OrderBy(Function(x) x).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Terminals_open_on_the_branch_with_its_terminal()
        Dim f = Pos.Open(Of MelriLio.frm_sys_pos_master)()
        Assert.Equal(1, CInt(f.cmb_branch_master.SelectedValue))
        Assert.Equal({"Till 1"}, Column(f.DataGridView1, "sys_pos_name"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Kitchen_printers_open_on_the_branch_with_its_printer()
        ' The printer belongs to branch 1, so it appears only if the grid is filled for the branch
        ' selected at opening.
        Pos.Query("INSERT INTO pos_kitchen_printer_master (pos_kitchen_printer_name, pos_kitchen_printer_path, branch_master_id) VALUES ('Grill', 'GrillPrinter', 1)")
        Dim f = Pos.Open(Of MelriLio.frm_pos_kitchen_printer_master)()
        Assert.Equal(1, CInt(f.cmb_branches.SelectedValue))
        Assert.Equal({"Grill"}, Column(f.DataGridView1, "pos_kitchen_printer_name"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Call_centre_branch_menu_opens_on_the_branch_with_its_groups()
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_en_name, specifications_ar_name, active, sort) VALUES (2, 'Burgers', 'Burgers', 1, 1)")
        ' The group reaches the grid only through this link row between branch 1 and specification
        ' 2.
        Pos.Query("INSERT INTO sys_call_centre_branch_menu (branch_master_id, specifications_id) VALUES (1, 2)")
        Dim f = Pos.Open(Of MelriLio.frm_call_centre_branch_menue)()
        Assert.Equal(1, CInt(f.cmb_branches.SelectedValue))
        Assert.Equal({"Burgers"}, Column(f.DataGridView1, "specifications_en_name"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Floor_plan_opens_on_the_branch_with_its_sections()
        Pos.Query("INSERT INTO sys_company_diagram (company_diagram_id, company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id) VALUES (21, 6, 'Hall', 'Hall', 1)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_diagram)()
        Assert.Equal(1, CInt(f.cmb_branch_master.SelectedValue))
        ' Nodes.Find with True searches every level by node name, so the section with id 21 must
        ' appear exactly once anywhere in the tree.
        Assert.Single(f.TreeView1.Nodes.Find("21", True))
        f.Close()
    End Sub

    <Fact>
    Public Sub Promotions_list_the_company_branches()
        Dim f = Pos.Open(Of MelriLio.frm_system_promotions)()
        ' A single item means the list holds the install's one branch and nothing more.
        Assert.Equal(1, f.cmb_branches.Items.Count)
        Assert.Equal(1, CInt(f.cmb_branches.SelectedValue))
        f.Close()
    End Sub

    <Fact>
    Public Sub Users_list_the_company_branches()
        Dim f = Pos.Open(Of MelriLio.frm_user_master)()
        Assert.Equal(1, f.cmb_branch_master.Items.Count)
        ' This form opens with no branch picked, so the first entry is chosen by hand before its
        ' value is read.
        f.cmb_branch_master.SelectedIndex = 0
        Assert.Equal(1, CInt(f.cmb_branch_master.SelectedValue))
        f.Close()
    End Sub

    <Fact>
    Public Sub Branches_open_on_the_company_with_its_branches()
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_master)()
        Assert.Equal(1, CInt(f.cmb_company_master.SelectedValue))
        Assert.Equal({"Main Branch"}, Column(f.DataGridView1, "branch_master_en_name"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Company_branch_deleted_stays_deleted_after_save()
        Pos.Query("INSERT INTO sys_branch_master (branch_master_id, company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (2, 1, 'Harbour Branch', 'Harbour Branch')")
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_master)()
        ' Business type 2 is selected before the save runs.
        f.cmb_bussiness_type.SelectedValue = 2
        ' The added branch is picked by id; the id cell is compared as a string, so "2" matches
        ' it.
        SelectRow(f.dg_branches, "branch_master_id", "2")
        ' Button4 removes the picked branch from the grid; the save after it must carry that
        ' removal to the table.
        f.Button4.PerformClick()
        f.btn_save.PerformClick()
        ' This screen confirms with its own wording, so the text differs from the other saves.
        Assert.Equal("item updated successfully", Said.Last())
        ' Only the install's branch may remain in the whole table.
        Assert.Equal({"Main Branch"}, Pos.Query("SELECT branch_master_en_name FROM sys_branch_master").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Tax_removed_from_a_group_stays_removed_after_save()
        Pos.Query("INSERT INTO sys_tax_master (tax_id, tax_en_name, tax_ar_name, percentage) VALUES (1, 'VAT', 'VAT', 10), (2, 'Service', 'Service', 5)")
        Pos.Query("INSERT INTO sys_tax_group_master (tax_group_id, tax_group_en_name, tax_group_ar_name) VALUES (1, 'Dine In', 'Dine In')")
        ' Group 1 starts with both taxes, so removing Service must leave exactly VAT.
        Pos.Query("INSERT INTO sys_tax_group_details (tax_group_id, tax_id) VALUES (1, 1), (1, 2)")
        Dim f = Pos.Open(Of MelriLio.frm_tax_groups)()
        SelectRow(f.DataGridView1, "tax_group_id", "1")
        ' OnDoubleClick is protected, so it is called through reflection; it raises the grid's
        ' DoubleClick handlers as a user's double-click would, and only then are the group's taxes
        ' picked from DataGridView2.
        f.DataGridView1.GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DataGridView1, {EventArgs.Empty})
        SelectRow(f.DataGridView2, "tax_en_name", "Service")
        f.Button2.PerformClick()
        f.btn_update_record.PerformClick()
        Assert.Equal("Updated successfully", Said.Last())
        ' {1} holds only while Service, tax 2, is deleted from the details and VAT is kept.
        Assert.Equal({1}, Pos.Query("SELECT tax_id FROM sys_tax_group_details WHERE tax_group_id = 1").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Promotion_item_removed_stays_removed_after_save()
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name) VALUES (101, N'Falafel wrap', N'Falafel wrap'), (102, N'Mint tea', N'Mint tea')")
        ' The items and Load_Promotion use doc_ref 1, so this header is expected to be the first
        ' promotion row in the database.
        Pos.Query("INSERT INTO pos_promotion_header (promotion_type, from_date, to_date, from_time, to_time, disc_perc, Saturday, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday) VALUES (0, '2026-01-01', '2026-12-31', 0, 1439, 25, 1, 1, 1, 1, 1, 1, 1)")
        Pos.Query("INSERT INTO pos_promotion_items (doc_ref, item_master_id) VALUES (1, 101), (1, 102)")
        Dim f = Pos.Open(Of MelriLio.frm_system_promotions)()
        ' Load_Promotion is called directly with the reference as a string, in place of picking
        ' the promotion on screen.
        f.Load_Promotion("1")
        SelectRow(f.dg_items, "item_master_en_name", "Mint tea")
        f.Button2.PerformClick()
        f.btn_update_record.PerformClick()
        Assert.Equal("Promotion updated successfully", Said.Last())
        ' Only the wrap's id 101 may remain under the promotion after Mint tea is removed.
        Assert.Equal({101}, Pos.Query("SELECT item_master_id FROM pos_promotion_items WHERE doc_ref = 1").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        ' The grid must show the same single item that the table now holds.
        Assert.Equal({"Falafel wrap"}, Column(f.dg_items, "item_master_en_name"))
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before Pos is disposed, so no tick answers a box once the test is
        ' over.
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
