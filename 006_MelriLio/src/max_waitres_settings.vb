''' <summary>
''' Edits a one-row settings table holding a list of order-mode ids, a receipt printer name, and a
''' paper width and height. Load fills the controls from the first row of sys_max_waiter_settings,
''' or from fixed defaults when there is no row. Save deletes every row and inserts one new row from
''' the controls, inside one transaction. The order-mode button's caption holds the semicolon-joined
''' ids picked in a dialog, and it is saved as typed. Errors in load and save are caught and shown
''' in a message box rather than raised.
''' </summary>
Public Class max_waitres_settings
    ''' <summary>
    ''' Joins the ids of the checked rows with semicolons, so checking ids 2 and 5 gives "2;5". That
    ''' string becomes the button caption, which save later stores as order_mode.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles btn_order_mode.Click
        Dim f As New frm_select_order_mode_list
        Dim s As String
        If f.ShowDialog = DialogResult.OK Then
            For Each row As DataRowView In f.CheckedListBox1.CheckedItems
                ' s starts as Nothing, so the first id goes in without a leading separator. If
                ' nothing is checked, s stays Nothing.
                If IsNothing(s) Then
                    s = row("job_order_mode_id")
                Else
                    s = s & ";" & row("job_order_mode_id")
                End If

            Next
            btn_order_mode.Text = s
        End If

    End Sub

  
    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        Try
            Dim sql As String
            ' The delete and the insert share one transaction so the table ends with a single row.
            ' If either step fails before Commit, leaving the Using block disposes the connection
            ' and the uncommitted delete is rolled back.
            sql = "delete from sys_max_waiter_settings ;"
            Using cn As SqlClient.SqlConnection = Get_Connection()
            Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction()

            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
            cmd.CommandType = CommandType.Text
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()

            sql = "insert into sys_max_waiter_settings " & _
                "(order_mode, receipt_printer, peper_width, peper_height) " & _
                "values (@order_mode, @receipt_printer, @peper_width, @peper_height);"

            Dim cmd1 As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
            cmd1.CommandType = CommandType.Text
            cmd1.Transaction = tr
            ' Each value is sent as the control's text, so load can show it back exactly as it was
            ' entered.
            cmd1.Parameters.AddWithValue("@order_mode", btn_order_mode.Text)
            cmd1.Parameters.AddWithValue("@receipt_printer", txt_cashier_printer.Text)
            cmd1.Parameters.AddWithValue("@peper_width", txt_peper_width.Text)
            cmd1.Parameters.AddWithValue("@peper_height", txt_peper_height.Text)
            cmd1.ExecuteNonQuery()
            tr.Commit()
            cn.Close()
            cn.Dispose()
            cmd1.Dispose()
            End Using
            mymodule.MsgBox("Data Saved", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch ex As Exception
            mymodule.MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    Private Sub max_waitres_settings_Click(sender As Object, e As EventArgs) Handles MyBase.Click

    End Sub

    Private Sub max_waitres_settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim sql As String = "select *  from sys_max_waiter_settings ;"
            Using cn As SqlClient.SqlConnection = Get_Connection()
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
            cmd.CommandType = CommandType.Text
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader)

            ' Only the first row is read. Both an empty table and a null column fall back to the
            ' same defaults.
            If dt.Rows.Count > 0 Then
                btn_order_mode.Text = IsNull(dt.Rows(0).Item("order_mode"), "")
                txt_cashier_printer.Text = IsNull(dt.Rows(0).Item("receipt_printer"), "")
                txt_peper_width.Text = IsNull(dt.Rows(0).Item("peper_width"), 75.75)
                txt_peper_height.Text = IsNull(dt.Rows(0).Item("peper_height"), 3762)
            Else
                btn_order_mode.Text = ""
                txt_cashier_printer.Text = ""
                txt_peper_width.Text = 75.75
                txt_peper_height.Text = 3762

            End If

            cn.Close()
            cn.Dispose()
            cmd.Dispose()
            dt.Dispose()
            End Using
            End Using
        Catch ex As Exception
            mymodule.MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim f As New frm_printer_list
        If f.ShowDialog = DialogResult.OK Then
            ' SelectedItem is Nothing when the dialog closes with OK but no printer selected.
            txt_cashier_printer.Text = f.ListBox1.SelectedItem
            If IsNothing(txt_cashier_printer.Text) Then
                txt_cashier_printer.Text = f.ListBox1.SelectedItem
            End If
        End If
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Keyboard_Show()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Display_Desktop()
    End Sub
End Class
