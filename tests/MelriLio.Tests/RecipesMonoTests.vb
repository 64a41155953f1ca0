' Recipes under Mono: the recipe screen opened as frm_backoffice opens its page,
' behind the licence check, for an item of two sizes; ingredients added and removed as a user does.
Public Class RecipesMonoTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a new instance of this class, so every test has its own Pos. The Burger, Bun,
    ''' Patty and Cheese rows inserted in the constructor are seen only by that test, and Dispose
    ''' disposes Pos after it.
    ''' </summary>
    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's message boxes (frmmessage), each answered with Answer (or ok).</summary>
    Private ReadOnly Said As New List(Of String)
    ''' <summary>
    ''' This is the name of the button the timer presses in each message box. If the box has no
    ''' visible control of that name, it presses "ok" instead. A test sets it to "yes" just before
    ''' an action that must be confirmed.
    ''' </summary>
    Private Answer As String = "ok"
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread whenever messages are pumped. This lets it
    ''' reach a box raised from inside a button's click. The 100 ms interval decides how soon a box
    ''' is noticed.
    ''' </summary>
    Private ReadOnly Boxes As New Timer With {.Interval = 100}
    ''' <summary>
    ''' These are the boxes whose text is already in Said. They keep a box that stays visible over
    ''' several ticks from being recorded more than once.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)

    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   ' Hidden boxes are dropped first. The set then holds only live
                                   ' boxes, and an instance shown again counts as a new message.
                                   Answered.RemoveWhere(Function(x) Not x.Visible)
                                   For Each f In Application.OpenForms.OfType(Of MelriLio.frmmessage)().Where(Function(x) x.Visible).ToList()
                                       ' HashSet.Add returns False for a box seen on an earlier
                                       ' tick. Said therefore gets one entry per box, in the order
                                       ' the boxes appeared.
                                       If Answered.Add(f) Then Said.Add(f.LinkLabel1.Text)
                                       ' When no control named Answer exists, FirstOrDefault gives
                                       ' Nothing, and ?.Visible is then treated as False. For
                                       ' example, with Answer "yes" on a box that has no yes
                                       ' button, the "ok" button is clicked.
                                       Find(Of Button)(f, If(f.Controls.Find(Answer, True).FirstOrDefault()?.Visible, Answer, "ok")).PerformClick()
                                   Next
                               End Sub
        ' The timer starts before any form of the test opens, so no box raised later goes
        ' unanswered.
        Boxes.Start()
        ' Item 1 Burger of two sizes, Regular and Large; the Large's recipe holds item 2 Bun.
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, cost, active) VALUES (1, N'Burger', N'Burger', 1, 0, 1), (2, N'Bun', N'Bun', 1, 0.2, 1), (3, N'Patty', N'Patty', 1, 1.5, 1), (4, N'Cheese', N'Cheese', 1, 0.5, 1);
INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor, active) VALUES (1, 1, N'Regular', N'Regular', 1, 1, 1), (2, 1, N'Large', N'Large', 1, 1, 1), (3, 2, N'2001', N'2001', 1, 1, 1), (4, 3, N'3001', N'3001', 1, 1, 1), (5, 4, N'4001', N'4001', 1, 1, 1);
INSERT INTO inv_item_master_assembly (main_item_master_id, main_barcode_master_id, item_master_id, barcode_master_id, qty, unit_master_id, factor) VALUES (1, 2, 2, 3, 1, 1, 1)")
    End Sub

    ''' <summary>Answers the item finder (fnd_item_master) that opens next with the first item found by this text.</summary>
    Private Shared Sub FindItem(text As String)
        ' The handler is set up before the button that opens the finder is pressed. That is why
        ' each caller presses its find or add button only after calling FindItem.
        WhenOpen(Function(x) TypeOf x Is MelriLio.fnd_item_master,
                 Sub(x)
                     Dim fnd = DirectCast(x, MelriLio.fnd_item_master)
                     fnd.txt_find.Text = text
                     fnd.btn_ok.PerformClick()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Recipe_of_a_second_size_keeps_both_ingredients_added_and_loses_the_one_removed()
        ' The form name is read from the sys_pages row under parent page 2, as the back office
        ' would. Rows(0) throws if that row is missing, so the test also needs the page to be
        ' listed there.
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = N'frm_item_master_recipe' AND parent_page_id = 2").Rows(0)(0)
        ' The form is built by name through reflection from the assembly that holds frmsplash,
        ' using "MelriLio." followed by the name read from sys_pages.
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), MelriLio.frm_item_master_recipe)
        f.Show()
        FindItem("Burger")
        f.btn_find_record.PerformClick()
        ' Index 1 picks the second size. The expected rows carry main_barcode_master_id 2, the
        ' Large, which already holds the Bun.
        f.cmb_barcode.SelectedIndex = 1
        ' Each ingredient is first picked in the finder, then added with btn_sub_add.
        For Each ingredient In {"Patty", "Cheese"}
            FindItem(ingredient)
            f.btn_sub_add.PerformClick()
        Next
        ' Row 0 is the Bun that the Large held before the test. Putting the current cell in it
        ' marks it for btn_sub_delete.
        f.dg_recipe_list.CurrentCell = f.dg_recipe_list.Rows(0).Cells("qty")
        Answer = "yes"
        ' The confirm box raised here is answered "yes" through Answer.
        f.btn_sub_delete.PerformClick()
        f.btn_update_record.PerformClick()

        ' Only two boxes appear, the confirm and the save message. The two adds raise none.
        Assert.Equal({"Are you sure you want to remove selected recipe?", "item updated successfully"}, Said)
        ' Each row is flattened to "main barcode|item|barcode" and ordered by item. Patty (3,
        ' barcode 4) and Cheese (4, barcode 5) stay under the Large (2), while the Bun row 2|2|3
        ' is gone.
        Assert.Equal({"2|3|4", "2|4|5"}, Pos.Query("SELECT main_barcode_master_id, item_master_id, barcode_master_id FROM inv_item_master_assembly WHERE main_item_master_id = 1 ORDER BY item_master_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        Assert.Equal({"Patty", "Cheese"}, f.dg_recipe_list.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("item_master_en_name").Value.ToString()).ToArray())
        f.Close()
    End Sub

    ''' <summary>A save on one size reloads the recipes of every size: the Regular's shows after a save on the Large.</summary>
    <Fact>
    Public Sub Recipe_of_the_other_size_still_shows_after_a_save()
        ' The Regular (barcode 1) is given Patty before the form opens. A save made on the Large
        ' must leave this row in place.
        Pos.Query("INSERT INTO inv_item_master_assembly (main_item_master_id, main_barcode_master_id, item_master_id, barcode_master_id, qty, unit_master_id, factor) VALUES (1, 1, 3, 4, 1, 1, 1)")
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = N'frm_item_master_recipe' AND parent_page_id = 2").Rows(0)(0)
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), MelriLio.frm_item_master_recipe)
        f.Show()
        FindItem("Burger")
        f.btn_find_record.PerformClick()
        f.cmb_barcode.SelectedIndex = 1
        ' The save happens while the Large is selected. Switching back to index 0 afterwards shows
        ' what the reload kept for the Regular.
        f.btn_update_record.PerformClick()
        f.cmb_barcode.SelectedIndex = 0

        ' Only the save message appears.
        Assert.Equal({"item updated successfully"}, Said)
        Assert.Equal({"Patty"}, f.dg_recipe_list.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("item_master_en_name").Value.ToString()).ToArray())
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before Pos is disposed, so no tick touches a box once the test is
        ' over.
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
