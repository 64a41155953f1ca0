' Shows the status history of one job order at one branch, with the time spent between consecutive
' statuses. The caller sets job_order_id and branch_master_id before the form loads. The load
' handler runs a two-query batch, merges both results into one table, binds it to the grid sorted
' by time, then walks the rows to fill the elapsed-time column and the driver name.
Imports System.Data.SqlClient
Public Class frm_order_status
    Public job_order_id As Integer
    Public branch_master_id As Integer
    Private Sub frm_order_status_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Application.DoEvents()
            Dim con As SqlConnection = conn.Get_Connection
            ' The second query adds a 'Getting Order' row stamped with the order master's time.
            ' The driver subquery returns a name only on detail rows whose status id is 5; on all
            ' other rows it is null.
            Dim sql_str = "SELECT  dbo.sys_call_centre_order_status_master.job_order_status_name, dbo.sys_call_centre_order_status_details.job_order_id, dbo.sys_call_centre_order_status_details.branch_master_id, dbo.sys_call_centre_order_status_details.status_time,'' as Process,(select emp_name  from hr_employee_master  where hr_employee_master.emp_id = sys_call_centre_order_status_details.emp_id and sys_call_centre_order_status_details.job_order_status_id=5 ) as driver FROM  dbo.sys_call_centre_order_status_details INNER JOIN dbo.sys_call_centre_order_status_master ON dbo.sys_call_centre_order_status_details.job_order_status_id = dbo.sys_call_centre_order_status_master.job_order_status_id where  job_order_id=@job_order_id and branch_master_id=@branch_master_id ;select 'Getting Order' as job_order_status_name,@job_order_id as job_order_id,@branch_master_id as branch_master_id,stamp as status_time,'' as Process from pos_job_order_master where job_order_id=@job_order_id and branch_master_id=@branch_master_id"
            Dim sql_cmd As New SqlCommand(sql_str, con)
            sql_cmd.CommandType = CommandType.Text
            sql_cmd.Parameters.Add("@job_order_id", job_order_id)
            sql_cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim sql_da As New SqlDataAdapter(sql_cmd)
            Dim dts As New DataSet
            Try
                ' The adapter names the first result set "order_status" and the second
                ' "order_status1", so Tables(0) and Tables(1) below depend on this batch order.
                sql_da.Fill(dts, "order_status")
            Finally
            If IsNothing(con) = False Then
                If con.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    con.Close()

                End If
                con.Dispose()

            End If
            sql_cmd.Dispose()
            sql_da.Dispose()
            End Try
            ' The second table has no driver column, so its merged rows get a null driver. If the
            ' order master has no matching row, nothing is added.
            dts.Tables(0).Merge(dts.Tables(1), True)
            Me.DataGridView1.DataSource = dts
            Me.DataGridView1.DataMember = "order_status"
            ' Sorting comes first because each row's Process value is measured from the row
            ' displayed above it.
            DataGridView1.Sort(DataGridView1.Columns("status_time"), System.ComponentModel.ListSortDirection.Ascending)
            Me.DataGridView1.Columns("job_order_id").Visible = False
            Me.DataGridView1.Columns("branch_master_id").Visible = False
            Me.DataGridView1.Columns("Process").DefaultCellStyle.Format = "HH:mm:ss"
            Me.DataGridView1.Columns("driver").Visible = False
            Dim dgr As DataGridViewRow
            For Each dgr In Me.DataGridView1.Rows
                Application.DoEvents()
                ' The loop never stops early, so the last row with a driver name sets the text
                ' box.
                If mymodule.IsNull(dgr.Cells("driver").Value, "").ToString <> "" Then
                    Me.txt_driver_name.Text = mymodule.IsNull(dgr.Cells("driver").Value, "")
                End If
                If dgr.Index = 0 Then
                    dgr.Cells("Process").Value = "00:00:00"
                Else
                    ' Example: the previous row at 10:00:00 and this row at 11:02:05 give i =
                    ' 3725, hours 1, minutes 2, seconds 5, shown as "01:02:05".
                    Dim i As Integer = CInt(DateDiff(DateInterval.Second, CDate(Me.DataGridView1.Rows(dgr.Index - 1).Cells("status_time").Value), CDate(dgr.Cells("status_time").Value)))
                    Dim hours As Integer = i \ 3600
                    Dim leftover_seconds As Integer = i Mod 3600
                    Dim minutes As Integer = leftover_seconds \ 60
                    leftover_seconds = leftover_seconds Mod 60
                    dgr.Cells("Process").Value = hours.ToString.PadLeft(2, "0") + ":" + minutes.ToString.PadLeft(2, "0") + ":" + leftover_seconds.ToString.PadLeft(2, "0")
                End If
            Next


        Catch ex As Exception
            ' A null status_time makes CDate throw, so that failure also ends up here.
            MsgBox(ex)
        End Try
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
End Class
