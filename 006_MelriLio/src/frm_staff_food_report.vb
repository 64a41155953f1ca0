''' <summary>
''' Shows staff food transactions for a date range in a grid, loaded by the
''' load_rpt_pos_staff_food_report stored procedure whenever either date picker changes. The shared
''' DataSet feeds both the grid and the Crystal report opened by Button1, so the report shows
''' whatever range was last loaded. Button2 opens a details form for the selected employee with the
''' same dates.
''' </summary>
Public Class frm_staff_food_report
    Dim dst_staff_food As New DataSet
    Sub load_staff_food()
        Try
            ' A new DataSet on each load replaces the earlier results instead of adding rows to
            ' the same table.
            dst_staff_food = New DataSet
            Dim cmd_staff_food As New SqlClient.SqlCommand("load_rpt_pos_staff_food_report", Connect)
            cmd_staff_food.CommandType = CommandType.StoredProcedure
            cmd_staff_food.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            cmd_staff_food.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            Dim adp_staff_food As New SqlClient.SqlDataAdapter(cmd_staff_food)
            adp_staff_food.Fill(dst_staff_food, "load_rpt_pos_staff_food_report")
            DataGridView1.DataSource = dst_staff_food
            DataGridView1.DataMember = "load_rpt_pos_staff_food_report"
            ' These column names must match what the stored procedure returns; a missing column
            ' throws, and the Catch below handles it.
            DataGridView1.Columns("tran_amt").HeaderText = "Trans. Amount"
            DataGridView1.Columns("net_amt").HeaderText = "Credit Employee"
            DataGridView1.Columns("tran_cost").HeaderText = "Trans. Cost"

        Catch ex As Exception
            MsgBox(ex, , MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dt_from_ValueChanged(sender As Object, e As EventArgs) Handles dt_from.ValueChanged, dt_to.ValueChanged
        load_staff_food()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim _frm As New frm_report_viewer(Nothing)
        Dim _rpt As New rpt_pos_staff_food_report
        _rpt.SetDataSource(dst_staff_food)
        _rpt.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
        _rpt.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
        _frm.CrystalReportViewer1.ReportSource = _rpt
        _frm.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' If no row is selected, the button does nothing.
        If Not IsNothing(DataGridView1.CurrentRow) Then
            Dim form As New frm_staff_food_details
            form.txt_emp_id.Text = DataGridView1.CurrentRow.Cells("emp_id").Value
            form.txt_employee_name.Text = DataGridView1.CurrentRow.Cells("emp_name").Value
            ' The dates use the same format as the grid query, so the details cover the same
            ' range.
            form.fromdate = Format(dt_from.Value, date_frmt)
            form.todate = Format(dt_to.Value, date_frmt)
            form.load_staff_food_details()
            form.Show()
        End If
    End Sub

End Class
