' Items screen under Mono (issue 25 item 6, issue 30 item 4): two sizes and their prices typed into
' the price grid's last (blank) row as a user types them, then Save. The screen opened as
' frm_backoffice opens a page, by its sys_pages.form_name from the POS assembly, behind the licence
' check (PosBehindLicence).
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

    <Fact>
    Public Sub Two_sizes_typed_in_the_price_grid_are_saved_without_a_message_and_shown_after_the_save()
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = N'frm_items_master' AND parent_page_id IN (2, 3)").Rows(0)(0)
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), MelriLio.frm_items_master)
        f.Show()
        Application.DoEvents()
        f.txt_item_name.Text = "Cheese Burger"
        Dim g = f.dg_price_list
        ' Each size typed in the grid's last row, its prices in the row it shows in; then a click on
        ' the last row below (a price cell), and Save.
        For Each size In {"Large|12.5|14", "Small|9|10.5"}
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
        f.btn_update_record.PerformClick()
        Application.DoEvents()

        Assert.Equal({"item updated successfully"}, Said)
        Assert.Equal({"Large|1|12.500", "Large|2|14.000", "Small|1|9.000", "Small|2|10.500"},
                     Pos.Query("SELECT b.barcode, p.price_list_master_id, p.sales_price FROM inv_item_price_list p LEFT JOIN inv_barcode_master b ON b.barcode_master_id = p.barcode_master_id ORDER BY b.barcode, p.price_list_master_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        ' Both sizes, and the blank row for the next one.
        Assert.Equal({"Large|12.500|14.000", "Small|9.000|10.500", "||"},
                     g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("barcode").Value.ToString() & "|" & r.Cells("Dine In").Value.ToString() & "|" & r.Cells("Delivery").Value.ToString()).ToArray())
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
