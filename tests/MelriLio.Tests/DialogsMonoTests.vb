' Dialogs of the till and the back office that stopped under Mono's WinForms: a modal
' dialog that ended with Dispose() (its loop never ended: the screen under it stayed disabled), the
' drawer dialogs' hidden amounts grid, the items screen's Save and the recipe's second ingredient;
' the balance box after a payment, which ran on a second thread's loop, clicked for real.
' Behind the licence check (PosBehindLicence), through the till (PosTill) or the back-office page.
Imports System.Reflection

Public Class DialogsMonoTests
    Inherits PosTill

    <Fact>
    Public Sub Close_of_cash_transactions_returns_to_the_till()
        Dim usable As Boolean
        OnTill(100D, Sub(till)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_cash, Sub(f) Find(Of ToolStrip)(f, "ToolStrip2").Items("ToolStripButton3").PerformClick())
                         till.Run_Function(18)
                         usable = till.Enabled
                         ' A till left disabled does not close, and the test would not end.
                         till.Enabled = True
                     End Sub)
        Assert.True(usable)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' Find (function 2) on an unpaid take-away order of one line; button (of the finder) opens a
    ''' dialog of type T, whose exit act presses; whether the finder takes input again after it.
    ''' </summary>
    Private Function FinderAfter(Of T As Form)(button As String, act As Action(Of T)) As Boolean
        Dim usable As Boolean
        OnTill(100D, Sub(till)
                         Pos.Query("INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id) VALUES (101, N'Mint tea', N'Mint tea', 1);
                             INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, pos_shift_id, job_order_mode_id, job_order_amt, paid_status, emp_id, open_drawer_master_id, sys_pos_id, pos_job_order_type_id) VALUES (1, 1, 1, 1, 1, 4, 0, 1, 1, 1, 1);
                             INSERT INTO pos_job_order_tran (job_order_tran_id, job_order_id, item_master_id, item_master_en_name, item_master_ar_name, qty, unit_price, net_price, unit_master_id, branch_master_id, company_master_id, drawer_branch_master_id, printed) VALUES (1, 1, 101, N'Mint tea', N'Mint tea', 1, 4, 4, 1, 1, 1, 1, 1)")
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_retrive_orders AndAlso CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)),
                                  Sub(f)
                                      Dim finder = DirectCast(f, MelriLio.frm_retrive_orders)
                                      ' The mode bar's Take Away button, clicked.
                                      Dim bar = finder.Usr_functions1.pos_function_button1
                                      Dim cell = CType(bar.GetType().GetProperty("Items").GetValue(bar), IEnumerable).Cast(Of Object)().First(Function(i) i.Item_Data IsNot Nothing AndAlso CStr(i.Item_Data("job_order_mode_en_name")) = "Take Away")
                                      GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {New MouseEventArgs(MouseButtons.Left, 1, cell.Rec.X + 2, cell.Rec.Y + 2, 0)})
                                      finder.dg_orders.Rows(0).Selected = True
                                      WhenOpen(Function(g) TypeOf g Is T, Sub(g) act(DirectCast(g, T)))
                                      Find(Of Button)(finder, button).PerformClick()
                                      usable = finder.Enabled
                                      ' A finder left disabled does not close, and the test would not end.
                                      finder.Enabled = True
                                      finder.Close()
                                  End Sub)
                         till.Run_Function(2)
                     End Sub)
        Return usable
    End Function

    <Fact>
    Public Sub Exit_of_the_modify_screen_returns_to_the_order_finder()
        Assert.True(FinderAfter(Of MelriLio.frm_return_job_order)("Button1", Sub(g) g.Button1.PerformClick()))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Exit_of_the_split_screen_returns_to_the_order_finder()
        Assert.True(FinderAfter(Of MelriLio.frm_split_job_order)("Button6", Sub(g) g.btn_exit.PerformClick()))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Close_of_the_cash_pay_types_page_returns_to_the_screen_under_it()
        ' Shown as frm_backoffice shows a page: its form by sys_pages.form_name, as a dialog.
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = N'frm_pay_master'").Rows(0)(0)
        Dim page = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), Form)
        WhenOpen(Function(f) f Is page, Sub(f) Find(Of ToolStrip)(f, "ToolStrip2").Items("ToolStripButton3").PerformClick())
        page.ShowDialog()
        Dim usable = Pos.Main.Enabled
        Pos.Main.Enabled = True
        Assert.True(usable)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>Types this amount in the Cash row of a drawer dialog's payment-types grid, as a cashier does; whether the grid was on screen.</summary>
    Private Shared Function TypeCash(f As Form, amount As String) As Boolean
        Dim grid = Find(Of DataGridView)(f, "dg_payment_types")
        Dim shown = grid.Visible
        grid.CurrentCell = PaymentRow(f, "Cash").Cells("payment_type_qty")
        grid.BeginEdit(True)
        If grid.EditingControl IsNot Nothing Then grid.EditingControl.Text = amount
        grid.EndEdit()
        Return shown
    End Function

    <Fact>
    Public Sub Open_cash_takes_the_amount_typed_in_the_payment_types_grid()
        Dim shown As Boolean
        OnTill(100D, Sub(till)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_open_drawer AndAlso Loaded(f),
                                  Sub(f)
                                      shown = TypeCash(f, "120")
                                      Find(Of Button)(f, "Button3").PerformClick()
                                      f.Close()
                                  End Sub)
                         till.Run_Function(8)
                     End Sub)
        Assert.True(shown)
        Assert.Equal(120D, CDec(Pos.Query("SELECT payment_type_qty FROM pos_open_drawer_details_payment_type WHERE branch_payment_type_id = 1 AND drawer_type = 'o'").Rows(0)(0)))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Close_shift_takes_the_declared_cash_typed_in_the_payment_types_grid()
        Dim shown As Boolean
        ' After the close the main screen asks for a login.
        LoginAfterClose()
        OnTill(100D, Sub(till)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_close_xreport AndAlso Find(Of Label)(f, "lbl_drawer_id").Text = "1",
                                  Sub(f) Find(Of Button)(f, "btn_ok").PerformClick())
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_closing_drawer AndAlso Loaded(f),
                                  Sub(f)
                                      shown = TypeCash(f, "95")
                                      Find(Of Button)(f, "Button2").PerformClick()
                                  End Sub)
                         till.Run_Function(19)
                     End Sub)
        Assert.True(shown)
        Assert.Equal(95D, CDec(Pos.Query("SELECT declare_cash FROM pos_drawer_summary WHERE open_drawer_master_id = 1").Rows(0)(0)))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>A real mouse click (xdotool) at this point of the screen.</summary>
    Private Shared Sub Click(at As Drawing.Point)
        Process.Start("xdotool", $"mousemove {at.X} {at.Y} click 1").WaitForExit(10000)
    End Sub

    <Fact>
    Public Sub The_balance_box_after_a_payment_closes_on_a_click_and_on_its_timer_and_the_till_takes_clicks_again()
        Pos.Query("INSERT INTO sys_pos_parameter_value (sys_pos_id, branch_master_id, company_master_id, sys_parameter_id, value) VALUES (1, 1, 1, 27, N'1');
            INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id, tax_group_id, vat_mode) VALUES (101, N'Falafel wrap', N'Falafel wrap', 1, 0, 0);
            INSERT INTO inv_barcode_master (barcode_master_id, item_master_id, barcode, barcode_name, unit_master_id, factor) VALUES (1, 101, N'6001', N'', 1, 1);
            INSERT INTO inv_item_price_list (item_master_id, barcode_master_id, price_list_master_id, barcode, unit_master_id, factor, sales_price, net_price) VALUES (101, 1, 1, N'6001', 1, 1, 7.7, 7.7)")
        Dim shown As New List(Of String), done As New List(Of Boolean), reached As Boolean
        OnTill(100D, Sub(till)
                         For Each byTimer In {False, True}
                             ' A 7.700 bill, paid 10 (Save).
                             till.txt_barcode.Text = "6001"
                             till.Button26.PerformClick()
                             WhenOpen(Function(f) TypeOf f Is MelriLio.frm_pos_job_payment AndAlso CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)),
                                      Sub(f)
                                          Find(Of TextBox)(f, "txt_collect").Text = "10"
                                          Find(Of Button)(f, "btn_save").PerformClick()
                                      End Sub)
                             till.Run_Function(7)
                             Dim box = Application.OpenForms.OfType(Of MelriLio.frm_payment_balance)().Single()
                             shown.Add(box.txt_total_bill.Text & " " & box.txt_paid.Text & " " & box.txt_balance_due.Text)
                             If byTimer Then
                                 ' Its 50 s, made short; then a click where the box was goes to the till under it.
                                 Dim middle = box.PointToScreen(New Drawing.Point(box.ClientSize.Width \ 2, box.ClientSize.Height \ 2))
                                 box.Timer1.Interval = 500
                                 done.Add(WaitFor(Function() box.IsDisposed))
                                 Dim c As Control = till
                                 Do While c.GetChildAtPoint(c.PointToClient(middle)) IsNot Nothing
                                     c = c.GetChildAtPoint(c.PointToClient(middle))
                                 Loop
                                 AddHandler c.MouseDown, Sub() reached = True
                                 Click(middle)
                                 done.Add(WaitFor(Function() reached))
                             Else
                                 ' A click on its "Total Bill" label.
                                 Click(box.Label1.PointToScreen(New Drawing.Point(10, 10)))
                                 done.Add(WaitFor(Function() box.IsDisposed))
                             End If
                         Next
                     End Sub)
        Assert.Equal({"7.700 10.000 2.300", "7.700 10.000 2.300"}, shown)
        Assert.Equal({True, True, True}, done)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Finder_Select_with_no_row_found_stays_open_and_a_row_found_after_it_is_picked()
        Pos.Query("INSERT INTO sl_customer_master (customer_id, customer_name_en) VALUES (N'7', N'Sara')")
        ' As the cash transactions screen looks for a customer.
        Dim p As New MelriLio.pop_find
        p.Find("select customer_id,customer_name_en", "sl_customer_master", "", "", 1, {"customer_id", "customer_name_en"})
        ' Select is clicked through its Click event: under Mono it reports CanSelect False in this dialog.
        Dim pick = Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p.btn_select, {EventArgs.Empty})
        Dim stayed As Boolean
        WhenOpen(Function(f) f Is p,
                 Sub(f)
                     p.TXTFIND.Text = "Nobody"
                     pick()
                     stayed = p.DialogResult = DialogResult.None
                     p.TXTFIND.Text = ""
                     p.DataGridView1.CurrentCell = p.DataGridView1.Rows(0).Cells("customer_name_en")
                     pick()
                 End Sub)
        Dim result = p.ShowDialog()

        Assert.True(stayed)
        Assert.Equal(DialogResult.OK, result)
        Assert.Equal("Sara", p.DataGridRow?.Cells("customer_name_en").Value)
        Assert.Empty(Messages)
    End Sub
End Class
