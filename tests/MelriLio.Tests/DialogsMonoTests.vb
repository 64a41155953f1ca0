' Dialogs of the till and the back office that stopped under Mono's WinForms (issue 25): a modal
' dialog that ended with Dispose() (its loop never ended: the screen under it stayed disabled), the
' drawer dialogs' hidden amounts grid, the items screen's Save and the recipe's second ingredient.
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
                         Pos.Query("INSERT INTO inv_unit_master (unit_master_id, unit_master_en_name, unit_master_ar_name) VALUES (1, N'Piece', N'Piece');
                             INSERT INTO inv_item_master (item_master_id, item_master_en_name, item_master_ar_name, unit_master_id) VALUES (101, N'Mint tea', N'Mint tea', 1);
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
        WhenOpen(Function(f) TypeOf f Is MelriLio.frm_privilage_login,
                 Sub(f)
                     Find(Of TextBox)(f, "txt_pass").Text = PosBehindLicence.Password
                     Find(Of Button)(f, "btn_ok").PerformClick()
                 End Sub)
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
End Class
