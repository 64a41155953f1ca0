' The POS screen's drawer jobs, driven from frm_pos's function buttons as a cashier would, behind the
' licence check (PosBehindLicence): opening the till opens the day's shift and the cashier's drawer
' (frm_open_drawer), the opening cash later (function 8), the drawer kick (14), cash in and out
' (18) and closing the shift with its X report (19).
Public Class PosDrawerTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    Private ReadOnly Messages As New List(Of String)
    Private ReadOnly Watch As New Timer With {.Interval = 100}
    Private ReadOnly Spool As String = IO.Path.Combine(IO.Path.GetTempPath(), "pos-spool-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Every message box the jobs show is noted and closed.
        AddHandler Watch.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                           f.Close()
                                       ElseIf TypeOf f Is MelriLio.frmmessage Then
                                           Messages.Add(DirectCast(f, MelriLio.frmmessage).LinkLabel1.Text)
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        Watch.Start()
        ' Printouts go to the report stand-in's spool folder; the till's cashier printer is "Cashier".
        Environment.SetEnvironmentVariable("REPORT_SPOOL", Spool)
        Pos.Query("DELETE FROM sys_pos_parameter_value WHERE sys_pos_id = 1 AND sys_parameter_id = 17; INSERT INTO sys_pos_parameter_value (sys_pos_id, branch_master_id, company_master_id, sys_parameter_id, value) VALUES (1, 1, 1, 17, N'Cashier')")
        MelriLio.My.MyProject.Forms.frmsplash.get_sys_pos_parameter_value(1)
    End Sub

    ''' <summary>Opens the till from the main screen (the first time with this opening cash in the drawer); act runs on the till, which is closed after it.</summary>
    Private Sub OnTill(opening_cash As Decimal, act As Action(Of MelriLio.frm_pos))
        WhenOpen(Function(f) TypeOf f Is MelriLio.frm_open_drawer AndAlso Loaded(f),
                 Sub(f)
                     PaymentRow(f, "Cash").Cells("payment_type_qty").Value = opening_cash
                     Find(Of Button)(f, "Button3").PerformClick()
                 End Sub)
        ' The till has loaded once its please-wait box is hidden (or a message has stopped the load).
        WhenOpen(Function(f) TypeOf f Is MelriLio.frm_pos AndAlso (Messages.Count > 0 OrElse (DirectCast(f, MelriLio.frm_pos).frmwait IsNot Nothing AndAlso Not DirectCast(f, MelriLio.frm_pos).frmwait.Visible)),
                 Sub(f)
                     Try
                         act(DirectCast(f, MelriLio.frm_pos))
                     Finally
                         If Not f.IsDisposed Then f.Close()
                     End Try
                 End Sub)
        Pos.Main.btn_pos.PerformClick()
    End Sub

    ''' <summary>A drawer form has loaded once its payment types are listed.</summary>
    Private Shared Function Loaded(f As Form) As Boolean
        Return Find(Of DataGridView)(f, "dg_payment_types").Rows.Count > 0
    End Function

    Private Shared Function PaymentRow(f As Form, name As String) As DataGridViewRow
        Return Find(Of DataGridView)(f, "dg_payment_types").Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("branch_payment_type_en_name").Value) = name)
    End Function

    Private Function SpoolText(printer As String) As String
        Dim file = IO.Path.Combine(Spool, printer & ".txt")
        Dim until = Now.AddSeconds(10)
        Do Until IO.File.Exists(file) OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    <Fact>
    Public Sub Opening_the_till_opens_the_shift_and_a_drawer_with_its_opening_cash()
        Dim title As String = Nothing
        OnTill(150D, Sub(till) title = till.Text)

        Assert.Empty(Messages)
        Dim shift = Pos.Query("SELECT pos_shift_id, status FROM pos_shift_master").Rows.Cast(Of DataRow).Single()
        Assert.Equal({1, 1}, {CInt(shift(0)), CInt(shift(1))})
        Dim drawer = Pos.Query("SELECT open_drawer_master_id, pos_shift_id, emp_id, status FROM pos_open_drawer_master").Rows.Cast(Of DataRow).Single()
        Assert.Equal({1, 1, 1, 1}, drawer.ItemArray.Select(Function(v) CInt(v)).ToArray())
        Assert.Equal(150D, CDec(Pos.Query("SELECT payment_type_qty FROM pos_open_drawer_details_payment_type WHERE branch_payment_type_id = 1 AND drawer_type = 'o'").Rows(0)(0)))
        Assert.Contains("Drawer ID: 1", title)
    End Sub

    <Fact>
    Public Sub Open_cash_changes_the_opening_cash_and_prints_the_drawer_slip()
        OnTill(100D, Sub(till)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_open_drawer AndAlso Loaded(f),
                                  Sub(f)
                                      Assert.Equal("100.000", Find(Of TextBox)(f, "txt_payment_types").Text)
                                      PaymentRow(f, "Cash").Cells("payment_type_qty").Value = 120D
                                      Try
                                          Find(Of Button)(f, "Button1").PerformClick()
                                      Catch ex As Exception
                                          Messages.Add(ex.ToString())
                                      End Try
                                      f.Close()
                                  End Sub)
                         till.Run_Function(8)
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal(120D, CDec(Pos.Query("SELECT payment_type_qty FROM pos_open_drawer_details_payment_type WHERE branch_payment_type_id = 1 AND drawer_type = 'o'").Rows(0)(0)))
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM pos_open_drawer_master").Rows(0)(0))
        Dim slip = SpoolText("Cashier")
        Assert.Contains("rpt_open_drawer", slip)
        Assert.Contains("Administrator", slip)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Stop()
        For Each m In Messages : Console.WriteLine("MSG " & m) : Next
        Pos.Dispose()
        Try
            IO.Directory.Delete(Spool, True)
        Catch
        End Try
    End Sub
End Class
