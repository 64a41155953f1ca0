' The POS behind its licence check (tests/Shared/PosBehindLicence.vb): the terminal registered
' through frm_new_pos, frm_login, frm_new_main's labels, the Back Office sections and pages, and
' Button3's change of user.
Imports MelriLio

''' <summary>
''' Each test starts from a new POS instance that has already gone through its licence check and
''' start-up, and reads the module's globals and forms as they were left.
''' </summary>
Public Class BehindLicenceTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence

    <Fact>
    Public Sub New_terminal_is_registered_through_frm_new_pos_and_the_start_goes_on()
        ' The terminal's row is found by the device id the splash computed; Single fails on none
        ' or on duplicates.
        Dim row = Pos.Query("SELECT sys_pos_id, sys_pos_name, branch_master_id, company_master_id FROM sys_pos_master WHERE device_id = @p0", MelriLio.My.MyProject.Forms.frmsplash.Device_Id).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"1", "Till 1", "1", "1"}, row.ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' The module's globals must come from that row.
        Assert.Equal({1, 1, 1}, {mymodule.pos_id, mymodule.branch_master_id, mymodule.company_master_id})
    End Sub

    <Fact>
    Public Sub Login_refuses_a_wrong_password_and_logs_in_with_the_right_one()
        ' The globals are cleared, so any value seen after the wrong password can only come from
        ' this login.
        mymodule.login_emp_id = 0
        mymodule.sys_privilage_type_id = 0
        Using frm As New frm_login
            frm.Show()
            Application.DoEvents()
            frm.txt_password.Text = "9999"
            Dim shown As String = Nothing
            ' The handler for the box is set before the click that shows it.
            WhenOpen(Function(f) TypeOf f Is frmmessage, Sub(f)
                                                             shown = DirectCast(f, frmmessage).LinkLabel1.Text
                                                             DirectCast(f, frmmessage).ok.PerformClick()
                                                         End Sub)
            frm.btn_ok.PerformClick()
            Assert.Equal("Bad Login !", shown)
            ' None means the login form stays open after the refusal.
            Assert.Equal(DialogResult.None, frm.DialogResult)
            Assert.Equal(0, mymodule.login_emp_id)

            frm.txt_password.Text = PosBehindLicence.Password
            frm.btn_ok.PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        ' Compared as strings, so ids and names can share one array.
        Assert.Equal({"1", "Administrator", "1", "Administrator", "1"},
                     {mymodule.login_emp_id, mymodule.login_user_name, mymodule.sys_privilage_type_id, mymodule.sys_privilage_type_name, mymodule.branch_master_id}.Select(Function(v) CStr(v)).ToArray())
        ' Three entries: the first login is the start-up's own, then this test's refusal, then its
        ' success.
        Assert.Equal({"login", "bad login", "login"}, Pos.Query("SELECT description FROM sys_emp_log ORDER BY log_id").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub Main_screen_shows_company_branch_terminal_and_user()
        Assert.True(Pos.Main.Visible)
        Assert.Equal({"Acme Foods", "Main Branch", "1", "Administrator", "Administrator"},
                     {Pos.Main.lbl_company_name.Text, Pos.Main.lbl_branch_name.Text, Pos.Main.lbl_posid.Text, Pos.Main.lbl_emp_name.Text, Pos.Main.lbl_privilage_name.Text})
    End Sub

    <Fact>
    Public Sub Back_office_lists_the_admins_sections_and_a_page_opens_the_form_it_names()
        ' These variables are filled inside the handler, which runs while btn_backoffice's click
        ' is in progress.
        Dim sections As String() = Nothing, pages As String() = Nothing, opened As Form = Nothing
        WhenOpen(Function(f) TypeOf f Is frm_backoffice,
                 Sub(f)
                     Dim office = DirectCast(f, frm_backoffice)
                     sections = office.FlowLayoutPanel1.Controls.Cast(Of Button)().Select(Function(b) b.Text).ToArray()
                     office.FlowLayoutPanel1.Controls.Cast(Of Button)().First(Function(b) b.Text = "HR").PerformClick()
                     pages = office.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
                     ' The page's own name, opened from the POS assembly as frm_backoffice opens it from the program.
                     Dim page As frm_backoffice.PageInfo = office.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Blood Groups").Tag
                     ' The Tag holds the page's form name, and the type is created by that name
                     ' from the POS assembly.
                     opened = DirectCast(GetType(frm_backoffice).Assembly.CreateInstance("MelriLio." & page.Form_Name), Form)
                     opened.Show()
                     Application.DoEvents()
                     opened.Close()
                     office.Close()
                 End Sub)
        ' The admin loses Purchasing; the pages are read again as after a login.
        Pos.Query("DELETE FROM sys_page_privilage_master WHERE page_id = 4 AND sys_privilage_type_id = 1")
        mdl_mainform.FillPages()
        ' This opens frm_backoffice, where the handler above reads the rebuilt sections.
        Pos.Main.btn_backoffice.PerformClick()

        ' Page 1 is the menu's root: the buttons are its children (the sections, and any page put under it).
        Dim expected = {"Items and Menu", "Inventory", "HR", "Reports", "HQ Sync and Tools"}
        ' Filtering to the expected names keeps their order checked while other buttons under the
        ' root may also appear.
        Assert.Equal(expected, sections.Where(Function(s) expected.Contains(s)).ToArray())
        ' Purchasing is page 4, whose privilege for the admin was just deleted.
        Assert.DoesNotContain("Purchasing", sections)
        Assert.DoesNotContain("Set-up", sections)
        Assert.Contains("Blood Groups", pages)
        ' IsType checks the exact form created from the page's name.
        Assert.IsType(Of frm_hr_blood_master)(opened)
    End Sub

    <Fact>
    Public Sub Change_of_user_rebuilds_the_pages_for_the_new_users_privilege_type()
        ' A Cashier type (2) holding pages 1 and 6 only, with employee 2 who logs in with 2222.
        Pos.Query("INSERT INTO sys_privilage_type_master (sys_privilage_type_id, sys_privilage_type_name, company_master_id) VALUES (2, @p0, 1);
                   INSERT INTO sys_page_privilage_master (page_id, sys_privilage_type_id) VALUES (1, 2), (6, 2);
                   INSERT INTO hr_employee_master (emp_id, emp_name) VALUES (2, @p1);
                   INSERT INTO hr_emp_login_data (emp_id, login_id, password, sys_privilage_type_id) VALUES (2, N'cashier', N'2222', 2)", "Cashier", "Cashier One")
        WhenOpen(Function(f) TypeOf f Is frm_privilage_login,
                 Sub(f)
                     ' Four presses of 2 on the keypad give 2222, the cashier's password.
                     Dim keys = Find(Of MyKeys)(f, "MyKeys1")
                     For i = 1 To 4
                         keys.btn_2.PerformClick()
                     Next
                     keys.btn_ok.PerformClick()
                 End Sub)
        ' Button3 opens the privilege login that the handler answers.
        Pos.Main.Button3.PerformClick()

        Assert.Equal(2, mymodule.sys_privilage_type_id)
        Assert.Equal({"Cashier One", "Cashier"}, {Pos.Main.lbl_emp_name.Text, Pos.Main.lbl_privilage_name.Text})
        ' The rebuilt pages must be exactly the cashier's two, in the order 1 then 6.
        Assert.Equal({1, 6}, mdl_mainform.dst_pages.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("page_id"))).ToArray())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the POS ends its program, so the next test gets its own.
        Pos.Dispose()
    End Sub
End Class
