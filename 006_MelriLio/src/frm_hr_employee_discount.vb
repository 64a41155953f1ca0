''' <summary>
''' Maintains a per-employee POS discount list held in the hr_employee_pos_discount table and shown
''' in DataGridView1. The grid is filled through the load_hr_employee_pos_discount stored procedure.
''' Every add or change goes through update_hr_employee_pos_discount, which is also called for
''' employees not yet on the list, so it serves to create rows as well as edit them. Each button
''' action ends by reloading the whole grid, while a cell edit saves its row without a reload. All
''' commands run on the shared Connect connection.
''' </summary>
Public Class frm_hr_employee_discount
    Sub load_hr_employee_pos_discount()
        Try

            Dim ds As New DataSet
            Dim sql As String = "load_hr_employee_pos_discount"

            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(cmd)

            ' The table name given to Fill must match the DataMember set below for the grid to
            ' find the table.
            da.Fill(ds, "load_hr_employee_pos_discount")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "load_hr_employee_pos_discount"
            ' emp_id and emp_name are locked and greyed so that only the discount columns can be
            ' edited; the row's emp_id is the key sent when an edited row is saved.
            DataGridView1.Columns("emp_id").ReadOnly = True
            DataGridView1.Columns("emp_id").DefaultCellStyle.BackColor = Color.LightGray
            DataGridView1.Columns("emp_name").ReadOnly = True
            DataGridView1.Columns("emp_name").DefaultCellStyle.BackColor = Color.LightGray

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Sub update_hr_employee_pos_discount(ByVal emp_id As Object, disc_amt As Object, disc_per As Object, max_amt As Object)
        Try

            Dim sql As String = "update_hr_employee_pos_discount"

            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            ' AddWithValue takes each SQL type from the runtime value, so the literal 0 passed by
            ' the add buttons goes as an integer.
            cmd.Parameters.AddWithValue("@emp_id", emp_id)
            cmd.Parameters.AddWithValue("@disc_amt", disc_amt)
            cmd.Parameters.AddWithValue("@disc_per", disc_per)
            cmd.Parameters.AddWithValue("@max_amt", max_amt)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try
    End Sub
    Function check_added(emp_id As Integer) As Boolean
        ' Scans the rows currently bound to the grid rather than the table, so the answer is only
        ' as fresh as the last reload.
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells("emp_id").Value = emp_id Then

                Return True
            End If
        Next
        Return False
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim pop As New pop_find
        pop.Find("select emp_id ,emp_name ", "hr_employee_master", "", "", 0, {"emp_name:Employee Name", "emp_id:ID"})
        If pop.ShowDialog = DialogResult.OK Then
            Dim emp_id As Integer = pop.DataGridRow.Cells("emp_id").Value
            ' Both branches write zero amounts; the prompt only guards against overwriting a
            ' discount the employee already has.
            If check_added(emp_id) = False Then
                update_hr_employee_pos_discount(emp_id, 0, 0, 0)

            Else
                If MsgBox("This employee name '" & pop.DataGridRow.Cells("emp_name").Value & "' already added before ,are you sure you want to update his discount to 0 value ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
                    update_hr_employee_pos_discount(emp_id, 0, 0, 0)
                End If
            End If
            ' Reloads even when the user declines the prompt.
            load_hr_employee_pos_discount()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            If DataGridView1.SelectedRows.Count > 0 Then

                If MsgBox("are you sure you want to remove selectd employee from discount list ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then

                    Dim cmd As New SqlClient.SqlCommand("delete hr_employee_pos_discount where emp_id=@emp_id", Connect)

                    cmd.CommandType = CommandType.Text
                    ' Only the first selected row is deleted, even when several rows are selected.
                    cmd.Parameters.AddWithValue("@emp_id", DataGridView1.SelectedRows(0).Cells("emp_id").Value)
                    cmd.ExecuteNonQuery()
                    load_hr_employee_pos_discount()

                End If

            End If

        Catch ex As Exception

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub frm_hr_employee_discount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_hr_employee_pos_discount()

    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' With On Error Resume Next, an error on any line moves execution to the next line instead
        ' of leaving the handler.
        On Error Resume Next

        Dim disc_amt As Decimal = IsNull(DataGridView1.Rows(e.RowIndex).Cells("disc_amt").Value, "")
        Dim disc_per As Decimal = IsNull(DataGridView1.Rows(e.RowIndex).Cells("disc_per").Value, "")
        Dim max_amt As Decimal = IsNull(DataGridView1.Rows(e.RowIndex).Cells("max_amt").Value, "")

        ' The whole row is saved, not just the edited cell, so each edit rewrites all three
        ' discount values for that employee.
        update_hr_employee_pos_discount(DataGridView1.Rows(e.RowIndex).Cells("emp_id").Value, disc_amt, disc_per, max_amt)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Only employees without a discount row are selected, so existing discounts are not reset
        ' to zero.
        Dim emp_sql As String = "select * from hr_employee_master where emp_id not in (select emp_id from hr_employee_pos_discount)"
        Dim cmd As New SqlClient.SqlCommand(emp_sql, Connect)
        cmd.CommandType = CommandType.Text
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter(cmd)

        da.Fill(ds, "hr_employee_master")
        For Each row As DataRow In ds.Tables(0).Rows
            ' One stored-procedure call is made per employee, and the grid is reloaded once after
            ' the loop.
            update_hr_employee_pos_discount(row("emp_id"), 0, 0, 0)
        Next
        load_hr_employee_pos_discount()

    End Sub
End Class
