' Pulls inventory-transfer and purchase records changed within a chosen time window from each
' selected branch database, then replays them row by row through stored procedures on the
' connection from conn.Get_Connection. On load, the branches flagged connect_hq are listed in a
' grid with a checkbox column. Button4 walks the checked rows. For each one it calls load_data
' with the branch connection string to refill four form-level DataSets, then
' download_inventory_data, which reads their Tables(0), so the two calls must come in that order.
' Writes run in two transactions: transfer header and details are committed first, then purchase
' header and details.
Imports System.Data.SqlClient
Public Class frm_download_inventory
    ''' <summary>
    ''' Filled by load_data and read by download_inventory_data and the update_* methods; load_data
    ''' replaces them with new instances on every call, so each branch's rows replace the previous
    ''' branch's.
    ''' </summary>
    Dim dst_inv_transfere_header, dst_inv_transfere_details As DataSet
    Dim dst_purchase_header, dst_purchase_details As DataSet
    ''' <summary>
    ''' Holds the transaction currently attached to the shared command; it is reassigned for the
    ''' second phase and disposed in the Finally block of download_inventory_data.
    ''' </summary>
    Dim myTrans As SqlTransaction
    ''' <summary>
    ''' Grid data source; Button4 reads its select, connect_hq and con_string columns to decide
    ''' which branches to download.
    ''' </summary>
    Dim dst_branches As DataSet
    ''' <summary>
    ''' Appends a 24-hour time to the module's date format, e.g. a date_frmt of "dd/MM/yyyy" yields
    ''' "dd/MM/yyyy HH:mm".
    ''' </summary>
    Function get_date_format() As String
        Return mymodule.date_frmt & " HH:mm"
    End Function

    Sub load_branches()
        Try
            dst_branches = New DataSet
            Dim cn As SqlConnection = conn.Get_Connection
            ' isnull maps a NULL connect_hq to 'False', so only branches explicitly set to true
            ' are listed; Convert(bit,1) as [select] adds a checkbox column that starts checked
            ' for every branch.
            Dim strsql As String = "SELECT     dbo.sys_branch_master.branch_master_en_name, dbo.sys_branch_master.branch_master_id, dbo.sys_branch_master_options.con_string, dbo.sys_branch_master_options.connect_hq,Convert(bit,1) as [select] FROM   dbo.sys_branch_master_options INNER JOIN dbo.sys_branch_master ON dbo.sys_branch_master_options.branch_master_id = dbo.sys_branch_master.branch_master_id where isnull(connect_hq,'False')= 'True'"

            Dim cmd As New SqlCommand(strsql, cn)
            cmd.CommandType = CommandType.Text
            Dim da_branch As New SqlDataAdapter(cmd)
            da_branch.Fill(dst_branches, "sys_branch_master")

            ' Releases every pooled connection in the process, so later opens create new physical
            ' connections.
            SqlConnection.ClearAllPools()

            cn.Close()
            cn.Dispose()
            cmd.Dispose()

            DataGridView1.DataSource = dst_branches
            DataGridView1.DataMember = "sys_branch_master"
            ' Locks every column, then reopens only select, so the user can tick branches but not
            ' edit names or ids.
            For Each column As DataGridViewColumn In DataGridView1.Columns
                column.ReadOnly = True
            Next
            DataGridView1.Columns.Item("select").ReadOnly = False

            ' The connection string and flag stay in the table for Button4 but are not shown.
            DataGridView1.Columns.Item("con_string").Visible = False
            DataGridView1.Columns.Item("connect_hq").Visible = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' str is a branch connection string. Each query fills one DataSet with a single table. If a
    ''' query throws, the message is logged, and any DataSet not yet filled stays without tables, so
    ''' download_inventory_data will end in its Catch for that branch.
    ''' </summary>
    Sub load_data(ByVal str As String, employee_only As Boolean)
        Try
            dst_inv_transfere_details = New DataSet
            dst_inv_transfere_header = New DataSet
            dst_purchase_header = New DataSet
            dst_purchase_details = New DataSet

            ' Reset for the new branch; each update_* method advances this bar by one.
            mainprogress.Maximum = 9
            mainprogress.Value = 0
            Dim cn As SqlConnection = conn.Get_str_Connection(str)
            Dim strsql As String
            Dim cmd As New SqlCommand(strsql, cn)
            Dim daempshift As New SqlDataAdapter(cmd)
            ' Keeps dtfrom's date, hour and minute but drops seconds, e.g. 14:37:52.3 becomes
            ' 14:37:00; date_to keeps dtto's full value.
            Dim date_from As DateTime = dtfrom.Value.Date.AddHours(dtfrom.Value.Hour).AddMinutes(dtfrom.Value.Minute)
            Dim date_to As DateTime = dtto.Value


            ' BETWEEN includes both ends, so a row stamped exactly at date_from or date_to is
            ' included; a header matches if either its modification or creation time falls in the
            ' window.
            strsql = "select * from inv_transfere_header  where (modifiy_date between  @date_from and @date_to)  or (createdate between  @date_from and @date_to)"
            cmd = New SqlCommand(strsql, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@date_from", SqlDbType.DateTime).Value = date_from
            cmd.Parameters.Add("@date_to", SqlDbType.DateTime).Value = date_to
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_inv_transfere_header, "inv_transfere_header")

            ' Details are selected by modifiy_date alone, unlike the other three queries, which
            ' also test createdate.
            strsql = "select * from inv_transfere_details  where (modifiy_date between  @date_from and @date_to)"
            cmd = New SqlCommand(strsql, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@date_from", SqlDbType.DateTime).Value = date_from
            cmd.Parameters.Add("@date_to", SqlDbType.DateTime).Value = date_to
            Dim da_del As New SqlDataAdapter(cmd)
            da_del.Fill(dst_inv_transfere_details, "inv_transfere_details")

            strsql = "select * from purchase_header  where (modifiy_date between  @date_from and @date_to) or (createdate between  @date_from and @date_to)"
            cmd = New SqlCommand(strsql, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@date_from", SqlDbType.DateTime).Value = date_from
            cmd.Parameters.Add("@date_to", SqlDbType.DateTime).Value = date_to
            Dim da_recp As New SqlDataAdapter(cmd)
            da_recp.Fill(dst_purchase_header, "purchase_header")

            strsql = "select * from purchase_details  where (modifiy_date between  @date_from and @date_to) or (createdate between  @date_from and @date_to)"
            cmd = New SqlCommand(strsql, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@date_from", SqlDbType.DateTime).Value = date_from
            cmd.Parameters.Add("@date_to", SqlDbType.DateTime).Value = date_to
            Dim da_recp_del As New SqlDataAdapter(cmd)
            da_recp_del.Fill(dst_purchase_details, "purchase_details")

            ' Forces a garbage collection after the four fills.
            GC.Collect()
        Catch ex As Exception
            ' Failures are only logged, so Button4 still moves on to download_inventory_data and
            ' later branches.
            RichTextBox1.AppendText(vbNewLine & ex.Message)
        End Try
    End Sub
    Private Sub frm_download_inventory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frm_download_inventory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Grapes HQ Download Inventory Version " & Application.ProductVersion
        ' Default window starts five hours back, e.g. opening at 15:20 sets dtfrom to 10:20.
        dtfrom.Value = DateAdd(DateInterval.Hour, -5, Now)
        load_branches()
    End Sub


    ''' <summary>
    ''' Writes the DataSets filled by the last load_data into cn. An unopened connection is disposed
    ''' and nothing is written, so the caller must supply an already open connection.
    ''' </summary>
    Sub download_inventory_data(cn As SqlConnection)
        If cn.State <> ConnectionState.Open Then
            cn.Dispose()
            Exit Sub
        End If
        ' A single command is shared by all four update methods, and each of them resets its text,
        ' type and parameters for every row.
        Dim cmd As SqlCommand = cn.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        ' The first transaction covers transfer header and details, so both are committed
        ' together; on an exception Commit is never reached and disposing the uncommitted
        ' transaction rolls it back.
        myTrans = cn.BeginTransaction
        cmd.Connection = cn
        cmd.Transaction = myTrans

        Try


            RichTextBox1.AppendText(vbNewLine & "Update Transfered Header " & dst_inv_transfere_header.Tables(0).Rows.Count)
            update_pr(cmd)
            Application.DoEvents()

            RichTextBox1.AppendText(vbNewLine & "Update Transfered Details " & dst_inv_transfere_details.Tables(0).Rows.Count)
            update_pr_details(cmd)
            Application.DoEvents()
            ' Committed before the purchase phase starts, so a later failure in purchases leaves
            ' the transfers already saved.
            myTrans.Commit()

            SqlConnection.ClearAllPools()


            ' The command must be pointed at the new transaction, because SqlCommand requires its
            ' Transaction to match the connection's pending one.
            myTrans = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = myTrans

            RichTextBox1.AppendText(vbNewLine & "Update Store Header " & dst_purchase_header.Tables(0).Rows.Count)
            update_purchase_header(cmd)
            Application.DoEvents()

            RichTextBox1.AppendText(vbNewLine & "Update Store Details " & dst_purchase_details.Tables(0).Rows.Count)
            update_grn_details(cmd)
            Application.DoEvents()
            myTrans.Commit()

            SqlConnection.ClearAllPools()

            cn.Close()
            cn.Dispose()
            cmd.Dispose()

            subprogress.Value = 0
            mainprogress.Value = 0

            RichTextBox1.AppendText(vbNewLine & "Last Update On" & Now.ToString)
        Catch ex As Exception
            Try
                RichTextBox1.AppendText(vbNewLine & ex.Message)
                cn.Dispose()
                myTrans.Dispose()
            Catch ex2 As SqlException
                RichTextBox1.AppendText(vbNewLine & ex2.Message)
                cn.Dispose()
            End Try
        Finally

            cn.Dispose()
            myTrans.Dispose()
        End Try

    End Sub

    Sub update_pr(cmd As SqlCommand)
        mainprogress.Value += 1
        ' With zero rows the loop body never runs and the bar stays at 0.
        subprogress.Maximum = dst_inv_transfere_header.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each row As DataRow In dst_inv_transfere_header.Tables(0).Rows
            ' Pumps the message loop every row so the log and progress bars repaint during long
            ' loops.
            Application.DoEvents()
            subprogress.Value += 1
            ' Needed because the command is reused; without clearing, the second row would add
            ' duplicate parameter names.
            cmd.Parameters.Clear()
            cmd.CommandText = "update_pr"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters.Item("@doc_id").Value = row.Item("doc_id")
            cmd.Parameters.Add("@document_type_id", row.Item("document_type_id"))
            cmd.Parameters.Add("@doc_ref", row.Item("doc_ref"))
            cmd.Parameters.Add("@doc_date", row.Item("doc_date"))
            cmd.Parameters.Add("@branch_master_id", row.Item("branch_master_id"))
            cmd.Parameters.Add("@from_doc_ref", row.Item("from_doc_ref"))
            cmd.Parameters.Add("@doc_description", row.Item("doc_description"))
            cmd.Parameters.Add("@supplier_id", row.Item("supplier_id"))
            cmd.Parameters.Add("@total_buy_price", row.Item("total_buy_price"))
            cmd.Parameters.Add("@total_line_discount", row.Item("total_line_discount"))
            cmd.Parameters.Add("@total_discount", row.Item("total_discount"))
            cmd.Parameters.Add("@emp_id", row.Item("emp_id"))
            cmd.Parameters.Add("@post_date", row.Item("post_date"))
            cmd.Parameters.Add("@status", row.Item("status"))
            cmd.Parameters.Add("@inventory_master_id", row.Item("inventory_master_id"))
            cmd.Parameters.Add("@to_branch_master_id", row.Item("to_branch_master_id"))
            cmd.Parameters.Add("@to_inventory_master_id", row.Item("to_inventory_master_id"))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    Sub update_pr_details(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_inv_transfere_details.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each row As DataRow In dst_inv_transfere_details.Tables(0).Rows
            Application.DoEvents()
            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_pr_details"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@tran_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters.Item("@tran_id").Value = row.Item("tran_id")
            cmd.Parameters.Add("@document_type_id", row.Item("document_type_id"))
            cmd.Parameters.Add("@doc_ref", row.Item("doc_ref"))
            cmd.Parameters.Add("@item_master_id", row.Item("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", row.Item("barcode_master_id"))
            cmd.Parameters.Add("@barcode", row.Item("barcode"))
            cmd.Parameters.Add("@unit_master_id", row.Item("unit_master_id"))
            cmd.Parameters.Add("@qty", row.Item("qty"))
            cmd.Parameters.Add("@factor", row.Item("factor"))
            cmd.Parameters.Add("@buy_price", row.Item("buy_price"))
            cmd.Parameters.Add("@doc_id", row.Item("doc_id"))
            cmd.Parameters.Add("@branch_master_id", row.Item("branch_master_id"))
            cmd.Parameters.Add("@inventory_master_id", row.Item("inventory_master_id"))
            cmd.Parameters.Add("@cost", row.Item("cost"))
            cmd.ExecuteNonQuery()
        Next

    End Sub
    ''' <summary>
    ''' Runs stored procedure update_grn per purchase header row; it is shaped like update_pr but
    ''' sends supp_ref instead of the to_branch and to_inventory ids.
    ''' </summary>
    Sub update_purchase_header(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_purchase_header.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each row As DataRow In dst_purchase_header.Tables(0).Rows
            Application.DoEvents()
            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_grn"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@doc_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters.Item("@doc_id").Value = row.Item("doc_id")
            cmd.Parameters.Add("@document_type_id", row.Item("document_type_id"))
            cmd.Parameters.Add("@doc_ref", row.Item("doc_ref"))
            cmd.Parameters.Add("@doc_date", row.Item("doc_date"))
            cmd.Parameters.Add("@branch_master_id", row.Item("branch_master_id"))
            cmd.Parameters.Add("@from_doc_ref", row.Item("from_doc_ref"))
            cmd.Parameters.Add("@doc_description", row.Item("doc_description"))
            cmd.Parameters.Add("@supplier_id", row.Item("supplier_id"))
            cmd.Parameters.Add("@total_buy_price", row.Item("total_buy_price"))
            cmd.Parameters.Add("@total_line_discount", row.Item("total_line_discount"))
            cmd.Parameters.Add("@total_discount", row.Item("total_discount"))
            cmd.Parameters.Add("@emp_id", row.Item("emp_id"))
            cmd.Parameters.Add("@post_date", row.Item("post_date"))
            cmd.Parameters.Add("@status", row.Item("status"))
            cmd.Parameters.Add("@inventory_master_id", row.Item("inventory_master_id"))
            cmd.Parameters.Add("@supp_ref", row.Item("supp_ref"))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Runs update_grn_details per purchase detail row; unlike update_pr_details it sends
    ''' net_price, line_discount and actual_price and omits cost.
    ''' </summary>
    Sub update_grn_details(cmd As SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_purchase_details.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each row As DataRow In dst_purchase_details.Tables(0).Rows
            Application.DoEvents()
            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "update_grn_details"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@tran_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters.Item("@tran_id").Value = row.Item("tran_id")
            cmd.Parameters.Add("@document_type_id", row.Item("document_type_id"))
            cmd.Parameters.Add("@doc_ref", row.Item("doc_ref"))
            cmd.Parameters.Add("@item_master_id", row.Item("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", row.Item("barcode_master_id"))
            cmd.Parameters.Add("@barcode", row.Item("barcode"))
            cmd.Parameters.Add("@unit_master_id", row.Item("unit_master_id"))
            cmd.Parameters.Add("@qty", row.Item("qty"))
            cmd.Parameters.Add("@factor", row.Item("factor"))
            cmd.Parameters.Add("@buy_price", row.Item("buy_price"))
            cmd.Parameters.Add("@doc_id", row.Item("doc_id"))
            cmd.Parameters.Add("@branch_master_id", row.Item("branch_master_id"))
            cmd.Parameters.Add("@inventory_master_id", row.Item("inventory_master_id"))
            cmd.Parameters.Add("@net_price", row.Item("net_price"))
            cmd.Parameters.Add("@line_discount", row.Item("line_discount"))
            cmd.Parameters.Add("@actual_price", row.Item("actual_price"))
            cmd.ExecuteNonQuery()
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Processes branches one at a time in grid order, and each branch's data is loaded and written
    ''' before the next branch is read.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If dst_branches.Tables.Count > 0 Then
            RichTextBox1.Text = ""
            For Each row As DataRow In dst_branches.Tables(0).Rows
                ' connect_hq is tested again even though load_branches already filtered on it.
                If CBool(row.Item("select")) AndAlso CBool(row.Item("connect_hq")) AndAlso Not IsNothing(row.Item("con_string")) Then
                    RichTextBox1.AppendText("" & vbNewLine & "Start To Download From " & row.Item("branch_master_en_name"))
                    load_data(CStr(row.Item("con_string")), False)
                    ' A new target connection is requested for every branch, because
                    ' download_inventory_data disposes the one it receives.
                    download_inventory_data(conn.Get_Connection)
                    GC.Collect()
                    RichTextBox1.AppendText("" & vbNewLine & "Finished Update " & row.Item("branch_master_en_name"))

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Pushes the finished cell edit into dst_branches and marks the rows unchanged; the select
    ''' flag lives only in memory and is never written to the database.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        DataGridView1.EndEdit()
        If Not IsNothing(dst_branches) Then
            dst_branches.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Copies CheckBox2's state into every row's select cell, so Checked selects all branches and
    ''' Unchecked clears them all.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If DataGridView1.Rows.Count > 0 Then
            For Each row As DataGridViewRow In DataGridView1.Rows
                row.Cells("select").Value = CheckBox2.CheckState
            Next
            DataGridView1.EndEdit()
            ' Marks the bulk change as accepted, matching what the single-cell edit handler does.
            dst_branches.AcceptChanges()
        End If
    End Sub
End Class
