' Recalculates item costs for one branch and warehouse by resetting each item's cost row and
' replaying its documents through stored procedures. Loading the form fills the branch list, and
' picking a branch fills the warehouse list. Button1 chooses the items, then creates one
' Update_item per item and calls update_data on it. Update_item writes into the form's shared
' hash_msg and current_value while it runs. Timer1 copies those two values to the progress bar and
' the text box, and the Application.DoEvents calls inside the loops let its ticks run on the UI
' thread during the work.
Imports System.Data.SqlClient
Public Class frm_recalculate_cost
    ''' <summary>
    ''' Holds the log of processed document refs and error messages that the worker appends to and
    ''' Timer1_Tick shows.
    ''' </summary>
    Public hash_msg As New System.Text.StringBuilder
    ''' <summary>
    ''' Holds the items selected for the current run; Button1_Click refills it and Update_item calls
    ''' AcceptChanges on it.
    ''' </summary>
    Public dst_item_master As New DataSet
    ''' <summary>
    ''' Changed only by Update_item: it is reset to 0 when negative and decreased by one otherwise,
    ''' so from 0 it alternates between -1 and 0 on successive items.
    ''' </summary>
    Public counter As Integer




    Private Sub cmb_branch_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedValueChanged
        ' The guard skips non-numeric values, such as the row object the combo can report while
        ' load_branch_master is still binding it, so warehouses load only for a real branch id.
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            load_warehouse()


        End If
    End Sub
    Sub load_warehouse()
        Try
            ' Takes every column of the branch's warehouses for the current company and adds a
            ' constant on_hand column of 0.000; the combo shows the name and returns
            ' inventory_master_id as its value.
            Dim sqlstring As String = "select *,0.000 as on_hand " & _
                                       " from inventory_master " & _
                                       " where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim cmd As New SqlCommand(sqlstring, connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", mymodule.company_master_id)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            Dim adp As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            adp.Fill(ds, "inventory_master")
            cmb_warehouse.DataSource = ds.Tables("inventory_master")
            cmb_warehouse.DisplayMember = "inventory_master_name"
            cmb_warehouse.ValueMember = "inventory_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Sub load_branch_master()
        Try
            Dim sqlstring As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(sqlstring, connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", mymodule.company_master_id)
            Dim adp As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            adp.Fill(ds, "load_sys_branch_master")
            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")
            ' The branch list shows Arabic or English names depending on Selected_Language, and in
            ' both cases its value is branch_master_id.
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"

            End If

            cmb_branch_master.ValueMember = "branch_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Counts the items finished in the current run; Update_item increments it and Timer1_Tick
    ''' copies it to the progress bar.
    ''' </summary>
    Dim current_value As Integer
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' The timer runs during the loop, and the DoEvents calls let its ticks refresh the bar
            ' and log. The button stays disabled until Finally, so a click handled during DoEvents
            ' cannot start a second run.
            Timer1.Enabled = True
            Button1.Enabled = False
            main_progress.Value = 0
            current_value = 0
            Dim sqlstring As String
            Dim from_id As String = ""
            Dim to_id As String = ""
            ' "100,200" selects ids 100 to 200 inclusive, and any part after the second comma is
            ' ignored. A single number selects that item. Empty or other text selects every item.
            If txt_item_id.Text.Contains(",") Then
                from_id = txt_item_id.Text.Split(","c)(0)
                to_id = txt_item_id.Text.Split(","c)(1)
                sqlstring = "select *  from inv_item_master where item_master_id between @from_id and @to_id"
            Else

                If IsNumeric(txt_item_id.Text) Then
                    sqlstring = "select *  from inv_item_master where item_master_id=@item_master_id"
                Else
                    sqlstring = "select *  from inv_item_master"
                End If
            End If
            Dim cmd As New SqlCommand(sqlstring, connect)
            cmd.CommandType = CommandType.Text
            ' All three parameters are added whatever query was chosen; each query text refers
            ' only to the parameters it needs.
            cmd.Parameters.AddWithValue("@from_id", from_id)
            cmd.Parameters.AddWithValue("@to_id", to_id)
            cmd.Parameters.AddWithValue("@item_master_id", txt_item_id.Text)

            Dim adp As New SqlDataAdapter(cmd)
            ' The DataSet belongs to the form, so its rows are cleared before each fill, and the
            ' bar maximum and the loop cover only this selection.
            dst_item_master.Clear()
            adp.Fill(dst_item_master, "inv_item_master")
            If dst_item_master.Tables.Count > 0 Then
                main_progress.Maximum = dst_item_master.Tables(0).Rows.Count
            End If

            For Each rowitem As DataRow In dst_item_master.Tables(0).Rows
                Application.DoEvents()
                ' Each item gets a new Update_item with its own connection, and the warehouse and
                ' branch combo values become its integer ids.
                Dim x As New Update_item(rowitem!item_master_id, cmb_warehouse.SelectedValue, cmb_branch_master.SelectedValue, Me)

                x.update_data()
            Next

            ' The timer is stopped first and then its handler is called once by hand, so the bar
            ' and log show the final state even if no tick fired after the last item.
            Timer1.Enabled = False
            Timer1_Tick(Timer1, EventArgs.Empty)

        Catch ex As Exception
            Timer1.Enabled = False
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        Finally
            Button1.Enabled = True
        End Try
    End Sub


    ''' <summary>
    ''' Processes one item: each instance opens its own connection through conn.Get_Connection, and
    ''' update_data closes and disposes it, so an instance serves a single call.
    ''' </summary>
    Private Class Update_item
        Public connect As SqlConnection = conn.Get_Connection
        Private item_master_id As Integer
        Private inventory_master_id As Integer
        Private branch_master_id As Integer
        Private frm As frm_recalculate_cost
        Public Sub New(item_master_id As Integer, inventory_master_id As Integer, branch_master_id As Integer, frm As frm_recalculate_cost)
            Me.branch_master_id = branch_master_id
            Me.inventory_master_id = inventory_master_id

            ' item_master_id is set only when the connection is open; otherwise it stays 0.
            Me.frm = frm
            If connect.State = ConnectionState.Open Then
                Me.item_master_id = item_master_id
            Else
                connect.Dispose()
                Me.Finalize()

            End If
        End Sub

        ''' <summary>
        ''' Order matters here. The cost row is zeroed first, then
        ''' update_branch_inv_item_master_cost runs, then each document that
        ''' load_inv_recalculate_cost returns is applied in the order returned. This lets the replay
        ''' build avg_cost and on_hand again from zero.
        ''' </summary>
        Public Sub update_data()
            Try

                Dim sqlstring As String
                Dim da As New SqlDataAdapter
                Dim cmd As New SqlCommand(sqlstring, connect)
                cmd.CommandType = CommandType.Text
                Application.DoEvents()

                sqlstring = "update inv_item_master_cost set avg_cost = 0 ,on_hand=0 " & _
                    " where item_master_id=@item_master_id and inventory_master_id=@inventory_master_id and branch_master_id=@branch_master_id"
                cmd = New SqlCommand(sqlstring, connect)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@process_pos_id", pos_id)
                cmd.Parameters.Add("@item_master_id", item_master_id)
                cmd.Parameters.Add("@inventory_master_id", inventory_master_id)
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()


                sqlstring = "update_branch_inv_item_master_cost"
                cmd = New SqlCommand(sqlstring, connect)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_id", item_master_id)
                cmd.Parameters.Add("@inventory_master_id", inventory_master_id)
                cmd.Parameters.Add("@branch_master_id", branch_master_id)

                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()


                sqlstring = "load_inv_recalculate_cost"
                cmd = New SqlCommand(sqlstring, connect)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@process_pos_id", pos_id)
                cmd.Parameters.Add("@item_master_id", item_master_id)
                cmd.Parameters.Add("@inventory_master_id", inventory_master_id)
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                cmd.Parameters.Add("@doc_date", "")

                Dim ds As New DataSet
                da = New SqlDataAdapter(cmd)
                da.Fill(ds, "load_inv_recalculate_cost")
                If ds.Tables.Count > 0 Then
                    ' Only rows whose document_type_id is 5 or 10 cause writes; the loop passes
                    ' over rows of any other type.
                    For Each row As DataRow In ds.Tables(0).Rows
                        Application.DoEvents()
                        '************************************************stock_card
                        Select Case row!document_type_id
                                '**************************************   stock_card
                            Case 5
                                Application.DoEvents()
                                ' The same command object is reused, so its parameters are cleared
                                ' first; otherwise the parameters from the previous call would
                                ' still be attached along with the new ones.
                                cmd.Parameters.Clear()
                                cmd.CommandText = "update_inv_item_master_cost"
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@item_master_id", item_master_id)
                                cmd.Parameters.Add("@inventory_master_id", inventory_master_id)
                                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                                cmd.Parameters.Add("@doc_date", row!doc_date)
                                cmd.ExecuteNonQuery()
                                cmd.Parameters.Clear()
                                cmd.CommandText = "update_current_inv_item_stock"
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@item_master_id", item_master_id)
                                cmd.Parameters.Add("@inventory_master_id", inventory_master_id)
                                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                                cmd.Parameters.Add("@doc_date", row!doc_date)
                                cmd.ExecuteNonQuery()


                                Application.DoEvents()
                                frm.hash_msg.AppendLine(vbCrLf & row!doc_ref & "  " & row!doc_date)
                                '**************************************   stock_card
                                '************************************************stock_card
                                '**************************************   stock_tranfer
                            Case 10
                                Application.DoEvents()
                                cmd.Parameters.Clear()
                                ' For type 10 the current cost row is read before
                                ' update_inv_item_master_cost applies this document. The transfer
                                ' detail is therefore priced at the average cost as it stood
                                ' before that transfer.
                                cmd.CommandText = "select * from inv_item_master_cost " & _
                                    " where item_master_id=@item_master_id and inventory_master_id=@inventory_master_id and branch_master_id=@branch_master_id"

                                cmd.CommandType = CommandType.Text
                                cmd.Parameters.Add("@item_master_id", item_master_id)
                                cmd.Parameters.Add("@inventory_master_id", inventory_master_id)
                                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                                Dim ds2 As New DataSet
                                da = New SqlDataAdapter(cmd)
                                da.Fill(ds2, "inv_item_master_cost")
                                If ds2.Tables.Count > 0 Then
                                    ' If no cost row exists, Rows(0) throws; the Catch logs the
                                    ' message, and the rest of this item's documents are skipped.
                                    Dim dr2 As DataRow = ds2.Tables(0).Rows(0)
                                    cmd.Parameters.Clear()

                                    cmd.CommandText = "update inv_transfere_details set cost =@cost where item_master_id=@item_master_id and doc_ref=@doc_ref"
                                    cmd.CommandType = CommandType.Text
                                    cmd.Parameters.Add("@cost", dr2!avg_cost)
                                    cmd.Parameters.Add("@item_master_id", item_master_id)
                                    cmd.Parameters.Add("@doc_ref", row!doc_ref)
                                    cmd.ExecuteNonQuery()
                                End If

                                cmd.Parameters.Clear()

                                ' This call matches the type 5 call, with the transfer's doc_ref
                                ' added as @doc_trans_ref.
                                cmd.CommandText = "update_inv_item_master_cost"
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@item_master_id", item_master_id)
                                cmd.Parameters.Add("@inventory_master_id", inventory_master_id)
                                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                                cmd.Parameters.Add("@doc_date", row!doc_date)
                                cmd.Parameters.Add("@doc_trans_ref", row!doc_ref)

                                cmd.ExecuteNonQuery()

                                Application.DoEvents()
                                cmd.Parameters.Clear()

                                cmd.CommandText = "update_current_inv_item_stock"
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@item_master_id", item_master_id)
                                cmd.Parameters.Add("@inventory_master_id", inventory_master_id)
                                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                                cmd.Parameters.Add("@doc_date", row!doc_date)
                                cmd.ExecuteNonQuery()
                                frm.hash_msg.AppendLine(vbCrLf & row!doc_ref & "  " & row!doc_date)
                                '**************************************   stock_tranfer
                        End Select



                        '************************************************stock_card
                    Next
                End If
                ' This count advances only on success; the Catch path leaves it unchanged, so the
                ' bar counts only items that finished.
                frm.current_value += 1
                If frm.counter < 0 Then
                    frm.counter = 0
                Else
                    frm.counter -= 1
                End If
                frm.dst_item_master.AcceptChanges()
                If Not IsNothing(connect) Then
                    ' ClearAllPools empties every connection pool in the process, so the next
                    ' Get_Connection call has to open a new physical connection.
                    SqlConnection.ClearAllPools()
                    connect.Close()
                    connect.Dispose()
                End If
                da.Dispose()
                cmd.Dispose()
                GC.Collect()
                Application.DoEvents()
                Me.Finalize()
            Catch ex As Exception
                ' The error path updates counter and closes the connection the same way the
                ' success path does, so one failing item does not stop Button1's loop from moving
                ' on to the next item.
                If frm.counter < 0 Then
                    frm.counter = 0
                Else
                    frm.counter -= 1
                End If
                If Not IsNothing(connect) Then
                    SqlConnection.ClearAllPools()
                    connect.Close()
                    connect.Dispose()
                End If
                GC.Collect()
                Application.DoEvents()

                ' Only the exception message is logged, with no item id, so in the log it appears
                ' after the last doc ref written for the failed item.
                frm.hash_msg.AppendLine(vbCrLf & ex.Message)
                Me.Finalize()
            End Try
        End Sub

    End Class

    Private Sub frm_recalculate_cost_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_branch_master()
    End Sub

    ''' <summary>
    ''' Opens the item finder and, when a record is confirmed, puts its item_master_id into
    ''' txt_item_id, so the next run processes that single item.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim x As New fnd_item_master

        If x.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(x.selected_record) Then
                txt_item_id.Text = x.selected_record.Cells("item_master_id").Value
            End If

        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' current_value never exceeds the bar's Maximum, because Button1 resets it to 0 and each
        ' selected item adds at most one.
        main_progress.Value = current_value
        RichTextBox1.Text = hash_msg.ToString
        ' The caret is placed after the last appended log line; the whole text is replaced on
        ' every tick.
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
    End Sub
End Class
