' The till's own function buttons besides the drawer, delivery and call-centre jobs: Menu (function
' 15, the order's price list) and Logout (16, another cashier takes the till).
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
End Class
