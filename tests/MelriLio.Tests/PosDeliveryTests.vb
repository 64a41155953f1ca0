' The POS screen's delivery and call-centre jobs, driven from frm_pos's function buttons as a cashier
' would: Delivery (function 11, frm_driver_managment) and Call Centre (10, frm_call_centre_information).
Public Class PosDeliveryTests
    Inherits PosTill

    ''' <summary>As the back office keeps them: a driver (position 5, the branch's driver position, parameter 31) and the delivery order mode (2) in the delivery list (parameter 32).</summary>
    Private Sub Drivers()
        Pos.Query("INSERT INTO hr_employee_master (emp_id, emp_name, active, hr_emp_position_master_id) VALUES (2, N'Driver Dan', 1, 5)")
        Pos.Query("INSERT INTO sys_parameter_value (company_master_id, branch_master_id, sys_parameter_id, value) VALUES (1, 1, 31, N'5'), (1, 1, 32, N'2')")
    End Sub

    ''' <summary>An unpaid delivery order as the till saves it.</summary>
    Private Sub DeliveryOrder(id As Integer, amount As Decimal)
        Pos.Query("INSERT INTO pos_job_order_master (job_order_id, branch_master_id, company_master_id, job_order_ref, pos_shift_id, job_order_mode_id, job_order_amt, paid_status, emp_id, stamp, open_drawer_master_id, pos_job_order_type_id) VALUES (@p0, 1, 1, @p1, 1, 2, @p2, 0, 1, getdate(), 1, 1)", id, "D-" & id, amount)
    End Sub

    <Fact>
    Public Sub Delivery_gives_an_order_to_a_driver_and_marks_it_on_the_way()
        Drivers()
        Dim waiting As New List(Of String), with_driver As New List(Of String)
        OnTill(100D, Sub(till)
                         DeliveryOrder(1, 12.5D)
                         WhenOpen(Function(f) TypeOf f Is MelriLio.frm_driver_managment AndAlso Find(Of DataGridView)(f, "DataGridView2").Rows.Count > 0,
                                  Sub(f)
                                      Dim orders = Find(Of DataGridView)(f, "DataGridView2")
                                      waiting.AddRange(orders.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("job_order_ref").Value)))
                                      WhenOpen(Function(d) TypeOf d Is MelriLio.frm_select_driver AndAlso Find(Of ListView)(d, "ListView1").Items.Count > 0,
                                               Sub(d)
                                                   Find(Of ListView)(d, "ListView1").Items(0).Selected = True
                                                   Find(Of Button)(d, "btn_ok").PerformClick()
                                               End Sub)
                                      DirectCast(f, MelriLio.frm_driver_managment).btn_select_driver.PerformClick()
                                      ' The cashier ticks the order and adds it to the driver.
                                      orders.CurrentCell = orders.Rows(0).Cells("select")
                                      Find(Of Button)(f, "Button1").PerformClick()
                                      with_driver.AddRange(Find(Of DataGridView)(f, "DataGridView1").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("job_order_id").Value)))
                                      f.Close()
                                  End Sub)
                         till.Run_Function(11)
                     End Sub)

        Assert.Empty(Messages)
        Assert.Equal({"D-1"}, waiting)
        Assert.Equal({"1"}, with_driver)
        Dim given = Pos.Query("SELECT emp_id, job_order_id, pos_shift_id FROM pos_delivery_master_orders").Rows.Cast(Of DataRow).Single()
        Assert.Equal({2, 1, 1}, given.ItemArray.Select(Function(v) CInt(v)).ToArray())
        ' The order's call-centre status: 5, on the way, with its driver.
        Dim status = Pos.Query("SELECT job_order_status_id, emp_id FROM sys_call_centre_order_status_details WHERE job_order_id = 1").Rows.Cast(Of DataRow).Single()
        Assert.Equal({5, 2}, status.ItemArray.Select(Function(v) CInt(v)).ToArray())
    End Sub
End Class
