' The till's own function buttons besides the drawer, delivery and call-centre jobs: Menu (function
' 15, the order's price list), Logout (16, another cashier takes the till) and the printer list.
Public Class PosTillFunctionsTests
    Inherits PosTill

    <Fact>
    Public Sub Menu_changes_the_price_list_of_the_order()
        ' A second price list, as the back office keeps it, loaded as at a login.
        Pos.Query("INSERT INTO inv_price_list_master (price_list_master_id, price_list_type_id, price_list_master_en_name, price_list_master_ar_name, active) VALUES (2, 1, N'Happy hour', N'', 1)")
        MelriLio.My.MyProject.Forms.frmsplash.load_inv_price_list_master()
        Dim before As Integer, after As Integer
        OnTill(100D, Sub(till)
                         before = till.Selected_price_list
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_pos_price_list AndAlso Find(Of ListBox)(f, "ListBox1").Items.Count > 0,
                                  Sub(f)
                                      Find(Of ListBox)(f, "ListBox1").SelectedValue = 2
                                      Find(Of Button)(f, "btn_ok").PerformClick()
                                  End Sub)
                         till.Run_Function(15)
                         after = till.Selected_price_list
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal({1, 2}, {before, after})
    End Sub

    <Fact>
    Public Sub Logout_hands_the_till_to_the_cashier_who_logs_in()
        Pos.Query("INSERT INTO hr_employee_master (emp_id, emp_name, default_language_master_id) VALUES (2, N'Cashier Two', 2)")
        Pos.Query("INSERT INTO hr_emp_login_data (emp_id, login_id, password, sys_privilage_type_id) VALUES (2, N'two', N'5555', 1)")
        Dim title As String = Nothing
        OnTill(100D, Sub(till)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_privilage_login,
                                  Sub(f)
                                      Find(Of TextBox)(f, "txt_pass").Text = "5555"
                                      Find(Of Button)(f, "btn_ok").PerformClick()
                                  End Sub)
                         till.Run_Function(16)
                         title = till.Text
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal(2, MelriLio.mymodule.login_emp_id)
        Assert.Contains("User Name :Cashier Two", title)
    End Sub

    <Fact>
    Public Sub Printers_lists_the_kitchen_printers_of_the_picked_branch_and_returns_the_chosen_one()
        ' As the back office keeps them: two printers in the main branch, one in a second branch.
        Pos.Query("INSERT INTO sys_branch_master (branch_master_id, company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (2, 1, N'Harbour', N'')")
        Pos.Query("INSERT INTO pos_kitchen_printer_master (pos_kitchen_printer_name, pos_kitchen_printer_path, branch_master_id) VALUES (N'Grill', N'G', 1), (N'Bar', N'B', 1), (N'Pizza oven', N'P', 2)")
        Dim listed As New List(Of String)
        Dim picker As New MelriLio.frm_printers
        ' Opened as the item screen's printer button opens it (that button is no longer on the screen).
        WhenOpen(Function(f) f Is picker AndAlso picker.DataGridView1.Rows.Count > 0,
                 Sub(f)
                     listed.Add(String.Join(",", picker.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("pos_kitchen_printer_name").Value))))
                     picker.cmb_branches.SelectedValue = 2
                     listed.Add(String.Join(",", picker.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("pos_kitchen_printer_name").Value))))
                     picker.DataGridView1.Rows(0).Selected = True
                     picker.btn_sub_add.PerformClick()
                 End Sub)

        Assert.Equal(DialogResult.OK, picker.ShowDialog())
        Assert.Empty(Messages)
        Assert.Equal({"Grill,Bar", "Pizza oven"}, listed)
        Assert.Equal("Pizza oven", picker.DataGridView1.SelectedRows(0).Cells("pos_kitchen_printer_name").Value)
    End Sub
End Class
