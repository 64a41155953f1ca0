' Issue 27, items 7-11: the customer screen's keypad for a missing block number. Each screen is opened as the program opens it: from the
' till (PosTill) or as frm_backoffice opens a page (by its sys_pages.form_name, from the POS
' assembly), behind the licence check.
Public Class PosMailSlipsTests
    Inherits PosTill

    ''' <summary>The page's form, created by its sys_pages.form_name as frm_backoffice creates it, and shown.</summary>
    Private Function Open(Of T As Form)() As T
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE form_name = @p0", GetType(T).Name).Rows(0)(0)
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), T)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Lets the modal loops, timers and threads run until cond holds (at most 30 s).</summary>
    Private Shared Sub WaitFor(cond As Func(Of Boolean))
        Dim t = Now.AddSeconds(30)
        While Not cond() AndAlso Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Runs act once on the first form of type T, once it has been shown (Load and Shown have run);
    ''' what act raises is kept as a message and the form closed, so that no modal loop is left waiting.
    ''' </summary>
    Private Sub OnShown(Of T As Form)(act As Action(Of T))
        WhenOpen(Function(f) TypeOf f Is T AndAlso CBool(GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)),
                 Sub(f)
                     Try
                         act(DirectCast(f, T))
                     Catch ex As Exception
                         Messages.Add(ex.GetBaseException().Message)
                         f.Close()
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub Customer_saved_without_a_block_number_asks_the_block_on_the_keypad()
        ' A delivery city, the branch's default (parameter 25), so that the screen can save.
        Pos.Query("INSERT INTO sys_city_master (city_id, city_en_name, city_ar_name, branch_master_id, srv_amount, srv_percentage) VALUES (1, N'Manama', N'Manama', 1, 0, 0); INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 25, N'1')")
        MelriLio.My.MyProject.Forms.frmsplash.get_company_sys_parameter_value(1, 1)
        MelriLio.My.MyProject.Forms.frmsplash.load_cities_master()
        Dim block As String = Nothing, title As String = Nothing
        OnTill(100D, Sub(till)
                         OnShown(Of MelriLio.frm_pos_customer_master)(
                                  Sub(c)
                                      OnShown(Of MelriLio.frm_qty)(
                                               Sub(q)
                                                   q.TextBox1.Text = "512"
                                                   Find(Of Button)(q, "btn_ok").PerformClick()
                                               End Sub)
                                      c.txt_mobile.Text = "39887766"
                                      c.btn_delivery.PerformClick()
                                      block = c.txt_block.Text
                                      title = c.Text
                                      c.Close()
                                  End Sub)
                         ' The order-mode dialog's Delivery button opens the customer screen.
                         OnShown(Of MelriLio.frm_select_job_order_mode)(
                                  Sub(f)
                                      Dim modes = Find(Of MelriLio.pos_function_button)(f, "pos_function_button1")
                                      Dim items = CType(modes.GetType().GetProperty("Items").GetValue(modes), IEnumerable).Cast(Of Object)()
                                      Dim r As Drawing.Rectangle = items.First(Function(i) i.Item_Data IsNot Nothing AndAlso CStr(i.Item_Data("job_order_mode_en_name")) = "Delivery").Rec
                                      GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(modes, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0)})
                                      f.Close()
                                  End Sub)
                         till.btn_job_order_mode.PerformClick()
                     End Sub)
        Assert.Equal({"can not save information without block no ,please enter block no!"}, Messages)
        Assert.Equal("512", block)
        Assert.NotEqual("512", title)
    End Sub
End Class
