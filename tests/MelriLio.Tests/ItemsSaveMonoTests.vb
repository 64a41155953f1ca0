' Items screen under Mono (issue 25 item 6): a size and its prices typed into the price grid's new
' row as a user types them, then Save. The screen opened as frm_backoffice opens a page, by its
' sys_pages.form_name from the POS assembly, behind the licence check (PosBehindLicence).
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
    Public Sub Size_typed_in_the_price_grid_is_saved_without_a_message_and_shown_after_the_save()
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = N'frm_items_master' AND parent_page_id IN (2, 3)").Rows(0)(0)
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), MelriLio.frm_items_master)
        f.Show()
        Application.DoEvents()
        f.txt_item_name.Text = "Cheese Burger"
        Dim g = f.dg_price_list
        ' The size typed in the new row, the prices in the row it shows in, then a click on the new
        ' row below (a price cell), and Save.
        Click(g, "barcode", g.NewRowIndex)
        g.EditingControl.Text = "Large"
        Dim row = g.CurrentCell.RowIndex
        For Each price In {"Dine In|12.5", "Delivery|14"}
            Click(g, price.Split("|"c)(0), row)
            g.EditingControl.Text = price.Split("|"c)(1)
        Next
        Click(g, "Dine In", g.NewRowIndex)
        f.btn_update_record.PerformClick()
        Application.DoEvents()

        Assert.Equal({"item updated successfully"}, Said)
        Assert.Equal({"Large|1|12.500", "Large|2|14.000"},
                     Pos.Query("SELECT b.barcode, p.price_list_master_id, p.sales_price FROM inv_item_price_list p LEFT JOIN inv_barcode_master b ON b.barcode_master_id = p.barcode_master_id ORDER BY p.price_list_master_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        Assert.Equal({"Large|12.500|14.000"},
                     g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("barcode").Value.ToString() & "|" & r.Cells("Dine In").Value.ToString() & "|" & r.Cells("Delivery").Value.ToString()).ToArray())
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
