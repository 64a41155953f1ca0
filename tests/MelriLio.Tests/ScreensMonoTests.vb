' Screens that stopped under Mono (lists filled only from
' SelectedValueChanged, a grid given its DataMember before its DataSource), behind the licence check
' (PosBehindLicence): each screen opened as frm_backoffice opens it, by the form_name of its sys_pages
' row from the POS assembly, with the one company and branch the database is created with.
Imports MelriLio

''' <summary>
''' xUnit builds a new instance of this class for each test and disposes it afterwards, so every
''' test gets its own Pos, Said list and Boxes timer.
''' </summary>
Public Class ScreensMonoTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's own message boxes (frmmessage), each answered yes or ok.</summary>
    Private ReadOnly Said As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks through the message loop, which a modal dialog keeps pumping, so
    ''' it can answer boxes that would otherwise block a button click forever.
    ''' </summary>
    Private ReadOnly Boxes As New Timer With {.Interval = 100}

    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   ' ToList takes a snapshot first, because clicking a button can
                                   ' close the form and change Application.OpenForms while it is
                                   ' being walked.
                                   For Each f In Application.OpenForms.OfType(Of frmmessage)().Where(Function(x) x.Visible).ToList()
                                       Said.Add(f.LinkLabel1.Text)
                                       ' Yes is clicked when the box shows it, so every question
                                       ' is accepted; a box without it is closed with OK.
                                       If f.yes.Visible Then f.yes.PerformClick() Else f.ok.PerformClick()
                                   Next
                               End Sub
        Boxes.Start()
    End Sub

    <Fact>
    Public Sub Employee_is_saved_under_a_branch_of_the_list_filled_at_opening()
        Dim f = Pos.Open(Of frmemployee)()
        f.btn_clear_record.PerformClick()
        f.txt_short_name.Text = "Omar"
        f.txt_full_name.Text = "Omar Ali"
        f.cmb_branch_master.SelectedValue = 1
        f.btn_update_record.PerformClick()

        Assert.Contains("Updated successfully", Said)
        ' ToString compares the id whatever numeric type the column holds.
        Assert.Equal("1", Pos.Query("SELECT emp_branch_id FROM hr_employee_master WHERE emp_name = N'Omar'").Rows(0)(0).ToString())
        f.Close()
    End Sub

    <Fact>
    Public Sub Cash_payment_opens_with_the_rate_of_the_account_currency()
        Pos.Query("INSERT INTO sys_company_currency (currency_id, company_master_id, currency_en_name, currency_ar_name, currency_rate) VALUES (2, 1, N'US dollar', N'دولار', 0.377)")
        ' The account's default_currency_master_id of 2 points at the currency inserted just
        ' above.
        Pos.Query("INSERT INTO acc_chart_of_account (acc_code, acc_name, acc_ar_name, acc_type_id, acc_kind_master_id, default_currency_master_id, company_master_id, active) VALUES (N'1100', N'Dollar box', N'صندوق الدولار', 2, 1, 2, 1, 1)")
        Dim f = Pos.Open(Of frm_pu_inv)()
        f.TabControl1.SelectedTab = f.TabPage2
        ' DoEvents lets the tab change finish its handlers before Button4 is clicked on that tab.
        Application.DoEvents()
        Dim rate As String = Nothing
        ' The handler is set up before the click that brings up the cash payment dialog, so the
        ' rate can be read while that dialog is open.
        WhenOpen(Function(d) TypeOf d Is frm_pu_cash_payment,
                 Sub(d)
                     Dim cash = DirectCast(d, frm_pu_cash_payment)
                     rate = cash.txt_rate.Text
                     cash.Button2.PerformClick()
                 End Sub)
        f.Button4.PerformClick()

        ' 0.377 is the rate of currency 2 only, so it can reach the dialog only through the
        ' account inserted above.
        Assert.Equal(0.377D, CDec(rate))
        f.Close()
    End Sub

    <Fact>
    Public Sub Transfer_takes_the_lines_of_a_purchase_request_found_for_its_destination_branch()
        Pos.Query("INSERT INTO inventory_master (inventory_master_name, branch_master_id, company_master_id) VALUES (N'Main store', 1, 1)")
        Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, on_hand_qty, active) VALUES (7, N'Flour', N'طحين', 1, 0, 1)")
        ' SCOPE_IDENTITY returns a numeric value, hence CInt; the new id is passed as @p0, making
        ' Harbour the request's source branch and branch 1 its destination.
        Dim harbour = CInt(Pos.Query("INSERT INTO sys_branch_master (company_master_id, branch_master_en_name, branch_master_ar_name) VALUES (1, N'Harbour', N'الميناء'); SELECT SCOPE_IDENTITY()").Rows(0)(0))
        ' The harbour branch's open request for 6 Flour, dated today.
        Pos.Query("INSERT INTO inv_transfere_header (doc_ref, document_type_id, doc_date, status, branch_master_id, to_branch_master_id) VALUES (N'2-1-1', 1, CONVERT(datetime, CONVERT(nvarchar(10), GETDATE(), 120)), N'o', @p0, 1);" &
                  "INSERT INTO inv_transfere_details (doc_id, doc_ref, document_type_id, item_master_id, unit_master_id, factor, qty) VALUES (1, N'2-1-1', 1, 7, 1, 1, 6)", harbour)
        Dim t = Pos.Open(Of frm_inv_transfer)()
        ' -1 is a value no grid count can take, so the check on left fails if the find dialog
        ' never opened.
        Dim left = -1
        WhenOpen(Function(d) TypeOf d Is frm_find_purchase_request,
                 Sub(d)
                     Dim find = DirectCast(d, frm_find_purchase_request)
                     find.rd_open_doc.Checked = True
                     ' DoEvents lets the filter change reach the grid before the date is moved.
                     Application.DoEvents()
                     ' A day with no request shows none of the lines shown before.
                     find.DateTimePicker1.Value = Today.AddDays(-1)
                     left = find.dg_grn_details.Rows.Count
                     find.DateTimePicker1.Value = Today
                     ' With no current row the dialog is cancelled, and the line check below then
                     ' fails instead of the test hanging.
                     If find.DataGridView1.CurrentRow Is Nothing Then find.btn_cancel.PerformClick() Else find.btn_select.PerformClick()
                 End Sub)
        t.Button1.PerformClick()

        ' The new-row placeholder is skipped, and a quantity of 6 is formatted as "6" whatever
        ' decimals the column holds, giving "Flour:6".
        Dim lines = t.dg_grn_details.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("item_master_en_name").Value & ":" & CDec(r.Cells("request_qty").Value).ToString("0")).ToArray()
        Assert.Equal({"Flour:6"}, lines)
        Assert.Equal(0, left)
        t.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first so no tick clicks a box on a form that is being torn down.
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
