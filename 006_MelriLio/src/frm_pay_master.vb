' Edits the pos_cash_master payment-type table through a grid and a set of editor fields. On load,
' the grid is filled first, then the assign-to combo. A double-click copies the selected grid row
' into the fields. The update button saves those fields as one SQL batch, and the delete button
' removes the row whose id is in txt_code. After a successful write, the fields are cleared and
' the grid is reloaded. Each method gets its connection from Connect, then closes and disposes it
' in a Finally block.
Imports System.Data.SqlClient

Public Class frm_pay_master

    Sub load_assign_to()
        Try
            Dim DS As New DataSet, sql_data As String
            ' Rows come back sorted by assign_to, so the combo lists them in that order, with the
            ' extra row added below at the end.
            sql_data = "select * from sys_assign_to_master order by assign_to"
            Dim CMD As New SqlClient.SqlCommand(sql_data, Connect)

            CMD.CommandType = CommandType.Text
            Dim sqladap As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(CMD)
            Try
                sqladap.Fill(DS, "sys_assign_to_master")
            Finally
                CMD.Connection.Close()
                CMD.Connection.Dispose()
                CMD.Dispose()
                sqladap.Dispose()
            End Try
            ' A row with value "0" and text "None" is appended after the fill, giving the combo a
            ' no-assignee choice that the database query does not return.
            Dim r As DataRow = DS.Tables(0).Rows.Add()
            r.Item("assign_to") = "0"
            r.Item("assign_to_name") = "None"
            ' AcceptChanges marks the added row as Unchanged, so the table holds no pending edits.
            DS.AcceptChanges()
            cmb_assign.DataSource = DS.Tables(0)
            cmb_assign.ValueMember = "assign_to"
            cmb_assign.DisplayMember = "assign_to_name"
        Catch ex As Exception
            ' The whole exception object is shown here, where the other handlers show only its
            ' Message.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub frm_pay_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_pos_cash_master()
        load_assign_to()

    End Sub


    Sub load_pos_cash_master()
        Try
            Dim con As SqlClient.SqlConnection = Connect
            Dim CMD As New SqlClient.SqlCommand("select * from pos_cash_master", con)
            Dim sqladap As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(CMD)
            Dim DS As New DataSet
            Try
                ' The grid binds by the table name given here, so the DataMember on the next lines
                ' must match it.
                sqladap.Fill(DS, "pos_cash_master")
                DataGridView1.DataSource = DS
                DataGridView1.DataMember = "pos_cash_master"
                ' This line needs the query to return a pay_id column. The id is hidden in the
                ' grid but is still read from the cells on double-click.
                DataGridView1.Columns("pay_id").Visible = False
            Finally
                ' ClearAllPools empties every SqlClient connection pool in the process, not just
                ' the pool for this connection.
                SqlClient.SqlConnection.ClearAllPools()
                con.Close()
                con.Dispose()
                CMD.Dispose()
                sqladap.Dispose()
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Sub
    Sub clearall()
        txt_code.Text = ""
        txt_descr.Text = ""
        txt_en_name.Text = ""
        txt_ar_name.Text = ""
        ' Resetting to index 0 requires the pay-type combo to hold at least one item.
        cmb_paytype.SelectedIndex = 0
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.DoubleClick
        ' With On Error Resume Next, a failing line is skipped. For example, a missing cell leaves
        ' its field unchanged while the rest are still filled.
        On Error Resume Next
        If DataGridView1.SelectedRows.Count > 0 Then
            Dim row As DataGridViewRow = DataGridView1.SelectedRows(0)
            txt_code.Text = row.Cells("pay_id").Value
            txt_descr.Text = IsNull(row.Cells("descr").Value, "")
            txt_en_name.Text = IsNull(row.Cells("pay_en_name").Value, "")
            txt_ar_name.Text = IsNull(row.Cells("pay_ar_name").Value, "")
            ' "Cash Out" is the fallback passed to IsNull for pay_type.
            cmb_paytype.Text = IsNull(row.Cells("pay_type").Value, "Cash Out")

        End If

    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        clearall()
        load_pos_cash_master()

    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        Dim sqlstr As String
        Try
            ' @counter is 1 when the typed pay_id already exists, and 0 otherwise.
            sqlstr = sqlstr & "declare @counter int ;set @counter = (select count(pay_id) from pos_cash_master where pay_id=@pay_id);"
            ' The next id is the maximum plus one. For example, if the highest pay_id is 7, a new
            ' row gets 8. An empty table gives isnull(null,0)+1 = 1.
            sqlstr = sqlstr & "declare @new_pay_id int ; set @new_pay_id = (select isnull(max(pay_id),0)+1 from pos_cash_master);"
            ' When no row matches, a row is inserted under @new_pay_id, so any id typed into
            ' txt_code is not used for the new row.
            sqlstr = sqlstr & "if @counter = 0  begin " &
                        "  insert into pos_cash_master (assign_to,pay_id, pay_en_name, pay_ar_name, descr, pay_type) values " &
                        " (@assign_to,@new_pay_id, @pay_en_name, @pay_ar_name, @descr, @pay_type) " &
                        " end; "
            sqlstr = sqlstr & "if @counter > 0 begin" &
                        "   update pos_cash_master set assign_to=@assign_to,pay_en_name=@pay_en_name, pay_ar_name=@pay_ar_name, descr=@descr, pay_type=@pay_type " &
                        " where pay_id=@pay_id " &
                            " end ;"

            Dim con As SqlConnection = Connect
            Dim cmd As New SqlCommand(sqlstr, con)
            cmd.Parameters.Add("@pay_id", IsNull(txt_code.Text, 0))
            cmd.Parameters.Add("@pay_en_name", txt_en_name.Text)
            cmd.Parameters.Add("@pay_ar_name", txt_ar_name.Text)
            cmd.Parameters.Add("@descr", txt_descr.Text)
            cmd.Parameters.Add("@pay_type", cmb_paytype.Text)
            ' The value 0 comes from the "None" row added in load_assign_to.
            cmd.Parameters.Add("@assign_to", cmb_assign.SelectedValue)
            Try
                cmd.ExecuteNonQuery()
            Finally
                SqlClient.SqlConnection.ClearAllPools()
                con.Close()
                con.Dispose()
                cmd.Dispose()
            End Try
            ' This runs only if ExecuteNonQuery did not throw. An exception runs the Finally block
            ' and then jumps to the outer Catch.
            MsgBox("Successfully Update Record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            clearall()
            load_pos_cash_master()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        ' Despite the handler's name, this handler asks for confirmation and then deletes the row.
        If MsgBox("Are you sure you want to delete select pay type?", MsgBoxStyle.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim SqlStr As String
            SqlStr = "delete pos_cash_master  where pay_id=@pay_id ;"
            Dim con As SqlConnection = Connect
            Dim cmd As New SqlCommand(SqlStr, con)
            cmd.Parameters.Add("@pay_id", (txt_code.Text))
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                ' Exit Sub still runs the Finally cleanup, but it skips clearing the fields and
                ' reloading the grid.
                Exit Sub
            Finally
                SqlClient.SqlConnection.ClearAllPools()
                con.Close()
                con.Dispose()
                cmd.Dispose()
            End Try
            clearall()
            load_pos_cash_master()

        End If

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub

End Class
