' Back office, set-up and users: each screen opened as frm_backoffice opens a page, by its
' sys_pages.form_name from the POS assembly, behind the licence check (PosBehindLicence); filled and
' its buttons pressed as a user would; then what the database holds and what the screen said.

Public Class SetupScreensTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and disposes it afterwards, so every
    ''' test gets its own Pos, its own Said list and an Answer that starts at "ok". Each test's
    ''' database therefore starts from Pos's seeded state, untouched by the other tests.
    ''' </summary>
    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's own message boxes (frmmessage), each answered with Answer (a question) or OK.</summary>
    Private ReadOnly Said As New List(Of String)
    ''' <summary>
    ''' Holds the button that the box timer presses on each message box it sees. A test sets it to
    ''' "yes" just before an action that asks a question. It is never set back, so every later box
    ''' in the same test is answered the same way.
    ''' </summary>
    Private Answer As String = "ok"
    ''' <summary>
    ''' A Windows Forms timer, since it raises Tick, so its handler runs on the UI thread. That
    ''' handler runs whenever a message loop is pumping, including the loop of a box shown modally.
    ''' This is how a box is answered while the PerformClick that showed it has not yet returned.
    ''' </summary>
    Private ReadOnly Boxes As New Timer With {.Interval = 100}

    Public Sub New()
        ' Every 100 ms, each visible program message box is recorded and answered. The list is
        ' copied with ToList first because pressing a button closes the box, and
        ' Application.OpenForms must not change while it is being enumerated. A box already
        ' answered and hidden is skipped, so its text is recorded once.
        AddHandler Boxes.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of MelriLio.frmmessage)().Where(Function(x) x.Visible).ToList()
                                       Said.Add(f.LinkLabel1.Text)
                                       ' The button looked up under Answer is pressed when it is
                                       ' shown; otherwise the box's OK button is pressed.
                                       Dim b = Find(Of Button)(f, Answer)
                                       ' A plain notice shows no Yes or No, so "yes" still closes
                                       ' it through OK. A question shown while Answer is "ok" gets
                                       ' whichever visible button the lookup returns.
                                       If Not b.Visible Then b = f.ok
                                       b.PerformClick()
                                   Next
                               End Sub
        ' Started in the constructor, so boxes raised while a screen loads in Pos.Open are
        ' answered too. Dispose stops the timer.
        Boxes.Start()
    End Sub

    ''' <summary>Lets the modal loops and timers run until cond holds (at most 10 s).</summary>
    Private Shared Sub WaitFor(cond As Func(Of Boolean))
        ' The deadline is ten seconds on the local clock. When it passes, the loop returns quietly
        ' and the caller's next assertion reports the failure.
        Dim t = Now.AddSeconds(10)
        While Not cond() AndAlso Now < t
            ' DoEvents lets the timer, the box answering and any pending UI work run between
            ' checks. The 20 ms sleep keeps the loop from spinning.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Raises an event of a control through its On... method, as the user's mouse or keyboard would.</summary>
    Private Shared Sub Raise(target As Control, onEvent As String, e As EventArgs)
        ' GetMethod looks for a non-public instance method, including protected methods inherited
        ' from Control. It matches the exact parameter type of the given args, so a MouseEventArgs
        ' finds OnMouseDown(MouseEventArgs). A name that does not exist with that parameter type
        ' makes GetMethod return Nothing, and the Invoke then throws.
        target.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>Double-clicks a grid row as a user would (the screens pick a row on DoubleClick).</summary>
    Private Shared Sub DoubleClickRow(grid As DataGridView, row As Integer)
        ' A DataGridView refuses a hidden cell as its current cell, so the first visible cell of
        ' the row is used. The screen reads the chosen row from CurrentCell when it handles
        ' DoubleClick.
        grid.CurrentCell = grid.Rows(row).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Raise(grid, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>Picks an item of a combo by its value, as a user would (from no choice, so that the change is raised).</summary>
    Private Shared Sub Pick(combo As ComboBox, value As Object)
        ' Setting SelectedValue to the value already chosen raises no change event, so the choice
        ' is cleared first. For a bound combo, a value that is not in the list leaves no item
        ' chosen.
        combo.SelectedIndex = -1
        combo.SelectedValue = value
    End Sub

    ''' <summary>
    ''' Lists the nodes of a tree depth-first, each node followed by all of its descendants. This is
    ''' for matching on Tag or Text, since TreeNodeCollection.Find matches only the node's Name key.
    ''' </summary>
    Private Shared Function AllNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
    End Function

    Private Shared Sub ClickCell(grid As DataGridView, row As Integer, column As String)
        ' The named column must be visible for CurrentCell to be set. CellClick is then raised
        ' with that column's index and the row, which is where these screens load the clicked
        ' record.
        grid.CurrentCell = grid.Rows(row).Cells(column)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(grid.Columns(column).Index, row))
    End Sub

    Private Shared Function RowOf(grid As DataGridView, column As String, value As Object) As Integer
        ' Compares string forms so that an Integer given by a test matches a cell holding a
        ' database type: 1 and a Long 1 both give "1". First throws when no row matches, which
        ' fails the test there.
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Equals(CStr(r.Cells(column).Value), CStr(value))).Index
    End Function

    <Fact>
    Public Sub Company_is_saved_with_its_branches()
        ' The branch list is edited through the DataSet behind dg_branches rather than through the
        ' grid. The new row's values go in column order: id 2, then the name.
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_master)()
        f.txt_Company_name.Text = "Acme Trading"
        f.txt_other_name.Text = "Acme AR"
        f.txt_cr_no.Text = "CR-77"
        f.txt_vat_trn.Text = "300000000000003"
        f.cmb_bussiness_type.SelectedValue = 2
        f.txt_header1.Text = "Welcome"
        f.txt_footer1.Text = "Thank you"
        Dim branches = DirectCast(f.dg_branches.DataSource, DataSet).Tables("branches")
        branches.Rows.Add(2, "Harbour Branch")
        f.btn_save.PerformClick()

        ' Contains is used rather than Last, so the success text counts wherever it falls among
        ' the boxes shown during the save.
        Assert.Contains("item updated successfully", Said)
        Dim c = Pos.Query("SELECT company_master_en_name, company_master_ar_name, cr_no, vat_trn, sys_bussiness_id, header1, footer1 FROM sys_company_master WHERE company_master_id = 1").Rows(0)
        ' Every column is compared as text, so the business type id saved from the combo reads
        ' back as "2".
        Assert.Equal({"Acme Trading", "Acme AR", "CR-77", "300000000000003", "2", "Welcome", "Thank you"}, c.ItemArray.Select(Function(v) v.ToString()).ToArray())
        Dim b = Pos.Query("SELECT branch_master_id, branch_master_en_name FROM sys_branch_master ORDER BY branch_master_id").Rows
        ' The seeded branch 1 keeps its name and the added branch is stored under the id given in
        ' the DataSet row. Both are read in id order.
        Assert.Equal({"1:Main Branch", "2:Harbour Branch"}, b.Cast(Of DataRow).Select(Function(r) r(0).ToString() & ":" & r(1).ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Branch_is_added_renamed_and_deleted()
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_master)()
        f.cmb_company_master.SelectedValue = 1
        ' Clearing first puts the screen into new-record state, so the save inserts, as the
        ' "inserted" message shows. Without it, the save would act on whatever record the screen
        ' opened on.
        f.btn_clear_record.PerformClick()
        f.txt_branch_name.Text = "Harbour"
        f.txt_other_name.Text = "Harbour AR"
        f.btn_update_record.PerformClick()
        Assert.Equal("Successfully inserted record", Said.Last())
        ' The new branch's id is read back by its name and company. Every later step finds its
        ' grid row by this id.
        Dim id = Pos.Query("SELECT branch_master_id FROM sys_branch_master WHERE branch_master_en_name = 'Harbour' AND company_master_id = 1").Rows(0)(0)

        ' The double-click loads the row into the edit fields, as the name check below shows. The
        ' following save then updates this id in place.
        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "branch_master_id", id))
        Assert.Equal("Harbour", f.txt_branch_name.Text)
        f.txt_branch_name.Text = "Harbour Front"
        f.btn_update_record.PerformClick()
        Assert.Equal("Successfully updated record", Said.Last())
        ' @p0 is bound to the id passed after the SQL text. Later extra values become @p1 and so
        ' on, as in the promotion test.
        Assert.Equal("Harbour Front", Pos.Query("SELECT branch_master_en_name FROM sys_branch_master WHERE branch_master_id = @p0", id).Rows(0)(0))

        ' The row is picked again before deleting, because the update may have reloaded the grid
        ' and left a different current row.
        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "branch_master_id", id))
        Answer = "yes"
        f.btn_delete_record.PerformClick()
        Assert.Equal("Successfully deleted", Said.Last())
        Assert.Equal(0, Pos.Query("SELECT branch_master_id FROM sys_branch_master WHERE branch_master_id = @p0", id).Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Branch_rules_name_required_unique_and_a_terminal_branch_stays()
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_master)()
        f.cmb_company_master.SelectedValue = 1
        f.btn_clear_record.PerformClick()
        ' With the name left empty after clearing, the save is refused with the name prompt before
        ' any duplicate check runs.
        f.btn_update_record.PerformClick()
        Assert.Equal("Please,enter branch name !", Said.Last())
        f.txt_branch_name.Text = "Main Branch"
        f.txt_other_name.Text = "Other"
        f.btn_update_record.PerformClick()
        ' The seeded branch name is refused for a new record of the same company, so no second
        ' branch is written.
        Assert.Equal("This name Main Branch is already exist.", Said.Last())
        ' Branch 1 is the terminal's branch.
        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "branch_master_id", 1))
        Answer = "yes"
        f.btn_delete_record.PerformClick()
        ' The refusal shows that the terminal's branch is protected, even with "yes" given to the
        ' question. The count of 1 also shows the database holds only that branch at the start.
        Assert.Equal("This country 'Main Branch'is already used you can not delete it", Said.Last())
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM sys_branch_master").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Payment_type_is_added_under_its_parent_renamed_and_deleted()
        Dim f = Pos.Open(Of MelriLio.frm_sys_payment_type_master)()
        f.btn_clear_record.PerformClick()
        f.txt_specific_name.Text = "Visa"
        f.txt_other_name.Text = "Visa AR"
        ' Parent 4 is an existing group in the seeded tree; the assertion below shows it is
        ' captioned "Cards".
        f.cmb_parent_specific.SelectedValue = 4
        f.btn_update_record.PerformClick()
        Assert.Equal("Successfully inserted record", Said.Last())
        Dim row = Pos.Query("SELECT payment_type_id, parent_payment_type_id FROM sys_payment_type_master WHERE payment_type_en_name = 'Visa'").Rows(0)
        Assert.Equal(4, CInt(row(1)))
        ' Nodes.Find matches node Names, so the screen names each tree node by its payment type
        ' id. Single also proves the id appears once in the whole tree.
        Dim node = f.TreeView1.Nodes.Find(CStr(row(0)), True).Single()
        Assert.Equal("Cards", node.Parent.Text)

        ' Selecting the node loads that type into the edit fields. The next save then renames it
        ' rather than adding a new type.
        f.TreeView1.SelectedNode = node
        f.txt_specific_name.Text = "Visa Card"
        f.btn_update_record.PerformClick()
        Assert.Equal("Successfully updated record", Said.Last())
        Assert.Equal("Visa Card", Pos.Query("SELECT payment_type_en_name FROM sys_payment_type_master WHERE payment_type_id = @p0", row(0)).Rows(0)(0))

        ' The node is found again rather than reused, since the save may have rebuilt the tree and
        ' left the earlier node reference stale.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(CStr(row(0)), True).Single()
        f.btn_delete_record.PerformClick()
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_payment_type_master WHERE payment_type_id = @p0", row(0)).Rows(0)(0))
        ' After the delete, the node is gone from the tree as well as from the table.
        Assert.Empty(f.TreeView1.Nodes.Find(CStr(row(0)), True))
        f.Close()
    End Sub

    <Fact>
    Public Sub Payment_type_that_a_branch_takes_is_not_deleted_nor_is_its_parent()
        Dim f = Pos.Open(Of MelriLio.frm_sys_payment_type_master)()
        ' Cash (1) is taken by the branch; Cash (3) is its parent.
        For Each id In {"1", "3"}
            ' Each id is found as a node Name anywhere in the tree. Both deletes meet the same
            ' refusal: a type in use by the branch, and its parent.
            f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(id, True).Single()
            f.btn_delete_record.PerformClick()
            Assert.Equal("Can not delete, this payment type is used", Said.Last())
        Next
        Assert.Equal(2, Pos.Query("SELECT COUNT(*) FROM sys_payment_type_master WHERE payment_type_id IN (1, 3)").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Tax_is_added_and_edited()
        Dim f = Pos.Open(Of MelriLio.frm_tax_master)()
        f.txt_en_name.Text = "VAT"
        f.txt_ar_name.Text = "VAT AR"
        f.NumericUpDown1.Value = 15
        f.btn_update_record.PerformClick()
        Assert.Equal("Updated successfully", Said.Last())
        Dim id = Pos.Query("SELECT tax_id FROM sys_tax_master WHERE tax_en_name = 'VAT' AND percentage = 15").Rows(0)(0)
        ' After a save, the id field goes back to "0", so the next save with this screen would add
        ' a new tax.
        Assert.Equal("0", f.txt_id.Text)

        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "tax_id", id))
        ' NumericUpDown.Value is a Decimal, hence 15D. The double-click loads the saved percentage
        ' back into it.
        Assert.Equal(15D, f.NumericUpDown1.Value)
        f.NumericUpDown1.Value = 5
        f.btn_update_record.PerformClick()
        ' A count of 1 shows that the second save updated the loaded tax instead of inserting
        ' another.
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM sys_tax_master").Rows(0)(0))
        Assert.Equal(5D, CDec(Pos.Query("SELECT percentage FROM sys_tax_master WHERE tax_id = @p0", id).Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub Privilege_type_is_saved_with_its_values_and_its_page_rights()
        Dim f = Pos.Open(Of MelriLio.frm_user_privilage)()
        ' ToolStripButton1 starts a new privilege type. ToolStripButton3 saves it with the values
        ' set on the screen.
        f.ToolStripButton1.PerformClick()
        f.txt_privilage_name.Text = "Cashier"
        f.CheckBox1.Checked = True
        f.STextBox1.Text = "10"
        f.ToolStripButton3.PerformClick()
        Assert.Equal("User Rights Changed", Said.Last())
        Dim id = Pos.Query("SELECT sys_privilage_type_id FROM sys_privilage_type_master WHERE sys_privilage_type_name = 'Cashier'").Rows(0)(0)
        Dim v = Pos.Query("SELECT sys_privilage_id, sys_privilage_value FROM sys_privilage_type_value WHERE sys_privilage_type_id = @p0 AND sys_privilage_id IN (1, 2, 9) ORDER BY sys_privilage_id", id).Rows
        ' The assertion maps controls to privilege ids: CheckBox1 to value 1 (True), STextBox1 to
        ' value 9 ("10"). Value 2, left untouched, is stored as False.
        Assert.Equal({"1:True", "2:False", "9:10"}, v.Cast(Of DataRow).Select(Function(r) r(0).ToString() & ":" & r(1).ToString()).ToArray())

        ' Page rights: the Company page only.
        Answer = "yes"
        ' The handler is registered before Button1 is clicked, so it is in place when the
        ' page-rights dialog opens. It ticks the node tagged "100", saves with Button3 and closes
        ' the dialog, and the click then returns.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_sys_page_privilage,
                 Sub(x)
                     Dim p = DirectCast(x, MelriLio.frm_sys_page_privilage)
                     AllNodes(p.TreeView1.Nodes).Single(Function(n) CStr(n.Tag) = "100").Checked = True
                     p.Button3.PerformClick()
                     p.Close()
                 End Sub)
        f.Button1.PerformClick()
        ' Only page 100 is granted to the new type, as one row.
        Assert.Equal({100}, Pos.Query("SELECT page_id FROM sys_page_privilage_master WHERE sys_privilage_type_id = @p0", id).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Branch_payment_type_is_added_edited_and_deleted()
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_master_payment_types)()
        ' The company is picked before the branch, each through Pick so that its change is raised.
        ' This is the order in which the screen's lists are filled.
        Pick(f.cmb_company, 1)
        Pick(f.cmb_branches, 1)
        ' Before anything is added, branch 1 shows two payment types; the final count of 2 returns
        ' to this.
        Assert.Equal(2, f.DataGridView1.Rows.Count)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_branch_payment_type,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_branch_payment_type)
                     d.txt_payment_name.Text = "Gift Card"
                     d.txt_other_name.Text = "Gift Card AR"
                     d.cmb_payment_type.SelectedValue = 2
                     d.txt_rate.Text = "1"
                     d.txt_round.Text = "0"
                     d.txt_decimal.Text = "3"
                     ' Button1 confirms the dialog. btn_sub_add then places the new type on the
                     ' screen, and btn_update_record writes it, after which it is looked up by
                     ' branch, parent type and name.
                     d.Button1.PerformClick()
                 End Sub)
        f.btn_sub_add.PerformClick()
        f.btn_update_record.PerformClick()
        Assert.Equal("Updated successfully", Said.Last())
        Dim id = Pos.Query("SELECT branch_payment_type_id FROM sys_branch_payment_type_master WHERE branch_master_id = 1 AND payment_type_id = 2 AND branch_payment_type_en_name = 'Gift Card'").Rows(0)(0)

        ' Edit and delete act on the grid's current row, so the current cell is set directly and
        ' no double-click is raised.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(RowOf(f.DataGridView1, "branch_payment_type_id", id)).Cells("branch_payment_type_en_name")
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_branch_payment_type,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_branch_payment_type)
                     ' The edit dialog opens filled from the current row, so the saved name is
                     ' shown before it is changed.
                     Assert.Equal("Gift Card", d.txt_payment_name.Text)
                     d.txt_payment_name.Text = "Voucher"
                     d.Button1.PerformClick()
                 End Sub)
        f.btn_sub_edit.PerformClick()
        f.btn_update_record.PerformClick()
        Assert.Equal("Voucher", Pos.Query("SELECT branch_payment_type_en_name FROM sys_branch_payment_type_master WHERE branch_payment_type_id = @p0", id).Rows(0)(0))

        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(RowOf(f.DataGridView1, "branch_payment_type_id", id)).Cells("branch_payment_type_en_name")
        Answer = "yes"
        f.btn_sub_delete.PerformClick()
        ' The delete takes effect at once, with no save pressed, once "yes" answers its question.
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_branch_payment_type_master WHERE branch_payment_type_id = @p0", id).Rows(0)(0))
        Assert.Equal(2, Pos.Query("SELECT COUNT(*) FROM sys_branch_payment_type_master WHERE branch_master_id = 1").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Branch_payment_type_added_with_an_assignment_keeps_the_assignment_id()
        ' Two assignment rows are seeded so that cmb_assign has values 1 and 2 to offer. The test
        ' picks 2 and checks that this id, not an index, is what gets stored.
        Pos.Query("INSERT INTO sys_assign_to_master (assign_to, assign_to_name) VALUES (1, N'Customer'), (2, N'Employee')")
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_master_payment_types)()
        Pick(f.cmb_company, 1)
        Pick(f.cmb_branches, 1)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_branch_payment_type,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_branch_payment_type)
                     d.txt_payment_name.Text = "Staff Meal"
                     d.txt_other_name.Text = "Staff Meal AR"
                     d.cmb_payment_type.SelectedValue = 2
                     d.txt_rate.Text = "1"
                     d.txt_round.Text = "0"
                     d.txt_decimal.Text = "3"
                     d.cmb_assign.SelectedValue = 2
                     d.Button1.PerformClick()
                 End Sub)
        f.btn_sub_add.PerformClick()
        f.btn_update_record.PerformClick()
        Assert.Equal("Updated successfully", Said.Last())
        Assert.Equal(2, Pos.Query("SELECT assign_to FROM sys_branch_payment_type_master WHERE branch_payment_type_en_name = 'Staff Meal'").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Branch_order_mode_is_added_and_edited()
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_order_mode)()
        Pick(f.cmb_company, 1)
        Pick(f.cmb_branches, 1)
        f.btn_clear_record.PerformClick()
        f.txt_name.Text = "Drive Thru"
        f.txt_ar_name.Text = "Drive Thru AR"
        f.txt_sort.Text = "9"
        f.txt_serv_per.Text = "5"
        ' The picture is a blank 4×4 bitmap; the first assertion below checks only that some image
        ' is stored.
        f.nm_receipt_after_settle.Value = 2
        f.PictureBox1.Image = New Drawing.Bitmap(4, 4)
        f.btn_update_record.PerformClick()
        Assert.Equal("Updated successfully", Said.Last())
        ' The new mode keeps its picture (it was written to id 0, the cleared form's id).
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM pos_job_order_mode_list WHERE job_order_mode_en_name = 'Drive Thru' AND img IS NOT NULL").Rows(0)(0))
        Dim row = Pos.Query("SELECT job_order_mode_id, branch_master_id, sort, srv_percentage, count_of_receipt_copy, (SELECT MAX(job_order_mode_id) FROM pos_job_order_mode_list WHERE job_order_mode_en_name <> 'Drive Thru') FROM pos_job_order_mode_list WHERE job_order_mode_en_name = 'Drive Thru'").Rows(0)
        ' The sixth column is the highest id among the other modes, so the new mode takes the next
        ' id. For example, if the seeded modes end at id 3, "Drive Thru" gets 4. The remaining
        ' columns are branch 1, sort 9, service percentage 5 and two receipt copies.
        Assert.Equal({CInt(row(5)) + 1, 1, 9, 5, 2}, {CInt(row(0)), CInt(row(1)), CInt(row(2)), CInt(row(3)), CInt(row(4))})

        ' The new row is found by its id and double-clicked to load it. The rename below then
        ' updates that same id.
        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "job_order_mode_id", row(0)))
        Assert.Equal("Drive Thru", f.txt_name.Text)
        f.txt_name.Text = "Drive Through"
        f.btn_update_record.PerformClick()
        Assert.Equal("Drive Through", Pos.Query("SELECT job_order_mode_en_name FROM pos_job_order_mode_list WHERE job_order_mode_id = @p0", row(0)).Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Currency_denomination_is_added_and_deleted()
        Dim f = Pos.Open(Of MelriLio.frm_sys_currency_denomination)()
        ' The payment type combo opens on value 1, so the denomination is stored under payment
        ' type 1 without any pick.
        Assert.Equal(1, CInt(f.cmb_payment_type.SelectedValue))
        f.txt_denom_name.Text = "One Dinar"
        f.txt_other_name.Text = "One Dinar AR"
        f.txt_denom_value.Text = "1"
        f.btn_update_record.PerformClick()
        Assert.Equal("Successfully inserted record", Said.Last())
        Dim id = Pos.Query("SELECT denomination_id FROM sys_currency_denomination WHERE payment_type_id = 1 AND denomination_en_name = 'One Dinar' AND denomination_value = 1").Rows(0)(0)
        ' The grid lists the denominations of the selected type: one after the insert and none
        ' after the delete.
        Assert.Equal(1, f.DataGridView1.Rows.Count)

        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "denomination_id", id))
        ' No Answer is set here, so any box the delete raises is closed through OK or the button
        ' found for "ok".
        f.btn_delete_record.PerformClick()
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_currency_denomination").Rows(0)(0))
        Assert.Equal(0, f.DataGridView1.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Currency_denomination_rules_a_value_above_zero_and_once_per_currency()
        ' One denomination named "Five", with value 5, is seeded for payment type 1. This gives
        ' the duplicate value and the duplicate name something to collide with.
        Pos.Query("INSERT INTO sys_currency_denomination (payment_type_id, denomination_en_name, denomination_ar_name, denomination_value) VALUES (1, 'Five', 'Five', 5)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_currency_denomination)()
        f.txt_denom_name.Text = "Nothing"
        f.txt_other_name.Text = "Nothing"
        ' A value of 0 is refused before any duplicate check is made.
        f.txt_denom_value.Text = "0"
        f.btn_update_record.PerformClick()
        Assert.Equal("Sorry,denomination value should be more than 0 !", Said.Last())
        f.txt_denom_name.Text = "Five Again"
        f.txt_other_name.Text = "Five Again"
        ' Value 5 is refused under the same payment type even though the name is new.
        f.txt_denom_value.Text = "5"
        f.btn_update_record.PerformClick()
        Assert.Equal("This denomination value5 is already picked with another denomination under selected currency.", Said.Last())
        ' Only the English name changes here, while the other name stays as before. The value 6 is
        ' free, so it is the name that is refused.
        f.txt_denom_name.Text = "Five"
        f.txt_denom_value.Text = "6"
        f.btn_update_record.PerformClick()
        Assert.Equal("This name Five is already exist.", Said.Last())
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM sys_currency_denomination").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Terminal_list_shares_its_width_among_the_shown_columns()
        ' A second terminal is seeded, so the list holds two rows whose name column must be wide
        ' enough to read.
        Pos.Query("INSERT INTO sys_pos_master (sys_pos_id, sys_pos_name, branch_master_id, company_master_id, device_id) VALUES (2, 'Till 2', 1, 1, 'DEV-2')")
        Dim f = Pos.Open(Of MelriLio.frm_sys_pos_master)()
        Dim g = f.DataGridView1
        Assert.Equal({"Till 1", "Till 2"}, g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("sys_pos_name").Value)).ToArray())
        Dim shown = g.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).ToList()
        Assert.Equal({"POS ID", "POS Name", "CC ID"}, shown.Select(Function(c) c.HeaderText).ToArray())
        ' The three columns fill the list: no name is cut to a few pixels.
        Assert.InRange(shown.Sum(Function(c) c.Width), g.ClientSize.Width - 10, g.ClientSize.Width)
        ' The name column is at least as wide as "Till 2" drawn in the grid's own font, as
        ' measured by TextRenderer.
        Assert.True(g.Columns("sys_pos_name").Width >= TextRenderer.MeasureText("Till 2", g.Font).Width)
        f.Close()
    End Sub

    <Fact>
    Public Sub Terminal_is_renamed_with_its_functions_and_parameters()
        ' Function 5 is seeded as shown on terminal 1, so clicking its Visible box below unticks
        ' it.
        Pos.Query("INSERT INTO pos_functions (pos_id, function_id) VALUES (1, 5)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_pos_master)()
        Pick(f.cmb_company_master, 1)
        Pick(f.cmb_branch_master, 1)
        ' The terminal is picked with a cell click, not a double-click, because this screen loads
        ' the terminal on CellClick.
        ClickCell(f.DataGridView1, RowOf(f.DataGridView1, "sys_pos_id", 1), "sys_pos_name")
        Assert.Equal("Till 1", f.txt_pos_name.Text)
        f.txt_pos_name.Text = "Front Till"
        f.txt_cashier_printer.Text = "Receipts"
        f.chk_print_to_kitchen.Checked = True
        Pick(f.cmb_order_mode, 1)
        ' The column count 6 is stored in sys_pos_master as function_column_count.
        f.nm_columns.Value = 6
        ' The functions' tab, its grid painted (no function has a picture); the Visible boxes of
        ' two functions ticked and of a third unticked, each click left by the next.
        f.TabControl1.SelectedTab = f.TabPage2
        ' DrawToBitmap paints the grid once, off screen, so code that runs only on painting has
        ' run before the columns are checked.
        f.dg_functions.DrawToBitmap(New Drawing.Bitmap(f.dg_functions.Width, f.dg_functions.Height), f.dg_functions.ClientRectangle)
        ' On the tab's first showing only Visible, the names, short-cut key, picture and sort are shown,
        ' and only Visible, the names and sort take typing.
        Dim cols = f.dg_functions.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.Name, StringComparer.Ordinal)
        Assert.Equal({"Visible", "function_ar_name", "function_en_name", "img", "short_cut_key", "sort"}, cols.Where(Function(c) c.Visible).Select(Function(c) c.Name))
        Assert.Equal({"Visible", "function_ar_name", "function_en_name", "sort"}, cols.Where(Function(c) Not c.ReadOnly).Select(Function(c) c.Name))
        For Each id In {1, 2, 5}
            ClickMiddle(f.dg_functions, RowOf(f.dg_functions, "function_id", id), "Visible")
        Next
        ' Clicking another row's name cell moves the grid off the last Visible box, which commits
        ' that box's edit before the save.
        ClickMiddle(f.dg_functions, 0, "function_en_name")
        f.btn_update_record.PerformClick()
        Assert.Equal("System Updated", Said.Last())

        Assert.Equal({"Front Till", "6"}, Pos.Query("SELECT sys_pos_name, function_column_count FROM sys_pos_master WHERE sys_pos_id = 1").Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' Function 5 was unticked and 1 and 2 ticked, so only 1 and 2 are left for terminal 1.
        Assert.Equal({1, 2}, Pos.Query("SELECT function_id FROM pos_functions WHERE pos_id = 1 ORDER BY function_id").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        Dim p = Pos.Query("SELECT sys_parameter_id, value FROM sys_pos_parameter_value WHERE sys_pos_id = 1 AND sys_parameter_id IN (17, 21, 27) ORDER BY sys_parameter_id").Rows
        ' Parameter 17 holds the cashier printer text, 21 the print-to-kitchen box and 27 the
        ' order mode picked (1).
        Assert.Equal({"17:Receipts", "21:True", "27:1"}, p.Cast(Of DataRow).Select(Function(r) r(0).ToString() & ":" & r(1).ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Terminals_show_and_keep_their_own_default_order_mode()
        Pos.Query("INSERT INTO sys_pos_master (sys_pos_id, sys_pos_name, branch_master_id, company_master_id) VALUES (2, N'Till 2', 1, 1)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_pos_master)()
        Pick(f.cmb_company_master, 1)
        Pick(f.cmb_branch_master, 1)
        ' Till 1 saved with Delivery (2), Till 2 with Take Away (1).
        For Each t In {1, 2}
            ClickCell(f.DataGridView1, RowOf(f.DataGridView1, "sys_pos_id", t), "sys_pos_name")
            ' 3 - t gives order mode 2 (Delivery) for terminal 1 and mode 1 (Take Away) for
            ' terminal 2, so the two terminals hold different values.
            Pick(f.cmb_order_mode, 3 - t)
            f.btn_update_record.PerformClick()
        Next
        ' Each picked again, then again on the page opened anew, shows its own, and a Save that leaves the box keeps it.
        For Each reopened In {False, True}
            ' The second pass closes the screen and opens a new one. What it shows then comes from
            ' the database, not from state held by the form.
            If reopened Then
                f.Close()
                f = Pos.Open(Of MelriLio.frm_sys_pos_master)()
                Pick(f.cmb_company_master, 1)
                Pick(f.cmb_branch_master, 1)
            End If
            For Each t In {1, 2}
                ClickCell(f.DataGridView1, RowOf(f.DataGridView1, "sys_pos_id", t), "sys_pos_name")
                ' The combo shows the terminal's own mode when the terminal is picked. A save
                ' without touching it must not carry over the other terminal's choice.
                Assert.Equal(If(t = 1, "Delivery", "Take Away"), f.cmb_order_mode.Text)
                f.btn_update_record.PerformClick()
                Assert.Equal("System Updated", Said.Last())
            Next
        Next
        ' Both passes saved without changing the combo, and parameter 27 still holds 2 for
        ' terminal 1 and 1 for terminal 2.
        Assert.Equal({"1:2", "2:1"}, Pos.Query("SELECT sys_pos_id, value FROM sys_pos_parameter_value WHERE sys_parameter_id = 27 ORDER BY sys_pos_id").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & ":" & r(1).ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Terminal_screen_adds_no_terminal()
        Dim f = Pos.Open(Of MelriLio.frm_sys_pos_master)()
        f.btn_clear_record.PerformClick()
        ' A cleared screen cannot add a terminal: the save is refused and the single seeded
        ' terminal remains.
        f.btn_update_record.PerformClick()
        Assert.Equal("sorry,can not add new pos ,please call System Administrator!", Said.Last())
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM sys_pos_master").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub User_is_added_with_login_and_privilege_type()
        ' A position, as the HR screens keep them.
        Pos.Query("INSERT INTO hr_emp_position_master (hr_emp_position_master_id, hr_emp_position_master_en_name, hr_emp_position_master_ar_name) VALUES (1, 'Cashier', 'Cashier')")
        Dim f = Pos.Open(Of MelriLio.frm_user_master)()
        f.btn_clear_record.PerformClick()
        f.txt_full_name.Text = "Sara Ali"
        f.txt_login_id.Text = "sara"
        f.txt_login_pass.Text = "2468"
        Pick(f.cmb_company_master, 1)
        Pick(f.cmb_branch_master, 1)
        f.cmb_privilage_type.SelectedValue = 1
        f.btn_update_record.PerformClick()
        Assert.Equal("Updated successfully", Said.Last())
        ' After the save, txtempid shows the id of the new employee, and that id keys both the
        ' employee row and the login row.
        Dim id = CInt(f.txtempid.Text)
        Assert.NotEqual(0, id)
        Assert.Equal("Sara Ali", Pos.Query("SELECT emp_full_name FROM hr_employee_master WHERE emp_id = @p0", id).Rows(0)(0))
        ' The login id, password and privilege type 1 are stored as typed, in hr_emp_login_data
        ' under the same id.
        Assert.Equal({"sara", "2468", "1"}, Pos.Query("SELECT login_id, password, sys_privilage_type_id FROM hr_emp_login_data WHERE emp_id = @p0", id).Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())

        f.btn_clear_record.PerformClick()
        ' Clearing and saving with no name is refused with the name prompt, so no empty user is
        ' added.
        f.btn_update_record.PerformClick()
        Assert.Equal("please,enter employee name !", Said.Last())
        f.Close()
    End Sub

    <Fact>
    Public Sub Call_centre_extension_is_added_edited_and_deleted()
        Dim f = Pos.Open(Of MelriLio.frm_sys_call_center_ext_master)()
        f.btn_clear_record.PerformClick()
        f.txt_ext_name.Text = "Ext 201"
        f.txt_display_name.Text = "Front Desk"
        f.txt_user_name.Text = "201"
        f.txt_register_name.Text = "201"
        f.txt_register_pass.Text = "secret"
        f.txt_domain.Text = "pbx.local"
        f.txt_domain_port.Text = "5060"
        f.txt_call_code.Text = "9"
        f.btn_update_record.PerformClick()
        Dim row = Pos.Query("SELECT call_centre_device_id, domain_port, force_register FROM sys_call_centre_devices WHERE device_name = 'Ext 201'").Rows(0)
        ' The port is read back as text. force_register is stored True although the test never
        ' touches chk_force, so that is the screen's starting state.
        Assert.Equal({"5060", "True"}, {row(1).ToString(), row(2).ToString()})
        ' The grid lists the saved extension as its only row.
        Assert.Equal(1, f.DataGridView1.Rows.Count)

        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "call_centre_device_id", row(0)))
        Assert.Equal("Front Desk", f.txt_display_name.Text)
        f.txt_display_name.Text = "Reception"
        ' Unticking the box on the loaded record stores False on the next save, beside the changed
        ' display name.
        f.chk_force.Checked = False
        f.btn_update_record.PerformClick()
        Assert.Equal({"Reception", "False"}, Pos.Query("SELECT display_name, force_register FROM sys_call_centre_devices WHERE call_centre_device_id = @p0", row(0)).Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())

        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "call_centre_device_id", row(0)))
        f.btn_delete_record.PerformClick()
        Assert.Equal("Successfully deleted", Said.Last())
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_call_centre_devices").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Delivery_zone_takes_the_picked_cities_with_their_service_charge()
        Pos.Query("INSERT INTO sys_city_master (city_id, city_en_name, city_ar_name) VALUES (1, 'Riffa', 'Riffa'), (2, 'Sitra', 'Sitra')")
        Dim riffa = Pos.Query("SELECT city_id FROM sys_city_master WHERE city_en_name = 'Riffa'").Rows(0)(0)
        ' One branch: the grid is filled as the page opens, with no branch picked again.
        Dim f = Pos.Open(Of MelriLio.frm_sys_zone_master)()
        Dim r = f.dg_city.Rows(RowOf(f.dg_city, "city_id", riffa))
        r.Cells("Select").Value = True
        ' The cells are set directly; the save reads the ticked rows and their percentages from
        ' the grid.
        r.Cells("srv_percentage").Value = 10
        f.btn_update_record.PerformClick()
        Assert.Equal({CInt(riffa)}, Pos.Query("SELECT city_id FROM sys_delivery_zone_master WHERE branch_master_id = 1").Rows.Cast(Of DataRow).Select(Function(x) CInt(x(0))).ToArray())
        ' The service percentage is stored on the city itself, in sys_city_master, not in the zone
        ' row.
        Assert.Equal(10D, CDec(Pos.Query("SELECT srv_percentage FROM sys_city_master WHERE city_id = @p0", riffa).Rows(0)(0)))
        f.Close()
        f = Pos.Open(Of MelriLio.frm_sys_zone_master)()
        r = f.dg_city.Rows(RowOf(f.dg_city, "city_id", riffa))
        ' The reopened screen shows the city ticked with its 10. The format "0.##" turns a stored
        ' 10.00 into "10".
        Assert.Equal({"True", "10"}, {CStr(r.Cells("Select").Value), CDec(r.Cells("srv_percentage").Value).ToString("0.##")})
        f.Close()
    End Sub

    <Fact>
    Public Sub Kitchen_printer_is_added_edited_and_deleted()
        Dim f = Pos.Open(Of MelriLio.frm_pos_kitchen_printer_master)()
        Pick(f.cmb_company, 1)
        Pick(f.cmb_branches, 1)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_config_pos_kitchen_printer_master,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_config_pos_kitchen_printer_master)
                     d.txt_printer_name.Text = "Grill"
                     d.txt_printer_path.Text = "GrillPrinter"
                     ' btn_ok writes the printer at once, as the query straight after btn_sub_add
                     ' shows, with no save on the main screen.
                     d.btn_ok.PerformClick()
                 End Sub)
        f.btn_sub_add.PerformClick()
        Dim id = Pos.Query("SELECT pos_kitchen_printer_id FROM pos_kitchen_printer_master WHERE branch_master_id = 1 AND pos_kitchen_printer_name = 'Grill' AND pos_kitchen_printer_path = 'GrillPrinter'").Rows(0)(0)

        ' Edit and delete act on the current row, which is set by the printer's id.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(RowOf(f.DataGridView1, "pos_kitchen_printer_id", id)).Cells("pos_kitchen_printer_name")
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_config_pos_kitchen_printer_master,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_config_pos_kitchen_printer_master)
                     d.txt_printer_name.Text = "Grill Station"
                     d.btn_ok.PerformClick()
                 End Sub)
        f.btn_sub_edit.PerformClick()
        Assert.Equal("Grill Station", Pos.Query("SELECT pos_kitchen_printer_name FROM pos_kitchen_printer_master WHERE pos_kitchen_printer_id = @p0", id).Rows(0)(0))

        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(RowOf(f.DataGridView1, "pos_kitchen_printer_id", id)).Cells("pos_kitchen_printer_name")
        Answer = "yes"
        f.btn_sub_delete.PerformClick()
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM pos_kitchen_printer_master").Rows(0)(0))
        ' The grid is emptied along with the table.
        Assert.Equal(0, f.DataGridView1.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Waiter_settings_keep_the_checked_order_modes_and_the_printer()
        Dim f = Pos.Open(Of MelriLio.max_waitres_settings)()
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_select_order_mode_list,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_select_order_mode_list)
                     For i = 0 To d.CheckedListBox1.Items.Count - 1
                         ' Every order mode in the dialog is ticked before btn_ok confirms it.
                         d.CheckedListBox1.SetItemChecked(i, True)
                     Next
                     d.btn_ok.PerformClick()
                 End Sub)
        f.btn_order_mode.PerformClick()
        ' The ids of branch 1's modes, in sort order and joined with ";", are expected as the
        ' button's caption and as the saved order_mode text.
        Dim modes = String.Join(";", Pos.Query("SELECT job_order_mode_id FROM pos_job_order_mode_list WHERE branch_master_id = 1 ORDER BY sort").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()))
        Assert.Equal(modes, f.btn_order_mode.Text)
        f.txt_cashier_printer.Text = "WaiterPrinter"
        f.btn_save.PerformClick()
        Assert.Equal("Data Saved", Said.Last())
        ' The table holds exactly one row. The paper width 75.75 is not set by the test, so it is
        ' the value the screen saves when that field is left as it opened.
        Assert.Equal({modes, "WaiterPrinter", "75.75"}, Pos.Query("SELECT order_mode, receipt_printer, peper_width FROM sys_max_waiter_settings").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) v.ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub System_page_is_added_changed_and_deleted()
        Dim f = Pos.Open(Of MelriLio.frmsystempages)()
        Answer = "yes"
        ' Button4 starts a new page; with Answer at "yes", any question it asks is accepted.
        f.Button4.PerformClick()
        f.txticonnam.Text = "Shift Notes"
        f.txt_ar_name.Text = "Shift Notes AR"
        f.cmbparenticon.SelectedValue = 1
        f.cmbformname.Text = "frm_tax_master"
        ' STextBox1 holds the page's sort, as the lookup by sort 150 shows.
        f.STextBox1.Text = "150"
        f.Button3.PerformClick()
        Dim id = Pos.Query("SELECT page_id FROM sys_pages WHERE name = 'Shift Notes' AND parent_page_id = 1 AND form_name = 'frm_tax_master' AND sort = 150").Rows(0)(0)
        ' A new page is granted to privilege type 1 as soon as it is saved.
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM sys_page_privilage_master WHERE page_id = @p0 AND sys_privilage_type_id = 1", id).Rows(0)(0))

        ' Tree nodes carry the page id in Tag, not in Name, so AllNodes is searched rather than
        ' Nodes.Find. Selecting the node loads the page into the fields.
        f.TreeView1.SelectedNode = AllNodes(f.TreeView1.Nodes).Single(Function(n) CStr(n.Tag) = CStr(id))
        Assert.Equal("Shift Notes", f.txticonnam.Text)
        f.txticonnam.Text = "Shift Notes 2"
        f.Button3.PerformClick()
        Assert.Equal("Shift Notes 2", Pos.Query("SELECT name FROM sys_pages WHERE page_id = @p0", id).Rows(0)(0))

        f.TreeView1.SelectedNode = AllNodes(f.TreeView1.Nodes).Single(Function(n) CStr(n.Tag) = CStr(id))
        ' Button2 deletes the selected page; Answer is still "yes" from above.
        f.Button2.PerformClick()
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_pages WHERE page_id = @p0", id).Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub System_page_is_deleted_with_the_pages_under_it()
        ' Three pages are seeded in a chain, each under the one before: 9001 under page 1, 9002
        ' under 9001 and 9003 under 9002.
        Pos.Query("INSERT INTO sys_pages (page_id, name, parent_page_id, sort, active) VALUES (9001, 'Notes', 1, 1, 1), (9002, 'Notes A', 9001, 1, 1), (9003, 'Notes A1', 9002, 1, 1)")
        Dim f = Pos.Open(Of MelriLio.frmsystempages)()
        Answer = "yes"
        f.TreeView1.SelectedNode = AllNodes(f.TreeView1.Nodes).Single(Function(n) CStr(n.Tag) = "9001")
        f.Button2.PerformClick()
        ' Deleting the top page also removes both levels beneath it, not just its direct child.
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_pages WHERE page_id IN (9001, 9002, 9003)").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Promotion_shows_its_own_order_modes_and_clear_starts_a_new_one()
        Dim m = Pos.Query("SELECT job_order_mode_id FROM job_order_mode_master ORDER BY job_order_mode_id").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray()
        ' Two promotions are added with 25 and 10 percent. They are expected to take doc_ref 1 and
        ' 2 in this order, which the mode rows below rely on.
        Pos.Query("INSERT INTO pos_promotion_header (promotion_type, from_date, to_date, from_time, to_time, disc_perc) VALUES (0, '2026-01-01', '2026-12-31', 0, 1439, 25), (0, '2026-01-01', '2026-12-31', 0, 1439, 10)")
        ' Promotion 1 is tied to the first order mode and promotion 2 to the second.
        Pos.Query("INSERT INTO pos_promotions_order_mode (doc_ref, job_order_mode_id) VALUES (1, @p0), (2, @p1)", m(0), m(1))
        Dim f = Pos.Open(Of MelriLio.frm_system_promotions)()
        f.Load_Promotion("1")
        ' Loading promotion 1 ticks only its own mode in dg_modes, not the mode of promotion 2.
        Assert.Equal({m(0)}, f.dg_modes.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells("Select").Value)).Select(Function(r) CInt(r.Cells("job_order_mode_id").Value)).ToArray())
        f.btn_clear_record.PerformClick()
        f.txt_perc.Text = "5"
        f.btn_update_record.PerformClick()
        ' After clearing, the save adds a third promotion with 5 percent and leaves 25 and 10 as
        ' they were. So clearing starts a new record rather than keeping doc_ref 1.
        Assert.Equal({"25", "10", "5"}, Pos.Query("SELECT disc_perc FROM pos_promotion_header ORDER BY doc_ref").Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0)).ToString("0")).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Mail_settings_send_a_test_mail_to_the_added_receiver()
        ' Each run gets a fresh folder under the temp path, named by a new Guid, so only this
        ' run's message is found there.
        Dim drop = IO.Path.Combine(IO.Path.GetTempPath(), "setup-mail-" & Guid.NewGuid().ToString("N"))
        ' The drop folder is passed through the environment variable read by the mail code. It is
        ' cleared again in Finally so that later tests do not inherit it.
        Environment.SetEnvironmentVariable("MAXMAIL_DROP", drop)
        Try
            Dim f = Pos.Open(Of MelriLio.frmemailsetting)()
            f.btn_test_mail.PerformClick()
            ' With no receiver listed, the test mail is refused before anything is sent.
            Assert.Equal("please,enter receiver e_mail ! ", Said.Last())
            WhenOpen(Function(x) TypeOf x Is MelriLio.frm_inputbox,
                     Sub(x)
                         DirectCast(x, MelriLio.frm_inputbox).TextBox1.Text = "ops@example.com"
                         DirectCast(x, MelriLio.frm_inputbox).btn_ok.PerformClick()
                     End Sub)
            ' The input box's handler types the address and presses OK. The receiver list then
            ' shows exactly that one entry.
            f.btn_add_mail.PerformClick()
            Assert.Equal({"ops@example.com"}, f.lst_receiver.Items.Cast(Of String).ToArray())
            f.btn_test_mail.PerformClick()
            ' This confirmation arrives after the click has returned, so the test waits for it.
            ' Said already holds the earlier refusal, so Last never runs on an empty list.
            WaitFor(Function() Said.Last() = "Email Sent successfully")
            Assert.Equal("Email Sent successfully", Said.Last())
            ' Exactly one .eml file is written to the drop folder. It holds the receiver's address
            ' and the test mail's subject text.
            Dim eml = IO.File.ReadAllText(IO.Directory.GetFiles(drop, "*.eml").Single())
            Assert.Contains("ops@example.com", eml)
            Assert.Contains("Test Mail From Contoso", eml)
            f.Close()
        Finally
            Environment.SetEnvironmentVariable("MAXMAIL_DROP", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub Translation_of_a_form_control_is_kept()
        ' Button1 collects a form's controls from the entry assembly (the program's, not the test
        ' runner's); here one control is recorded by the same call it makes for each.
        MelriLio.My.MyProject.Forms.myform.check_control_information("frm_tax_master", "Label1", "Label", "ID")
        Dim f = Pos.Open(Of MelriLio.frm_translations)()
        Pick(f.cmb_language, 1)
        ' The language is picked before the form name, so the grid is filled for language 1.
        f.cmbformname.SelectedItem = "frm_tax_master"
        Assert.Equal("ID", Pos.Query("SELECT control_caption FROM sys_controls WHERE form_name = 'frm_tax_master' AND control_name = 'Label1'").Rows(0)(0))
        Dim row = RowOf(f.DataGridView1, "control_name", "Label1")
        f.DataGridView1.Rows(row).Cells("Arabic").Value = "Tax Name AR"
        ' Setting a cell's Value in code does not end an edit, so CellEndEdit is raised by hand.
        ' That is where the screen writes the translation.
        Raise(f.DataGridView1, "OnCellEndEdit", New DataGridViewCellEventArgs(f.DataGridView1.Columns("Arabic").Index, row))
        ' The translation row keeps both the control's own caption and the text typed for language
        ' 1.
        Assert.Equal({"ID", "Tax Name AR"}, Pos.Query("SELECT control_caption, control_caption_language FROM sys_control_translations WHERE form_name = 'frm_tax_master' AND control_name = 'Label1' AND language_master_id = 1").Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Promotion_is_saved_with_its_days_and_order_modes()
        Dim f = Pos.Open(Of MelriLio.frm_system_promotions)()
        f.dt_fromdate.Value = #2027-01-01#
        f.dt_todate.Value = #2027-01-31#
        ' The first promotion type is picked by index, and Friday and Saturday are ticked while
        ' Sunday is left unticked.
        f.cmb_promotion.SelectedIndex = 0
        f.txt_perc.Text = "15"
        f.chk_Friday.Checked = True
        f.chk_Saturday.Checked = True
        f.chk_sunday.Checked = False
        ' The number of modes the grid shows is kept. The save stores one order-mode row for each
        ' of them under the new doc_ref.
        Dim modes = f.dg_modes.Rows.Count
        Assert.True(modes > 0)
        f.btn_update_record.PerformClick()
        Assert.Equal("Promotion updated successfully", Said.Last())
        ' Single shows the table held no promotion before this save.
        Dim h = Pos.Query("SELECT doc_ref, disc_perc, Friday, Saturday, Sunday, from_date FROM pos_promotion_header").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"15", "True", "True", "False"}, {CDec(h(1)).ToString("0"), h(2).ToString(), h(3).ToString(), h(4).ToString()})
        ' Only the day part is compared, since from_date may be stored with a time of day.
        Assert.Equal(#2027-01-01#, CDate(h(5)).Date)
        Assert.Equal(modes, CInt(Pos.Query("SELECT COUNT(*) FROM pos_promotions_order_mode WHERE doc_ref = @p0", h(0)).Rows(0)(0)))
        ' After the save, txt_doc_ref shows the doc_ref of the stored header.
        Assert.Equal(CStr(h(0)), f.txt_doc_ref.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Membership_type_is_added_under_the_next_reference_and_edited()
        Dim f = Pos.Open(Of MelriLio.frm_member_master)()
        f.btn_clear_record.PerformClick()
        f.txt_en_name.Text = "Gold"
        f.txt_ar_name.Text = "Gold AR"
        f.txt_credit_limit.Text = "500"
        f.nm_discount.Value = 10
        f.btn_update_record.PerformClick()
        Assert.Equal("item updated successfully", Said.Last())
        ' The first member type takes ref ML1. Decimal columns are formatted with "0" so that the
        ' stored 500 and 10 compare as "500" and "10"; other columns are compared through CStr.
        Assert.Equal({"ML1", "500", "10"}, Pos.Query("SELECT member_ref, credit_limit, discount_perc FROM sys_member_master WHERE member_en_name = 'Gold'").Rows(0).ItemArray.Select(Function(v) CStr(If(TypeOf v Is Decimal, CDec(v).ToString("0"), v))).ToArray())

        ' The row is found by its ref and double-clicked. The rename then updates ML1, leaving one
        ' row named "Gold Plus".
        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "member_ref", "ML1"))
        f.txt_en_name.Text = "Gold Plus"
        f.btn_update_record.PerformClick()
        Assert.Equal({"Gold Plus"}, Pos.Query("SELECT member_en_name FROM sys_member_master").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        ' ML2 was deleted, ML3 is left: a new member takes the next free ref.
        Pos.Query("INSERT INTO sys_member_master (member_ref, member_en_name) VALUES ('ML3', 'Silver')")
        f.btn_clear_record.PerformClick()
        f.txt_en_name.Text = "Bronze"
        f.btn_update_record.PerformClick()
        ' With ML1 and ML3 stored, the new member takes ML4, one past the highest ref. A
        ' count-based ref (two rows, so ML3) would have collided with the existing one.
        Assert.Equal("ML4", Pos.Query("SELECT member_ref FROM sys_member_master WHERE member_en_name = 'Bronze'").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Loyalty_card_is_issued_to_the_picked_customer_once()
        ' Two customers are seeded with ids 7 and 8 for the picker to find.
        Pos.Query("INSERT INTO sl_customer_master (customer_id, customer_name_en, customer_name_ar) VALUES (7, 'Mona', 'Mona'), (8, 'Omar', 'Omar')")
        Dim f = Pos.Open(Of MelriLio.frm_loyalty_card_generator)()
        ' A save with no customer picked is refused.
        f.btn_update_record.PerformClick()
        Assert.Equal("Please,Select customer !", Said.Last())
        ' The helper registers the picker handler and then clicks Button1 to open the picker. The
        ' handler filters the list by name, makes the first remaining row current and confirms.
        Dim pickCustomer = Sub(name As String)
                               WhenOpen(Function(x) TypeOf x Is MelriLio.frm_select_credit_customer,
                                        Sub(x)
                                            Dim d = DirectCast(x, MelriLio.frm_select_credit_customer)
                                            d.txt_find.Text = name
                                            d.DataGridView1.CurrentCell = d.DataGridView1.Rows(0).Cells("customer_name_en")
                                            d.Button1.PerformClick()
                                        End Sub)
                               f.Button1.PerformClick()
                           End Sub
        pickCustomer("Mona")
        Dim ref = f.txt_ref.Text
        ' The first card ref is "000001", six digits zero-padded, filled in when the customer is
        ' picked.
        Assert.Equal("000001", ref)
        f.txt_amt.Text = "20"
        f.btn_update_record.PerformClick()
        ' The stored customer id and amount are joined with a comma and split again, so that both
        ' compare as one array: 7 and 20.
        Assert.Equal({"7", "20"}, Pos.Query("SELECT customer_id, card_amt FROM pos_loyalty_card_master WHERE card_ref = @p0", ref).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & "," & CDec(r(1)).ToString("0")).Single().Split(","c))
        Assert.Equal(1, f.DataGridView1.Rows.Count)

        ' The same card for another customer is refused.
        pickCustomer("Omar")
        ' The ref box is set back to the first card's ref, so the save tries to give the same card
        ' to the second customer.
        f.txt_ref.Text = ref
        f.txt_amt.Text = "20"
        f.btn_update_record.PerformClick()
        Assert.Equal("Sorry,This card already used with another customer,you can not use again!", Said.Last())
        ' The refusal leaves the card with its first customer, as the only card.
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM pos_loyalty_card_master").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Cash_pay_type_is_added_and_edited()
        Dim f = Pos.Open(Of MelriLio.frm_pay_master)()
        f.btn_clear_record.PerformClick()
        f.txt_en_name.Text = "Petty Cash"
        f.txt_ar_name.Text = "Petty Cash AR"
        f.txt_descr.Text = "small expenses"
        ' The pay type combo holds plain strings, so it is set through SelectedItem, not
        ' SelectedValue.
        f.cmb_paytype.SelectedItem = "Cash Out"
        f.btn_update_record.PerformClick()
        Assert.Equal("Successfully Update Record", Said.Last())
        Dim id = Pos.Query("SELECT pay_id FROM pos_cash_master WHERE pay_en_name = 'Petty Cash' AND pay_type = 'Cash Out'").Rows(0)(0)

        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "pay_id", id))
        Assert.Equal("Petty Cash", f.txt_en_name.Text)
        f.cmb_paytype.SelectedItem = "Cash In"
        f.btn_update_record.PerformClick()
        ' The table holds one row, now "Cash In", so the double-clicked record was updated in
        ' place.
        Assert.Equal({"Cash In"}, Pos.Query("SELECT pay_type FROM pos_cash_master").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Tax_group_is_saved_with_the_taxes_picked()
        ' Two taxes are seeded for the picker to offer.
        Pos.Query("INSERT INTO sys_tax_master (tax_en_name, tax_ar_name, percentage) VALUES ('VAT', 'VAT', 10), ('Service', 'Service', 5)")
        Dim f = Pos.Open(Of MelriLio.frm_tax_groups)()
        f.TextBox2.Text = "Dine In"
        f.TextBox3.Text = "Dine In AR"
        ' Each tax is added with its own click of Button1 and its own dialog, so the handler is
        ' registered anew inside the loop.
        For Each tax In {"VAT", "Service"}
            WhenOpen(Function(x) TypeOf x Is MelriLio.frm_select_tax,
                     Sub(x)
                         Dim d = DirectCast(x, MelriLio.frm_select_tax)
                         Dim i = RowOf(d.DataGridView1, "tax_en_name", tax)
                         d.DataGridView1.CurrentCell = d.DataGridView1.Rows(i).Cells("tax_en_name")
                         ' Both the current cell and the row's selection are set to the tax's row
                         ' before btn_ok is pressed.
                         d.DataGridView1.Rows(i).Selected = True
                         d.btn_ok.PerformClick()
                     End Sub)
            f.Button1.PerformClick()
        Next
        f.btn_update_record.PerformClick()
        Assert.Equal("Updated successfully", Said.Last())
        ' The group's taxes are read through its details rows, joined to the tax names and sorted
        ' by name.
        Dim taxes = Pos.Query("SELECT t.tax_en_name FROM sys_tax_group_details d INNER JOIN sys_tax_group_master g ON g.tax_group_id = d.tax_group_id INNER JOIN sys_tax_master t ON t.tax_id = d.tax_id WHERE g.tax_group_en_name = 'Dine In' ORDER BY t.tax_en_name")
        Assert.Equal({"Service", "VAT"}, taxes.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Country_city_and_area_are_added_and_what_is_used_stays()
        Dim c = Pos.Open(Of MelriLio.frm_sys_country_master)()
        c.btn_clear_record.PerformClick()
        c.txt_country_name.Text = "Bahrain"
        c.txt_other_name.Text = "Bahrain AR"
        c.txt_phone_prefix.Text = "973"
        c.btn_update_record.PerformClick()
        Assert.Equal("Successfully inserted record", Said.Last())
        Dim country = Pos.Query("SELECT country_id FROM sys_country_master WHERE country_en_name = 'Bahrain' AND country_prefix_code = '973'").Rows(0)(0)

        ' The three screens stay open together. The country made on the first is picked on the
        ' city screen, and that city is picked on the area screen.
        Dim t = Pos.Open(Of MelriLio.frm_sys_cities_master)()
        Pick(t.cmb_country, country)
        t.btn_clear_record.PerformClick()
        t.txt_city_name.Text = "Manama"
        t.txt_other_name.Text = "Manama AR"
        t.txt_phone_prefix.Text = "17"
        t.btn_update_record.PerformClick()
        Assert.Equal("Successfully inserted record", Said.Last())
        Dim city = Pos.Query("SELECT city_id FROM sys_city_master WHERE city_en_name = 'Manama' AND country_id = @p0", country).Rows(0)(0)

        Dim a = Pos.Open(Of MelriLio.frm_sys_area_master)()
        Pick(a.cmb_city, city)
        a.btn_clear_record.PerformClick()
        a.txt_area_name.Text = "Seef"
        a.txt_other_name.Text = "Seef AR"
        a.btn_update_record.PerformClick()
        ' No message is checked for the area save, only that one area named "Seef" exists under
        ' the new city.
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM sys_area_master WHERE area_en_name = 'Seef' AND city_id = @p0", city).Rows(0)(0))

        ' The country has a city, the city an area: neither is deleted.
        DoubleClickRow(c.DataGridView1, RowOf(c.DataGridView1, "country_id", country))
        c.btn_delete_record.PerformClick()
        Assert.Equal("Can not delete, this country is used", Said.Last())
        DoubleClickRow(t.DataGridView1, RowOf(t.DataGridView1, "city_id", city))
        t.btn_delete_record.PerformClick()
        Assert.Equal("Can not delete, this city is used", Said.Last())
        ' The area, with no address in it, is.
        DoubleClickRow(a.DataGridView1, RowOf(a.DataGridView1, "area_en_name", "Seef"))
        ' The area has nothing under it, so it is deleted, while the city above it remains.
        a.btn_delete_record.PerformClick()
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_area_master").Rows(0)(0))
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM sys_city_master WHERE city_id = @p0", city).Rows(0)(0))
        ' The screens are closed in reverse order of opening.
        a.Close() : t.Close() : c.Close()
    End Sub

    <Fact>
    Public Sub Country_phone_prefix_is_taken_once()
        ' A country with the prefix 973 is seeded, for both duplicate checks to meet.
        Pos.Query("INSERT INTO sys_country_master (country_id, country_en_name, country_ar_name, country_prefix_code) VALUES (1, 'Bahrain', 'Bahrain', '973')")
        Dim c = Pos.Open(Of MelriLio.frm_sys_country_master)()
        c.btn_clear_record.PerformClick()
        c.txt_country_name.Text = "Other"
        c.txt_other_name.Text = "Other"
        c.txt_phone_prefix.Text = "973"
        ' A new name with the taken prefix is refused with the prefix message.
        c.btn_update_record.PerformClick()
        Assert.Equal("This prefix code 973 is already exist.", Said.Last())
        c.txt_country_name.Text = "Bahrain"
        c.txt_phone_prefix.Text = "966"
        ' The taken name with a free prefix is refused with the name message, and the table still
        ' holds only the seeded country.
        c.btn_update_record.PerformClick()
        Assert.Equal("This name Bahrain is already exist.", Said.Last())
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM sys_country_master").Rows(0)(0))
        c.Close()
    End Sub

    <Fact>
    Public Sub Call_centre_branch_menu_takes_the_groups_checked_and_drops_one()
        ' Two groups, 2 and 3, are seeded under group 1 for the group picker to list.
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, specifications_ar_name, active, sort) VALUES (2, 1, 'Burgers', 'Burgers', 1, 1), (3, 1, 'Drinks', 'Drinks', 1, 2)")
        Dim f = Pos.Open(Of MelriLio.frm_call_centre_branch_menue)()
        Pick(f.cmb_company, 1)
        Pick(f.cmb_branches, 1)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_load_pos_groups,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_load_pos_groups)
                     ' Every child of the dialog's first root node is ticked, which selects both
                     ' seeded groups before Button1 confirms.
                     For Each n As TreeNode In d.TreeView1.Nodes(0).Nodes
                         n.Checked = True
                     Next
                     d.Button1.PerformClick()
                 End Sub)
        f.Button1.PerformClick()
        ' The menu is read afresh on each call: the names of branch 1's groups, sorted.
        Dim menu = Function() Pos.Query("SELECT s.specifications_en_name FROM sys_call_centre_branch_menu m INNER JOIN inv_specifications_master s ON s.specifications_id = m.specifications_id WHERE m.branch_master_id = 1 ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        Assert.Equal({"Burgers", "Drinks"}, menu())

        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(RowOf(f.DataGridView1, "specifications_en_name", "Drinks")).Cells("specifications_en_name")
        ' The row is both made current and selected before Button2 removes it; "yes" answers the
        ' removal question.
        f.DataGridView1.Rows(f.DataGridView1.CurrentCell.RowIndex).Selected = True
        Answer = "yes"
        f.Button2.PerformClick()
        Assert.Equal({"Burgers"}, menu())
        f.Close()
    End Sub

    <Fact>
    Public Sub Floor_plan_section_is_saved_with_its_tables_and_deleted_with_them()
        ' Section 21 has type 6 and holds one seeded table, T1, 80 wide, on branch 1.
        Pos.Query("INSERT INTO sys_company_diagram (company_diagram_id, company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id) VALUES (21, 6, 'Hall', 'Hall', 1)")
        Pos.Query("INSERT INTO sys_section_component_master (section_component_id, company_diagram_id, section_component_type_id, section_component_en_caption, loc_x, loc_y, size_width, size_height) VALUES (1, 21, 1, 'T1', 10, 10, 80, 80)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_diagram)()
        Pick(f.cmb_company_master, 1)
        Pick(f.cmb_branch_master, 1)
        Dim hall = f.TreeView1.Nodes.Find("21", True).Single()
        f.TreeView1.SelectedNode = hall
        ' For a section of type 6, the button reads "Edit Components"; the studio test shows that
        ' type 10 reads "Edit Schedule" instead.
        Assert.Equal("Edit Components", f.btn_edit_components.Text)

        ' Save writes the tree back with the section's tables.
        f.btn_update_record.PerformClick()
        Assert.Equal({"Hall:6"}, Pos.Query("SELECT company_diagram_en_name, company_diagram_type_id FROM sys_company_diagram WHERE branch_master_id = 1").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & ":" & r(1).ToString()).ToArray())
        Assert.Equal({"T1:80"}, Pos.Query("SELECT section_component_en_caption, size_width FROM sys_section_component_master WHERE company_diagram_id = 21").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & ":" & r(1).ToString()).ToArray())

        ' The node is found again by its id Name before deleting, since the save may have rebuilt
        ' the tree.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find("21", True).Single()
        Answer = "yes"
        f.btn_delete.PerformClick()
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_company_diagram WHERE company_diagram_id = 21").Rows(0)(0))
        ' Deleting the section removes its tables too, which empties the component table.
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_section_component_master").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Floor_plan_unit_added_under_a_new_unit_is_saved_under_it()
        ' Another branch has a unit, so the server's ids are past the tree's own numbering.
        Pos.Query("INSERT INTO sys_company_diagram (company_diagram_id, company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id) VALUES (40, 6, 'Patio', 'Patio', 2)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_diagram)()
        Pick(f.cmb_company_master, 1)
        ' Each unit is added under the node selected at that moment. "Ground Floor" is selected
        ' after it is added, so "Hall" is added beneath it.
        For Each name In {"Ground Floor", "Hall"}
            WhenOpen(Function(x) TypeOf x Is MelriLio.frm_select_company_diagram,
                     Sub(x)
                         DirectCast(x, MelriLio.frm_select_company_diagram).txt_en_name.Text = name
                         DirectCast(x, MelriLio.frm_select_company_diagram).txt_ar_name.Text = name
                         DirectCast(x, MelriLio.frm_select_company_diagram).btn_ok.PerformClick()
                     End Sub)
            f.btn_add.PerformClick()
            f.TreeView1.SelectedNode = AllNodes(f.TreeView1.Nodes).Single(Function(n) n.Text = name)
        Next
        f.btn_update_record.PerformClick()
        ' The saved "Hall" points to the saved "Ground Floor" as its parent, through the server's
        ' ids and not the tree's own numbering.
        Assert.Equal({"Ground Floor"}, Pos.Query("SELECT p.company_diagram_en_name FROM sys_company_diagram c INNER JOIN sys_company_diagram p ON p.company_diagram_id = c.company_diagram_parent_id WHERE c.company_diagram_en_name = 'Hall'").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Floor_plan_section_added_in_the_tree_takes_a_table()
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_diagram)()
        Pick(f.cmb_company_master, 1)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_select_company_diagram,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_select_company_diagram)
                     d.txt_en_name.Text = "Terrace"
                     d.txt_ar_name.Text = "Terrace"
                     d.btn_ok.PerformClick()
                 End Sub)
        f.btn_add.PerformClick()
        ' The save gives the new section a database id, and the tree then names its node by that
        ' id, as the Find below relies on.
        f.btn_update_record.PerformClick()
        Dim id = Pos.Query("SELECT company_diagram_id FROM sys_company_diagram WHERE company_diagram_en_name = 'Terrace' AND company_diagram_type_id = 6").Rows(0)(0)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(CStr(id), True).Single()
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_section_components,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_section_components)
                     ' A left mouse-down at point (5, 5) on pos_function_button1 picks the section
                     ' in the editor before Button1 adds a table. The editor's save writes it, and
                     ' btnclose closes the editor.
                     Raise(d.Usr_functions1.pos_function_button1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                     d.Button1.PerformClick()
                     d.btn_save.PerformClick()
                     d.btnclose.PerformClick()
                 End Sub)
        f.btn_edit_components.PerformClick()
        ' The added table is stored with the caption "New" and a width of 100.
        Assert.Equal({"New:100"}, Pos.Query("SELECT section_component_en_caption, size_width FROM sys_section_component_master WHERE company_diagram_id = @p0", id).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & ":" & r(1).ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Section_photo_is_added_to_a_component_type_and_removed()
        Pos.Query("INSERT INTO sys_section_component_type_master (section_component_type_id, section_component_en_name, section_component_ar_name) VALUES (1, 'Table', 'Table')")
        Dim f = Pos.Open(Of MelriLio.frm_upload_section_photo)()
        Pick(f.cmb_section_component_type, 1)
        Dim drive As String = Nothing
        ' The dialog is used once its Load has listed the drives.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frmgetimage AndAlso DirectCast(x, MelriLio.frmgetimage).trv.Nodes.Count > 0,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frmgetimage)
                     drive = d.path1.Text
                     ' A blank 40×30 bitmap is set as the picked image, and ToolStripButton4
                     ' confirms it.
                     d.PictureBox1.BackgroundImage = New Drawing.Bitmap(40, 30)
                     d.ToolStripButton4.PerformClick()
                 End Sub)
        f.Button1.PerformClick()
        ' It opened on a drive of the machine, however many it has.
        Assert.False(String.IsNullOrEmpty(drive))
        Dim png = DirectCast(Pos.Query("SELECT photo FROM sys_section_photo_master WHERE section_component_type_id = 1").Rows.Cast(Of DataRow).Single()(0), Byte())
        ' Only the first four bytes of the stored photo are compared, not the whole image.
        Assert.Equal({&H89, &H50, &H4E, &H47}, png.Take(4).Select(Function(b) CInt(b)).ToArray())
        Assert.Equal(1, f.DataGridView1.Rows.Count)

        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        ' Button2 removes the photo at the grid's current row, from the table and from the grid.
        f.Button2.PerformClick()
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM sys_section_photo_master").Rows(0)(0))
        Assert.Equal(0, f.DataGridView1.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Picture_dialog_prints_a_wide_image_on_a_landscape_page_and_a_tall_one_after_it_on_an_upright_page()
        Using New CupsPrinter
            Dim d As New MelriLio.frmgetimage
            d.Show()
            Dim doc As Drawing.Printing.PrintDocument = Nothing
            ' The preview dialog is closed as soon as it opens, after its Document has been taken,
            ' so the click returns and the same document can be printed again below.
            WhenOpen(Function(x) TypeOf x Is PrintPreviewDialog,
                     Sub(x)
                         doc = DirectCast(x, PrintPreviewDialog).Document
                         x.Close()
                     End Sub)
            d.PrintToolStripButton.PerformClick()
            ' Each page's margin bounds are taken from the settings it is printed with.
            Dim across As New List(Of Boolean)
            ' The handler is added to the captured document, so it records each page of both
            ' prints below: whether the page's margin bounds are wider than tall.
            AddHandler doc.PrintPage, Sub(s, e) across.Add(e.MarginBounds.Width > e.MarginBounds.Height)
            For Each image In {New Drawing.Bitmap(60, 30), New Drawing.Bitmap(30, 60)}
                d.PictureBox1.BackgroundImage = image
                ' Each print gets a PreviewPrintController, so the pages are rendered to the
                ' preview rather than sent to a printer.
                doc.PrintController = New Drawing.Printing.PreviewPrintController
                doc.Print()
            Next
            ' The 60×30 image prints on a page wider than tall and the 30×60 one on an upright
            ' page. So the landscape setting from the first print does not carry over to the
            ' second.
            Assert.Equal({True, False}, across.ToArray())
            d.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Terminal_sticker_printer_is_picked_from_the_installed_printers()
        Using printer As New CupsPrinter
            Dim f = Pos.Open(Of MelriLio.frm_sys_pos_master)()
            Pick(f.cmb_company_master, 1)
            Pick(f.cmb_branch_master, 1)
            ' Terminal 1 is loaded with a cell click, and an order mode is picked, as in this
            ' screen's other saves.
            ClickCell(f.DataGridView1, RowOf(f.DataGridView1, "sys_pos_id", 1), "sys_pos_name")
            Pick(f.cmb_order_mode, 1)
            Dim unpicked As DialogResult
            WhenOpen(Function(x) TypeOf x Is MelriLio.frm_printer_list,
                     Sub(x)
                         Dim d = DirectCast(x, MelriLio.frm_printer_list)
                         ' The first OK is pressed with no printer chosen. The dialog's result
                         ' stays None, so the dialog is not closed.
                         d.btn_ok.PerformClick()
                         unpicked = d.DialogResult
                         ' The printer is then chosen by its name in the list, and OK closes the
                         ' dialog with it.
                         d.ListBox1.SelectedItem = printer.Name
                         d.btn_ok.PerformClick()
                     End Sub)
            f.Button2.PerformClick()
            Assert.Equal(DialogResult.None, unpicked)
            f.btn_update_record.PerformClick()
            ' The chosen name reaches sticker_printer only through the terminal's Save.
            Assert.Equal(printer.Name, Pos.Query("SELECT sticker_printer FROM sys_pos_master WHERE sys_pos_id = 1").Rows(0)(0))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Terminal_parameter_is_changed_in_the_parameters_dialog()
        ' Parameter 17 of terminal 1 is set to "Receipts" first, so the dialog must show the
        ' stored value.
        Pos.Query("UPDATE sys_pos_parameter_value SET value = 'Receipts' WHERE sys_pos_id = 1 AND sys_parameter_id = 17")
        Dim f = Pos.Open(Of MelriLio.frm_sys_pos_master)()
        Pick(f.cmb_company_master, 1)
        Pick(f.cmb_branch_master, 1)
        ClickCell(f.DataGridView1, RowOf(f.DataGridView1, "sys_pos_id", 1), "sys_pos_name")
        Dim shown As String = Nothing
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_sys_pos_parameters,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_sys_pos_parameters)
                     Dim g = d.DataGridView1
                     shown = CStr(g.Rows(RowOf(g, "sys_parameter_id", 17)).Cells("value").Value)
                     g.CurrentCell = g.Rows(RowOf(g, "sys_parameter_id", 17)).Cells("value")
                     ' BeginEdit, typing into the editing control and EndEdit go through the
                     ' grid's own editing path, as a user's typing would, so the cell commits the
                     ' new value.
                     g.BeginEdit(True)
                     g.EditingControl.Text = "Counter"
                     g.EndEdit()
                     ' Button1 saves the parameters itself: the stored value changes without the
                     ' terminal's Save being pressed.
                     d.Button1.PerformClick()
                 End Sub)
        ' Its button "Edit Pos Parameters" is hidden by the designer: its click is raised.
        Raise(f.btn_edit, "OnClick", EventArgs.Empty)
        Assert.Equal("Receipts", shown)
        Assert.Equal("Counter", Pos.Query("SELECT value FROM sys_pos_parameter_value WHERE sys_pos_id = 1 AND sys_parameter_id = 17").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Terminal_keeps_a_function_shortcut_key_and_its_receipt_settings()
        Dim f = Pos.Open(Of MelriLio.frm_sys_pos_master)()
        Pick(f.cmb_company_master, 1)
        Pick(f.cmb_branch_master, 1)
        ClickCell(f.DataGridView1, RowOf(f.DataGridView1, "sys_pos_id", 1), "sys_pos_name")
        Pick(f.cmb_order_mode, 1)
        Dim r = RowOf(f.dg_functions, "function_id", 1)
        ' Function 1 is made visible on terminal 1 before its short-cut key is set.
        f.dg_functions.Rows(r).Cells("Visible").Value = True
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_get_keys,
                 Sub(x)
                     ' The key dialog is given an F5 key-down, as if the key had been pressed, and
                     ' then confirmed.
                     Raise(x, "OnKeyDown", New KeyEventArgs(Keys.F5))
                     DirectCast(x, MelriLio.frm_get_keys).btn_ok.PerformClick()
                 End Sub)
        ' A double-click on the short_cut_key cell of that row opens the key dialog; the cell then
        ' shows "F5".
        Raise(f.dg_functions, "OnCellDoubleClick", New DataGridViewCellEventArgs(f.dg_functions.Columns("short_cut_key").Index, r))
        Assert.Equal("F5", f.dg_functions.Rows(r).Cells("short_cut_key").Value)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_vat_settings,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_vat_settings)
                     ' The receipt settings are changed on the object shown by the PropertyGrid,
                     ' not through its grid, and Button1 confirms them.
                     DirectCast(d.PropertyGrid1.SelectedObject, MelriLio.cls_receipt_settings).Global_Top_Margin = 12
                     d.Button1.PerformClick()
                 End Sub)
        f.btn_printer_settings.PerformClick()
        f.btn_update_record.PerformClick()
        Assert.Equal("System Updated", Said.Last())
        ' The short-cut key is stored on the function in pos_function_master, not on the terminal.
        Assert.Equal("F5", Pos.Query("SELECT short_cut_key FROM pos_function_master WHERE function_id = 1").Rows(0)(0))
        ' The terminal's printer settings are stored as XML text, with the top margin as its own
        ' element.
        Assert.Contains("<Global_Top_Margin>12</Global_Top_Margin>", CStr(Pos.Query("SELECT printer_settings FROM sys_pos_master WHERE sys_pos_id = 1").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub Studio_schedule_takes_a_time_slot()
        ' Two studios of type 10 on branch 1 are seeded; both are captioned "Edit Schedule".
        Pos.Query("INSERT INTO sys_company_diagram (company_diagram_id, company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id) VALUES (30, 10, 'Studio A', 'Studio A', 1), (31, 10, 'Studio B', 'Studio B', 1)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_diagram)()
        Pick(f.cmb_company_master, 1)
        Pick(f.cmb_branch_master, 1)
        ' Three times saved together, then a fourth: each new time is stored under its own id. Then Studio B's
        ' Ok sets its own name and hours, not Studio A's (it set them on the branch's every studio).
        ' Each Ok answers Ok to the diagram screen (closing ran Cancel over it).
        Dim answers As New List(Of String)
        ' Each tuple gives the studio id, its name, its opening hour and the slot hours to add.
        ' The closing time is eleven hours after opening: 9 gives 20:00 and 11 gives 22:00.
        For Each s In {(30, "Studio A", 9, {10, 12, 14}), (30, "Studio A", 9, {16}), (31, "Studio B", 11, {13})}
            f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(s.Item1.ToString(), True).Single()
            Assert.Equal("Edit Schedule", f.btn_edit_components.Text)
            WhenOpen(Function(x) TypeOf x Is MelriLio.frm_studio_schedule,
                     Sub(x)
                         Dim d = DirectCast(x, MelriLio.frm_studio_schedule)
                         For Each h In s.Item4
                             ' One handler is registered for each slot, because each press of
                             ' Button1 opens its own time dialog.
                             WhenOpen(Function(y) TypeOf y Is MelriLio.frm_schedule,
                                      Sub(y)
                                          DirectCast(y, MelriLio.frm_schedule).DateTimePicker1.Value = #2027-01-01#.AddHours(h)
                                          DirectCast(y, MelriLio.frm_schedule).btn_ok.PerformClick()
                                      End Sub)
                             d.Button1.PerformClick()
                         Next
                         d.txt_studio_name.Text = s.Item2
                         d.dt_open_time.Value = #2027-01-01#.AddHours(s.Item3)
                         d.dt_close_time.Value = #2027-01-01#.AddHours(s.Item3 + 11)
                         ' The answer each schedule dialog closes with is recorded when it closes,
                         ' so that it can be checked as "OK" after all three.
                         AddHandler d.FormClosed, Sub() answers.Add(d.DialogResult.ToString())
                         d.Button2.PerformClick()
                     End Sub)
            f.btn_edit_components.PerformClick()
            ' The screen's Save follows every dialog, so each round's times are written before the
            ' next studio is edited.
            f.btn_update_record.PerformClick()
        Next
        Assert.Equal({"OK", "OK", "OK"}, answers)
        ' Studio A's saved 12:00, selected and edited through Edit Schedule to 12:30: stored under its own id.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find("30", True).Single()
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_studio_schedule,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_studio_schedule)
                     ' The 12:00 slot is found by its shown time and made current, so that Button4
                     ' edits that slot.
                     d.DataGridView1.CurrentCell = d.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("from_time").Value) = "12:00").Cells("from_time")
                     WhenOpen(Function(y) TypeOf y Is MelriLio.frm_schedule,
                              Sub(y)
                                  Dim t = DirectCast(y, MelriLio.frm_schedule)
                                  t.DateTimePicker1.Value = t.DateTimePicker1.Value.AddMinutes(30)
                                  t.btn_ok.PerformClick()
                              End Sub)
                     ' Finally presses Button2 even if the edit fails, so the schedule dialog
                     ' closes and the outer click returns.
                     Try
                         d.Button4.PerformClick()
                     Finally
                         d.Button2.PerformClick()
                     End Try
                 End Sub)
        f.btn_edit_components.PerformClick()
        f.btn_update_record.PerformClick()
        ' Ids follow the order of adding across studios. Studio A's 10, 12 and 14 take ids 1 to 3,
        ' its 16 takes 4 and Studio B's 13 takes 5. The slot edited to 12:30 keeps id 2, and each
        ' studio keeps its own name and hours.
        Assert.Equal({"30 1 Studio A 09:00 20:00 10:00", "30 2 Studio A 09:00 20:00 12:30", "30 3 Studio A 09:00 20:00 14:00", "30 4 Studio A 09:00 20:00 16:00", "31 5 Studio B 11:00 22:00 13:00"}, Pos.Query("SELECT company_diagram_id, section_component_id, section_component_en_caption, open_time, close_time, from_time FROM sys_studio_schedule_master ORDER BY company_diagram_id, from_time").Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Branch_address_is_kept()
        Dim f = Pos.Open(Of MelriLio.frm_sys_branch_master)()
        Pick(f.cmb_company_master, 1)
        ' Branch 1 is loaded with a double-click, so btn_edit opens the address of that branch.
        DoubleClickRow(f.DataGridView1, RowOf(f.DataGridView1, "branch_master_id", 1))
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_sys_address_master,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_sys_address_master)
                     d.txt_block.Text = "338"
                     d.txt_road.Text = "3803"
                     d.txt_phone.Text = "17000000"
                     d.btn_save_record.PerformClick()
                 End Sub)
        f.btn_edit.PerformClick()
        ' The address is read back through vw_addresses by the branch id as text and its address
        ' type. Single shows one address is stored for it.
        Assert.Equal({"338", "3803", "17000000"}, Pos.Query("SELECT block, road, phone FROM vw_addresses WHERE objectid = '1' AND address_type_id = 5").Rows.Cast(Of DataRow).Single().ItemArray.Select(Function(v) v.ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Kitchen_printer_prints_the_groups_checked_and_drops_one()
        Pos.Query("INSERT INTO inv_specifications_master (specifications_id, specifications_parent_id, specifications_en_name, specifications_ar_name, active, sort) VALUES (2, 1, 'Burgers', 'Burgers', 1, 1), (3, 1, 'Drinks', 'Drinks', 1, 2)")
        ' The printer is seeded directly, so that only its groups are set through the screens.
        Pos.Query("INSERT INTO pos_kitchen_printer_master (pos_kitchen_printer_name, pos_kitchen_printer_path, branch_master_id) VALUES ('Grill', 'GrillPrinter', 1)")
        Dim f = Pos.Open(Of MelriLio.frm_pos_kitchen_printer_master)()
        Pick(f.cmb_company, 1)
        Pick(f.cmb_branches, 1)
        ' The groups dialog acts on the printer in the current row.
        f.DataGridView1.CurrentCell = f.DataGridView1.Rows(RowOf(f.DataGridView1, "pos_kitchen_printer_name", "Grill")).Cells("pos_kitchen_printer_name")
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_load_pos_groups,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_load_pos_groups)
                     For Each n As TreeNode In d.TreeView1.Nodes(0).Nodes
                         n.Checked = True
                     Next
                     d.Button1.PerformClick()
                 End Sub)
        f.Button1.PerformClick()
        ' The groups are read through pos_kitchen_printer_items, joined to their names and sorted.
        Dim groups = Function() Pos.Query("SELECT s.specifications_en_name FROM pos_kitchen_printer_items k INNER JOIN inv_specifications_master s ON s.specifications_id = k.specifications_id ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
        Assert.Equal({"Burgers", "Drinks"}, groups())

        ' Removal acts on dg_groups' current row, not on the printer grid's.
        f.dg_groups.CurrentCell = f.dg_groups.Rows(RowOf(f.dg_groups, "specifications_en_name", "Drinks")).Cells("specifications_en_name")
        Answer = "yes"
        f.Button2.PerformClick()
        Assert.Equal({"Burgers"}, groups())
        ' Both the table and the groups grid drop to one group.
        Assert.Equal(1, f.dg_groups.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Section_editor_adds_a_table_to_the_section()
        Pos.Query("INSERT INTO sys_company_diagram (company_diagram_id, company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id) VALUES (21, 6, 'Hall', 'Hall', 1)")
        Pos.Query("INSERT INTO sys_section_component_master (section_component_id, company_diagram_id, section_component_type_id, section_component_en_caption, loc_x, loc_y, size_width, size_height) VALUES (1, 21, 1, 'T1', 10, 10, 80, 80)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_diagram)()
        Pick(f.cmb_company_master, 1)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find("21", True).Single()
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_section_components,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_section_components)
                     ' The Hall section's button, clicked.
                     Dim sections = d.Usr_functions1.pos_function_button1
                     ' A left mouse-down at point (5, 5) on the section button picks the Hall
                     ' section before Button1 adds a table.
                     Raise(sections, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                     d.Button1.PerformClick()
                     d.btn_save.PerformClick()
                     d.btnclose.PerformClick()
                 End Sub)
        f.btn_edit_components.PerformClick()
        ' Contains is used, as other boxes may follow "Design saved" before the editor closes.
        Assert.Contains("Design saved", Said)
        ' The seeded T1 keeps its width of 80, and the added table is stored as "New", 100 wide;
        ' sorting by caption puts "New" first.
        Assert.Equal({"New:100", "T1:80"}, Pos.Query("SELECT section_component_en_caption, size_width FROM sys_section_component_master WHERE company_diagram_id = 21 ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString() & ":" & r(1).ToString()).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Section_editor_saved_twice_keeps_one_copy_of_a_new_table()
        Pos.Query("INSERT INTO sys_company_diagram (company_diagram_id, company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id) VALUES (21, 6, 'Hall', 'Hall', 1)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_diagram)()
        Pick(f.cmb_company_master, 1)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find("21", True).Single()
        Dim shown As Integer
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_section_components,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_section_components)
                     Raise(d.Usr_functions1.pos_function_button1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                     d.Button1.PerformClick()
                     d.btn_save.PerformClick()
                     ' The second save must not write the new table again: one button stays on the
                     ' design surface and one row in the table.
                     d.btn_save.PerformClick()
                     shown = d.UserControl11.Controls.OfType(Of Button).Count()
                     d.btnclose.PerformClick()
                 End Sub)
        f.btn_edit_components.PerformClick()
        Assert.Equal(1, shown)
        Assert.Equal(1, CInt(Pos.Query("SELECT COUNT(*) FROM sys_section_component_master WHERE company_diagram_id = 21").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub Section_editor_applies_a_size_and_strict_transfer_to_all_tables()
        Pos.Query("INSERT INTO sys_company_diagram (company_diagram_id, company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id) VALUES (21, 6, 'Hall', 'Hall', 1)")
        ' Two tables of 80×80 are seeded with transfer access 0, for the dialog to change both.
        Pos.Query("INSERT INTO sys_section_component_master (section_component_id, company_diagram_id, section_component_type_id, section_component_en_caption, loc_x, loc_y, size_width, size_height, transfere_access) VALUES (1, 21, 1, 'T1', 10, 10, 80, 80, 0), (2, 21, 1, 'T2', 100, 10, 80, 80, 0)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_diagram)()
        Pick(f.cmb_company_master, 1)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find("21", True).Single()
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_section_components,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_section_components)
                     Raise(d.Usr_functions1.pos_function_button1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                     WhenOpen(Function(y) TypeOf y Is MelriLio.frm_apply_to_all_tables,
                              Sub(y)
                                  Dim a = DirectCast(y, MelriLio.frm_apply_to_all_tables)
                                  a.chk_strict_transfer.Checked = True
                                  ' CheckBox1 turns on the size change, so the two sizes, 120 by
                                  ' 60, are applied along with strict transfer.
                                  a.CheckBox1.Checked = True
                                  a.NumericUpDown1.Value = 120
                                  a.NumericUpDown2.Value = 60
                                  a.btn_ok.PerformClick()
                              End Sub)
                     ' Button5 opens the apply-to-all dialog; btn_save then writes every table of
                     ' the section.
                     d.Button5.PerformClick()
                     d.btn_save.PerformClick()
                     d.btnclose.PerformClick()
                 End Sub)
        f.btn_edit_components.PerformClick()
        ' Both tables read back as 120 by 60 with transfer access True.
        Assert.Equal({"T1:120:60:True", "T2:120:60:True"}, Pos.Query("SELECT section_component_en_caption, size_width, size_height, transfere_access FROM sys_section_component_master ORDER BY 1").Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Section_editor_adds_tables_laid_out_in_rows()
        Pos.Query("INSERT INTO sys_company_diagram (company_diagram_id, company_diagram_type_id, company_diagram_en_name, company_diagram_ar_name, branch_master_id) VALUES (21, 6, 'Hall', 'Hall', 1)")
        Dim f = Pos.Open(Of MelriLio.frm_sys_company_diagram)()
        Pick(f.cmb_company_master, 1)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find("21", True).Single()
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_section_components,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_section_components)
                     Raise(d.Usr_functions1.pos_function_button1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                     WhenOpen(Function(y) TypeOf y Is MelriLio.frm_add_multi_tables,
                              Sub(y)
                                  Dim m = DirectCast(y, MelriLio.frm_add_multi_tables)
                                  m.num_of_tables.Value = 3
                                  m.num_per_line.Value = 2
                                  m.num_width.Value = 50
                                  m.num_height.Value = 40
                                  m.txt_prefix.Text = "T"
                                  ' Three tables, two per line, each 50 wide and 40 high, with
                                  ' captions starting with "T".
                                  m.Button1.PerformClick()
                              End Sub)
                     d.btn_multi_tables.PerformClick()
                     ' No save is pressed in the editor, yet the tables are read back, so adding
                     ' them writes them at once.
                     d.btnclose.PerformClick()
                 End Sub)
        f.btn_edit_components.PerformClick()
        ' Tables are laid out from (10, 10) with a 10 px gap. x is 10 + column × (50 + 10), giving
        ' T2 at 70. y is 10 + line × (40 + 10), giving T3 at 60 on the second line.
        Assert.Equal({"T1:10:10", "T2:70:10", "T3:10:60"}, Pos.Query("SELECT section_component_en_caption, loc_x, loc_y FROM sys_section_component_master WHERE company_diagram_id = 21 ORDER BY section_component_id").Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray)).ToArray())
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before Pos is disposed, so that no tick presses a button on a
        ' screen while it is being torn down.
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
