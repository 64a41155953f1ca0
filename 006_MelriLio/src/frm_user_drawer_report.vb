''' <summary>
''' Builds a drawer listing filtered by open-time range and, optionally, by drawer and employee. Two
''' lookup buttons fill the filter text boxes from pop_find dialogs. The query button reads those
''' boxes and the date pickers, runs one parameterised query and shows the rows in a new
''' frm_browse_xreport window.
''' </summary>
Public Class frm_user_drawer_report

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim F As New pop_find
        ' Lists employees by name and ID; choosing a row fills both the ID and name boxes.
        F.Find("select emp_id ,emp_name ", "hr_employee_master", "", "", 0, New String() {"emp_name:Employee Name", "emp_id:ID"})
        If F.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_employee_id.Text = F.DataGridRow.Cells("emp_id").Value
            txt_employee_name.Text = F.DataGridRow.Cells("emp_name").Value
        Else
            ' On cancel the boxes keep their earlier values.
            Exit Sub
        End If
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim F As New pop_find
        ' Only the drawer ID is copied back; the Day ID column is shown only to help choose a row.
        F.Find("select open_drawer_master_id ,pos_shift_id ", "pos_open_drawer_master", "", "", 0, New String() {"open_drawer_master_id:Drawer ID", "pos_shift_id:Day ID"})
        If F.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_drawer_id.Text = F.DataGridRow.Cells("open_drawer_master_id").Value
        Else
            Exit Sub
        End If
    End Sub


    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Try
            Dim rpt As New rpt_closing_xreport
            Dim ds As New DataSet
            Dim str As String
            ' Appending the last moment of the day makes BETWEEN include the whole end date. For
            ' example, from and to on the same day covers that day from midnight to 23:59:59.
            Dim to_date As String = Format(dt_to.Value, date_frmt) & " 23:59:59.000"
            str = "SELECT pos_open_drawer_master.pos_shift_id, pos_open_drawer_master.open_drawer_master_id, pos_open_drawer_master.branch_master_id,
                      (SELECT emp_name
                       FROM      hr_employee_master
                       WHERE   (emp_id = pos_open_drawer_master.emp_id)) AS emp_name,
                      (SELECT branch_master_en_name
                       FROM      sys_branch_master
                       WHERE   (branch_master_id = pos_open_drawer_master.branch_master_id)) AS branch_master_en_name, sys_pos_master.sys_pos_name as POS_Name
FROM     pos_open_drawer_master INNER JOIN
                  sys_pos_master ON pos_open_drawer_master.sys_pos_id = sys_pos_master.sys_pos_id  where pos_open_drawer_master.open_time between CONVERT(datetime,@from_date) and  CONVERT(datetime,@to_date)
                  and (@open_drawer_master_id = '' or pos_open_drawer_master.open_drawer_master_id = @open_drawer_master_id)
                  and (@emp_id = '' or pos_open_drawer_master.emp_id = @emp_id)  order by  pos_open_drawer_master.branch_master_id,pos_open_drawer_master.open_drawer_master_id ;"

            Dim cmd As New SqlClient.SqlCommand(str, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@open_drawer_master_id", txt_drawer_id.Text)
            cmd.Parameters.AddWithValue("@emp_id", txt_employee_id.Text)
            cmd.Parameters.AddWithValue("@from_date", Format(dt_from.Value, date_frmt))
            cmd.Parameters.AddWithValue("@to_date", to_date)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "drawers")
            Dim f As New frm_browse_xreport
            f.Show()
            ' The grid's data is bound after the window is shown, to the table named "drawers" in
            ' Fill.
            f.DataGridView1.DataSource = ds
            f.DataGridView1.DataMember = "drawers"
        Catch ex As Exception
            ' Any failure in building, querying or showing is reported in a message box, and no
            ' window opens if Fill fails.
            MsgBox(ex)
        End Try
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub


End Class
