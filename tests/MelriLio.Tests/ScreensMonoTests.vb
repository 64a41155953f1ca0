' Screens that stopped under Mono (issue 25, items 1 and 2: lists filled only from
' SelectedValueChanged, a grid given its DataMember before its DataSource), behind the licence check
' (PosBehindLicence): each screen opened as frm_backoffice opens it, by the form_name of its sys_pages
' row from the POS assembly, with the one company and branch the database is created with.
Imports MelriLio

Public Class ScreensMonoTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's own message boxes (frmmessage), each answered yes or ok.</summary>
    Private ReadOnly Said As New List(Of String)
    Private ReadOnly Boxes As New Timer With {.Interval = 100}

    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of frmmessage)().Where(Function(x) x.Visible).ToList()
                                       Said.Add(f.LinkLabel1.Text)
                                       If f.yes.Visible Then f.yes.PerformClick() Else f.ok.PerformClick()
                                   Next
                               End Sub
        Boxes.Start()
    End Sub

    ''' <summary>The page's form, created by its sys_pages.form_name as frm_backoffice creates it, and shown.</summary>
    Private Function Open(Of T As Form)() As T
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = @p0", GetType(T).Name).Rows(0)(0)
        Dim f = DirectCast(GetType(frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), T)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub Employee_is_saved_under_a_branch_of_the_list_filled_at_opening()
        Dim f = Open(Of frmemployee)()
        f.btn_clear_record.PerformClick()
        f.txt_short_name.Text = "Omar"
        f.txt_full_name.Text = "Omar Ali"
        f.cmb_branch_master.SelectedValue = 1
        f.btn_update_record.PerformClick()

        Assert.Contains("Updated successfully", Said)
        Assert.Equal("1", Pos.Query("SELECT emp_branch_id FROM hr_employee_master WHERE emp_name = N'Omar'").Rows(0)(0).ToString())
        f.Close()
    End Sub

    <Fact>
    Public Sub Cash_payment_opens_with_the_rate_of_the_account_currency()
        Pos.Query("INSERT INTO sys_company_currency (currency_id, company_master_id, currency_en_name, currency_ar_name, currency_rate) VALUES (2, 1, N'US dollar', N'دولار', 0.377)")
        Pos.Query("INSERT INTO acc_chart_of_account (acc_code, acc_name, acc_ar_name, acc_type_id, acc_kind_master_id, default_currency_master_id, company_master_id, active) VALUES (N'1100', N'Dollar box', N'صندوق الدولار', 2, 1, 2, 1, 1)")
        Dim f = Open(Of frm_pu_inv)()
        f.TabControl1.SelectedTab = f.TabPage2
        Application.DoEvents()
        Dim rate As String = Nothing
        WhenOpen(Function(d) TypeOf d Is frm_pu_cash_payment,
                 Sub(d)
                     Dim cash = DirectCast(d, frm_pu_cash_payment)
                     rate = cash.txt_rate.Text
                     cash.Button2.PerformClick()
                 End Sub)
        f.Button4.PerformClick()

        Assert.Equal(0.377D, CDec(rate))
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
