' Items screen under Mono: sizes and their
' prices typed into the price grid's last (blank) row as a user types them, then Save; a size
' deleted. The screen opened as frm_backoffice opens a page, by its sys_pages.form_name from the POS
' assembly, behind the licence check (PosBehindLicence).
Public Class ItemsSaveMonoTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's message boxes (frmmessage), each answered with ok.</summary>
    Private ReadOnly Said As New List(Of String)
    Private ReadOnly Boxes As New Timer With {.Interval = 100}
    Private ReadOnly Answered As New HashSet(Of Form)

    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   Answered.RemoveWhere(Function(x) Not x.Visible)
                                   For Each f In Application.OpenForms.OfType(Of MelriLio.frmmessage)().Where(Function(x) x.Visible).ToList()
                                       If Answered.Add(f) Then Said.Add(f.LinkLabel1.Text)
                                       Find(Of Button)(f, "ok").PerformClick()
                                   Next
                               End Sub
        Boxes.Start()
        Pos.Query("INSERT INTO inv_price_list_types (price_list_type_id, price_list_type_en_name, active) VALUES (1, N'Sales', 1);
INSERT INTO inv_price_list_master (price_list_master_id, price_list_type_id, price_list_master_en_name, price_list_master_ar_name, active) VALUES (1, 1, N'Dine In', N'Dine In', 1), (2, 1, N'Delivery', N'Delivery', 1)")
    End Sub

    ''' <summary>A user's click on a grid cell (the grid edits on enter, so the click starts the edit).</summary>
    Private Shared Sub Click(grid As DataGridView, column As String, row As Integer)
        Dim r = grid.GetCellDisplayRectangle(grid.Columns(column).Index, row, False)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 3, r.Y + 3, 0)})
    End Sub

    ''' <summary>The Items page, opened by its sys_pages row.</summary>
    Private Function Open() As MelriLio.frm_items_master
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = N'frm_items_master' AND parent_page_id IN (2, 3)").Rows(0)(0)
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), MelriLio.frm_items_master)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Each size ("name|Dine In|Delivery") typed in the grid's last row, its prices in the
    ''' row it shows in; then a click on the last row below (a price cell).</summary>
    Private Shared Sub TypeSizes(g As DataGridView, ParamArray sizes As String())
        For Each size In sizes
            Dim v = size.Split("|"c)
            Click(g, "barcode", g.Rows.Count - 1)
            g.EditingControl.Text = v(0)
            Dim row = g.CurrentCell.RowIndex
            Click(g, "Dine In", row)
            g.EditingControl.Text = v(1)
            Click(g, "Delivery", row)
            g.EditingControl.Text = v(2)
        Next
        Click(g, "Dine In", g.Rows.Count - 1)
    End Sub

    Private Function Prices() As String()
        Return Pos.Query("SELECT b.barcode, p.price_list_master_id, p.sales_price FROM inv_item_price_list p LEFT JOIN inv_barcode_master b ON b.barcode_master_id = p.barcode_master_id ORDER BY b.barcode, p.price_list_master_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    Private Shared Function Shown(g As DataGridView) As String()
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("barcode").Value.ToString() & "|" & r.Cells("Dine In").Value.ToString() & "|" & r.Cells("Delivery").Value.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub Two_sizes_typed_in_the_price_grid_are_saved_without_a_message_and_shown_after_the_save()
        Dim f = Open()
        f.txt_item_name.Text = "Cheese Burger"
        Dim g = f.dg_price_list
        TypeSizes(g, "Large|12.5|14", "Small|9|10.5")
        ' Left blank, the last row adds no other.
        Click(g, "barcode", 0)
        Assert.Equal(3, g.Rows.Count)
        f.btn_update_record.PerformClick()
        Application.DoEvents()

        Assert.Equal({"item updated successfully"}, Said)
        Assert.Equal({"Large|1|12.500", "Large|2|14.000", "Small|1|9.000", "Small|2|10.500"}, Prices())
        ' Both sizes, and the blank row for the next one.
        Assert.Equal({"Large|12.500|14.000", "Small|9.000|10.500", "||"}, Shown(g))
        f.Close()
    End Sub

    ''' <summary>Delete Price on a size: its cell clicked, then the button (which takes the focus).</summary>
    Private Shared Sub DeletePrice(f As MelriLio.frm_items_master, row As Integer)
        Click(f.dg_price_list, "barcode", row)
        f.Button8.Focus()
        f.Button8.PerformClick()
    End Sub

    ''' <summary>Delete Price on the middle size, Save, the item reopened (Last); then
    ''' Delete Price on the last size (the row before the blank one). Mono's grid removed only its
    ''' own row and wrote the cell being edited into the next (MJ-L was saved as a second MJ-XL); and,
    ''' entering the blank row after a delete, it added a row while it rebuilt its own (the first
    ''' size was shown blank).</summary>
    <Fact>
    Public Sub Delete_Price_deletes_that_size_at_the_save_and_keeps_the_others()
        Dim f = Open()
        f.txt_item_name.Text = "Mojito"
        TypeSizes(f.dg_price_list, "MJ-S|1.5|1.6", "MJ-L|2.5|2.6", "MJ-XL|3.5|3.6")
        f.btn_update_record.PerformClick()
        Application.DoEvents()
        DeletePrice(f, 1)
        f.btn_update_record.PerformClick()
        Application.DoEvents()
        f.Close()
        f = Open()
        f.btn_last.PerformClick()

        Assert.Equal({"item updated successfully", "item updated successfully"}, Said)
        Assert.Equal({"MJ-S|1|1.500", "MJ-S|2|1.600", "MJ-XL|1|3.500", "MJ-XL|2|3.600"}, Prices())
        Assert.Equal({"MJ-S|1.500|1.600", "MJ-XL|3.500|3.600", "||"}, Shown(f.dg_price_list))
        DeletePrice(f, 1)
        Assert.Equal({"MJ-S|1.500|1.600", "||"}, Shown(f.dg_price_list))
        f.Close()
    End Sub

    ''' <summary>Generate Barcode on a size typed in, with 13-digit (EAN) barcodes stored and typed: the next number.</summary>
    <Fact>
    Public Sub Generated_barcode_follows_13_digit_barcodes()
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, unit_master_id, active) VALUES (1, N'Water', 1, 1);
INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, unit_master_id, factor, active) VALUES (1, 1, N'6281000000013', 1, 1, 1)")
        Dim f = Open()
        TypeSizes(f.dg_price_list, "6281000000020|1|2", "Large|1|2")
        Click(f.dg_price_list, "Dine In", 1)
        f.btn_generate_barcode.PerformClick()

        Assert.Empty(Said)
        Assert.Equal("6281000000021", f.dg_price_list.Rows(1).Cells("barcode").Value.ToString())
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
