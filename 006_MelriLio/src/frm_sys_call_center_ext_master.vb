' Shows the rows of the sys_call_centre_devices table in a grid and lets the user edit, save and
' delete one device at a time. Double-clicking a grid row copies its cells into the edit controls
' and stores its key in call_centre_device_id. The save and delete routines send that key to the
' database, and Clear_form resets it to 0. After a save or delete, the grid is reloaded so it
' reflects the table.
Imports System.Data.SqlClient

Public Class frm_sys_call_center_ext_master

    ''' <summary>
    ''' Key of the device loaded by the last double-click. It is 0 after Clear_form and before any
    ''' row is picked, and update and delete act on whatever value it holds.
    ''' </summary>
    Private call_centre_device_id As Integer

    'SQL "sys_call_centre_devices"
    Function load_sys_call_centre_devices()
        Try
            ' Rows go into a disconnected DataSet, so the grid stays bound after the connection is
            ' disposed in the Finally block.
            Dim SQL_Connection As SqlConnection = conn.Get_Connection()
            Dim SQL_statement As String = "select * from sys_call_centre_devices"
            Dim Sql_Command As New SqlCommand(SQL_statement, SQL_Connection)
            Sql_Command.CommandType = CommandType.Text
            Dim SQL_adapter As New SqlDataAdapter(Sql_Command)
            Dim SQL_dataset As New DataSet
            Try
                ' Fill opens a closed connection itself and closes it again. An already open
                ' connection stays open for the Finally block to close.
                SQL_adapter.Fill(SQL_dataset, "sys_call_centre_devices")
            Finally
                If Not IsNothing(SQL_Connection) Then
                    If SQL_Connection.State = ConnectionState.Open Then
                        ' ClearAllPools empties every connection pool in the process, not only the
                        ' one this connection came from.
                        SqlConnection.ClearAllPools()
                        SQL_Connection.Close()
                    End If
                    SQL_Connection.Dispose()
                End If
                Sql_Command.Dispose()
            End Try
            DataGridView1.DataSource = SQL_dataset
            DataGridView1.DataMember = "sys_call_centre_devices"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Sub update_sys_call_centre_devices()
        Try
            Dim SQL_Connection As SqlConnection = conn.Get_Connection()
            Dim SQL_statement As String = "update_sys_call_centre_devices"
            Dim Sql_Command As New SqlCommand(SQL_statement, SQL_Connection)
            Sql_Command.CommandType = CommandType.StoredProcedure
            ' Each value is boxed, so this Add overload takes it as the parameter value and infers
            ' the SQL type from the .NET type.
            Sql_Command.Parameters.Add("@call_centre_device_id", CObj(call_centre_device_id))
            Sql_Command.Parameters.Add("@device_name", CObj(txt_ext_name.Text))
            ' The CheckState enum is sent, so the parameter gets its numeric value: 0 unchecked, 1
            ' checked, 2 indeterminate.
            Sql_Command.Parameters.Add("@force_register", CObj(chk_force.CheckState))
            Sql_Command.Parameters.Add("@display_name", CObj(txt_display_name.Text))
            Sql_Command.Parameters.Add("@user_name", CObj(txt_user_name.Text))
            Sql_Command.Parameters.Add("@register_name", CObj(txt_register_name.Text))
            Sql_Command.Parameters.Add("@register_pass", CObj(txt_register_pass.Text))
            Sql_Command.Parameters.Add("@domain_name", CObj(txt_domain.Text))
            ' Port and call code are sent as the raw text of their boxes and are not converted to
            ' numbers here.
            Sql_Command.Parameters.Add("@domain_port", CObj(txt_domain_port.Text))
            Sql_Command.Parameters.Add("@call_code", CObj(txt_call_code.Text))
            ' ExecuteNonQuery needs an open connection. The dispose steps below run even if it
            ' throws.
            Try
                Sql_Command.ExecuteNonQuery()
            Finally
                If Not IsNothing(SQL_Connection) Then
                    If SQL_Connection.State = ConnectionState.Open Then
                        SqlConnection.ClearAllPools()
                        SQL_Connection.Close()
                    End If
                    SQL_Connection.Dispose()
                End If
                Sql_Command.Dispose()
            End Try
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub frm_sys_call_center_ext_master_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            load_sys_call_centre_devices()
        End If
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        ' SelectedRows is filled only when whole rows are selected, so a double-click with only
        ' cells selected loads nothing.
        If DataGridView1.SelectedRows.Count > 0 Then
            Dim dr As DataGridViewRow = DataGridView1.SelectedRows(0)
            call_centre_device_id = dr.Cells("call_centre_device_id").Value
            txt_ext_name.Text = IsNull(dr.Cells("device_name").Value, "")
            txt_display_name.Text = IsNull(dr.Cells("display_name").Value, "")
            txt_user_name.Text = IsNull(dr.Cells("user_name").Value, "")
            chk_force.Checked = IsNull(dr.Cells("force_register").Value, 1)
            txt_register_name.Text = IsNull(dr.Cells("register_name").Value, "")
            txt_register_pass.Text = IsNull(dr.Cells("register_pass").Value, "")
            txt_domain.Text = IsNull(dr.Cells("domain_name").Value, "")
            txt_domain_port.Text = IsNull(dr.Cells("domain_port").Value, 0)
            txt_call_code.Text = IsNull(dr.Cells("call_code").Value, 0)
        End If
    End Sub

    Sub Clear_form()
        call_centre_device_id = 0
        txt_call_code.Text = Nothing
        txt_display_name.Text = Nothing
        txt_domain.Text = Nothing
        txt_domain_port.Text = Nothing
        txt_ext_name.Text = Nothing
        txt_register_name.Text = Nothing
        txt_register_pass.Text = Nothing
        txt_user_name.Text = Nothing
        ' A cleared form defaults to forced registration.
        chk_force.Checked = True
    End Sub
    ''' <summary>
    ''' The Handles clause, not the method name, ties this handler to the clear button.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' The update reports its own errors, so the reload runs whether or not the save succeeded.
        update_sys_call_centre_devices()
        load_sys_call_centre_devices()
    End Sub

    Sub delete_sys_call_centre_devices()
        Try
            Dim delete_stmt As String
            Dim del_cmd As SqlCommand
            delete_stmt = "delete sys_call_centre_devices where call_centre_device_id=@call_centre_device_id"
            ' Runs on the shared Connect object instead of a connection from conn.Get_Connection,
            ' and this routine neither opens nor closes it.
            del_cmd = New SqlCommand(delete_stmt, Connect)
            del_cmd.CommandType = CommandType.Text
            del_cmd.Parameters.Add("@call_centre_device_id", CObj(call_centre_device_id))
            del_cmd.ExecuteNonQuery()
            ' The grid is reloaded before the success message, so the removed row is already gone
            ' when the message appears.
            load_sys_call_centre_devices()
            MsgBox("Successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch ex As SqlException
            Select Case ex.ErrorCode
                ' Every SqlException carries this ErrorCode, so a failed delete is shown.
                Case -2146232060
                    MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
                Case Else
                    MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            End Select
        End Try
    End Sub

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        Try
            delete_sys_call_centre_devices()
        Catch ex As SqlException
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

End Class
