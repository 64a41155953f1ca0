' Edits a combo record made of a master row, its groups and each group's items, held together in
' one three-table DataSet. Load_Combo reads all three tables for Combo_ID into dst_combo and binds
' the group grid and, through BindingSource1, the item grid, which the current group filters. The
' add and delete buttons change only the in-memory tables; Update_Combo then writes the master row
' and replaces every stored group and item in one transaction. A Combo_ID of -1 marks an unsaved
' combo, and the Connect property supplies the shared connection.
Imports System.Data.SqlClient
Public Class frm_combo_header
    ''' <summary>
    ''' -1 means no stored combo: Load_Combo finds no master row and Update_Combo takes the insert
    ''' path; a successful save replaces it with the stored id.
    ''' </summary>
    Public Property Combo_ID As Integer = -1
    Private myTrans As SqlTransaction
    Private cn As New SqlConnection

    ''' <summary>
    ''' Returns True only after the commit; on any failure it shows the message and falls through to
    ''' the default False, leaving Combo_ID and the in-memory tables as they were.
    ''' </summary>
    Public Function Update_Combo() As Boolean
        Try
            Dim cn As SqlConnection = Me.Connect
            Dim cmd As SqlCommand = cn.CreateCommand
            ' Every command of the save runs in this one transaction, so the master row, the
            ' deletes and the reinserts are committed together or not at all.
            myTrans = cn.BeginTransaction(IsolationLevel.ReadCommitted)
            cmd.Connection = cn
            cmd.Transaction = myTrans

            Try
                Dim sql As String
                If Combo_ID = -1 Then
                    sql = "insert into  inv_item_combo_master (combo_en_name, combo_ar_name) values (@combo_en_name, @combo_ar_name) ;set @combo_id = SCOPE_IDENTITY();"
                Else
                    sql = "update inv_item_combo_master set combo_en_name=@combo_en_name ,combo_ar_name=@combo_ar_name where combo_id=@combo_id ;"

                End If
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.Text
                ' InputOutput lets the insert's SCOPE_IDENTITY come back through this parameter;
                ' the update statement never assigns it, so on that path it returns the Combo_ID
                ' passed in.
                cmd.Parameters.Add("@combo_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cmd.Parameters("@combo_id").Value = Combo_ID
                cmd.Parameters.Add("@combo_en_name", txt_en_name.Text)
                cmd.Parameters.Add("@combo_ar_name", txt_ar_name.Text)
                cmd.ExecuteNonQuery()
                Dim new_combo_id As Integer = CInt(cmd.Parameters("@combo_id").Value)
                ' Groups and items are replaced wholesale rather than compared: everything stored
                ' for the combo is deleted and rebuilt from dst_combo. For a new combo the deletes
                ' match nothing.
                sql = "delete from inv_item_combo_groups where combo_id=@combo_id;" &
                    "delete  from inv_item_combo_group_items where combo_id=@combo_id; "
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.Add("@combo_id", new_combo_id)
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()
                Dim i As Integer
                For Each rw As DataRow In dst_combo.Tables(1).Rows
                    ' Groups are renumbered 1, 2, 3 in table order: if groups 1 and 3 remain after
                    ' a delete, they are stored as 1 and 2, and group 3's items are written with
                    ' group_id 2 through i.
                    i += 1
                    sql = "insert into  inv_item_combo_groups (combo_id, group_id, group_en_name, group_ar_name, max_select, must_select) values (@combo_id, @group_id, @group_en_name, @group_ar_name, @max_select, @must_select) ;"
                    cmd.CommandText = sql
                    cmd.Parameters.Clear()
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Add("@combo_id", new_combo_id)
                    cmd.Parameters.Add("@group_id", i)
                    cmd.Parameters.Add("@group_en_name", rw("group_en_name"))
                    cmd.Parameters.Add("@group_ar_name", rw("group_ar_name"))
                    cmd.Parameters.Add("@max_select", rw("max_select"))
                    cmd.Parameters.Add("@must_select", rw("must_select"))
                    cmd.ExecuteNonQuery()
                    ' Items are matched by the in-memory group_id, which is the number before
                    ' renumbering.
                    For Each rw1 As DataRow In dst_combo.Tables(2).Select("group_id=" & rw("group_id"))
                        sql = "insert into  inv_item_combo_group_items (combo_id, group_id, item_master_id, qty, unit_price) values (@combo_id, @group_id, @item_master_id, @qty, @unit_price) ;"
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.CommandType = CommandType.Text
                        cmd.Parameters.Add("@combo_id", new_combo_id)
                        cmd.Parameters.Add("@group_id", i)
                        cmd.Parameters.Add("@item_master_id", rw1("item_master_id"))
                        cmd.Parameters.Add("@qty", rw1("qty"))
                        cmd.Parameters.Add("@unit_price", rw1("unit_price"))
                        cmd.ExecuteNonQuery()
                    Next
                Next
                myTrans.Commit()
                ' Set only after the commit, so a failed first save keeps -1 and the next attempt
                ' inserts again.
                Combo_ID = new_combo_id
                MsgBox("updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Return True
            Catch ex As Exception

                Try
                    myTrans.Dispose()

                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

                Catch exSql As SqlException
                    If myTrans.Connection IsNot Nothing Then
                        Console.WriteLine("An exception of type " & exSql.GetType().ToString() &
                          " was encountered while attempting to roll back the transaction.")
                    End If
                End Try
                Console.WriteLine("An exception of type " & ex.GetType().ToString() &
                              "was encountered while inserting the data.")
                Console.WriteLine("Neither record was written to database.")
            Finally
                myTrans.Dispose()
            End Try
        Catch exp As Exception
            ' Catches failures before the inner Try, such as getting the connection or beginning
            ' the transaction.
            MsgBox(exp, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function

    Public Property Connect As SqlConnection
        Get
            ' Each read first clears all connection pools, then calls conn.Get_Connection only
            ' when the cached connection isn't open, so an open one is reused.
            SqlConnection.ClearAllPools()
            ' Returns no connection in the designer, so the form can be edited there without a
            ' database.
            If Me.DesignMode Then Return Nothing
            If cn.State <> ConnectionState.Open Then
                cn = conn.Get_Connection()
            End If
            Return cn
        End Get
        Set(ByVal value As SqlConnection)
            cn = value
        End Set
    End Property

    Public Property dst_combo As DataSet

    Public Sub Load_Combo()
        Try
            dst_combo = New DataSet
            Dim sql As String
            sql = "select * from inv_item_combo_master where combo_id=@combo_id;"
            ' The constant status 'old' marks loaded rows; rows added on the form get 'new'. The
            ' column is hidden and the save never reads it.
            sql = sql & "select * ,('old') as status from inv_item_combo_groups where combo_id=@combo_id;"
            sql = sql & "SELECT     inv_item_master.item_master_en_name, inv_item_master.item_master_ar_name, inv_item_combo_group_items.qty, inv_item_combo_group_items.unit_price,inv_item_combo_group_items.item_master_id, inv_item_combo_group_items.group_id,('old') as status FROM         inv_item_combo_group_items INNER JOIN inv_item_master ON inv_item_combo_group_items.item_master_id = inv_item_master.item_master_id   where inv_item_combo_group_items.combo_id=@combo_id;"


            Dim cmd As New SqlCommand(sql, Connect)
            cmd.Parameters.Add("@combo_id", Combo_ID)
            Dim da As New SqlDataAdapter(cmd)

            ' The three result sets become tables combo, combo1 and combo2 (indexes 0, 1, 2); with
            ' Combo_ID -1 they come back empty but still carry their columns, so the column hiding
            ' below still works.
            da.Fill(dst_combo, "combo")
            txt_en_name.Text = ""
            txt_ar_name.Text = ""
            If dst_combo.Tables(0).Rows.Count > 0 Then

                txt_en_name.Text = dst_combo.Tables(0).Rows(0)("combo_en_name")
                txt_ar_name.Text = dst_combo.Tables(0).Rows(0)("combo_ar_name")
            End If
            ' dst_combo is a new DataSet on every load, so both grids are rebound each time.
            dg_groups.DataSource = dst_combo
            dg_groups.DataMember = dst_combo.Tables(1).TableName
            dg_groups.Columns("group_id").Visible = False
            dg_groups.Columns("combo_id").Visible = False
            dg_groups.Columns("status").Visible = False

            ' Items go through BindingSource1 so dg_groups_SelectionChanged can filter them to the
            ' current group.
            BindingSource1.DataSource = dst_combo
            BindingSource1.DataMember = dst_combo.Tables(2).TableName
            dg_items.DataSource = BindingSource1
            dg_items.Columns("item_master_id").Visible = False
            dg_items.Columns("group_id").Visible = False
            dg_items.Columns("status").Visible = False
            dg_items.Columns("item_master_ar_name").Visible = False


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Keyboard_Show()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Display_Desktop()
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the form to an empty, unsaved combo.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Combo_ID = -1
        Load_Combo()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' The reload reads back the renumbered group ids so the grids match what is stored; a failed
        ' save reloads nothing, so the edits stay on screen.
        If Update_Combo() Then Load_Combo()
    End Sub

    Private Sub frm_combo_header_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Combo_ID = -1
        Load_Combo()
    End Sub

    ''' <summary>
    ''' The row picked in the find dialog supplies the combo_id that is then loaded.
    ''' </summary>
    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim pop As New pop_find
        pop.Text = "Find Combo Option"
        pop.Find("select combo_id, combo_en_name, combo_ar_name", "inv_item_combo_master", "", "", 0, {"combo_id:ID", "combo_en_name:English Name", "combo_ar_name:Arabic Name"})
        If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
            Combo_ID = pop.DataGridRow.Cells("combo_id").Value
            Load_Combo()

        End If
    End Sub

    ''' <summary>
    ''' Adds one picked item to the current group with quantity 1 and price 0, which the user can
    ''' edit in the grid.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If IsNothing(dg_groups.CurrentRow) Then Exit Sub
        Dim frm As New frm_select_item_modifier
        frm.dst_inventory = New DataSet
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If IsNothing(frm.selected_record) = False Then
                Dim rw As DataRow = dst_combo.Tables(2).Rows.Add()
                rw("item_master_en_name") = frm.selected_record.Cells("item_master_en_name").Value
                rw("item_master_ar_name") = frm.selected_record.Cells("item_master_ar_name").Value
                rw("qty") = 1
                rw("unit_price") = 0
                rw("item_master_id") = frm.selected_record.Cells("item_master_id").Value
                rw("group_id") = dg_groups.CurrentRow.Cells("group_id").Value
                rw("status") = "new"

                ' AcceptChanges marks the row unchanged; the save reads rows whatever their state,
                ' so this does not change what is written.
                dst_combo.AcceptChanges()
                dg_items.Refresh()
            End If
        End If
    End Sub
    Function generatenewcombogroup() As Integer
        ' Next id is the highest loaded group_id plus one, e.g. ids 1 and 4 give 5; it only needs
        ' to be unique in memory, since the save renumbers.
        Return IsNull(dst_combo.Tables(1).Compute("max(group_id)", ""), 0) + 1
    End Function
    ''' <summary>
    ''' Adds a group from the values entered in the group dialog.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frm_combo_groups
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim rw As DataRow = dst_combo.Tables(1).Rows.Add()
            rw("group_id") = generatenewcombogroup()
            rw("status") = "new"
            rw("group_en_name") = frm.txt_group_en_name.Text
            rw("group_ar_name") = frm.txt_group_ar_name.Text
            rw("max_select") = frm.nm_max_choice.Value
            rw("must_select") = frm.nm_must_choose.Value
            dst_combo.AcceptChanges()
            dg_groups.Refresh()

        End If

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Adds to the current group every item the stored procedure returns for the chosen
    ''' specifications, priced at its sales price.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If IsNothing(dg_groups.CurrentRow) Then Exit Sub
        Dim frm As New frm_select_specification
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim specifications_id As String = get_item_array(frm.TreeView1)
            Dim dst As New DataSet
            Dim cmd As New SqlCommand("load_pos_modifire_groups", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@specifications_id", specifications_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "load_pos_modifire_groups")
            For Each rw As DataRow In dst.Tables(0).Rows
                Dim rw1 As DataRow = dst_combo.Tables(2).Rows.Add()
                rw1("item_master_en_name") = rw("item_master_en_name")
                rw1("item_master_ar_name") = rw("item_master_ar_name")
                rw1("qty") = 1
                rw1("unit_price") = IsNull(rw("sales_price"), 0)
                rw1("item_master_id") = rw("item_master_id")
                rw1("group_id") = dg_groups.CurrentRow.Cells("group_id").Value
                rw1("status") = "new"

                dst_combo.AcceptChanges()
                dg_items.Refresh()

            Next
        End If

    End Sub

    Private Sub dg_groups_SelectionChanged(sender As Object, e As EventArgs) Handles dg_groups.SelectionChanged
        If IsNothing(dg_groups.CurrentRow) Then Exit Sub
        ' E.g. current group 2 gives the filter "group_id=2", so dg_items shows only that group's
        ' items.
        BindingSource1.Filter = "group_id=" & IsNull(dg_groups.CurrentRow.Cells("group_id").Value, 0)
        dg_items.DataSource = BindingSource1
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If IsNothing(dg_groups.CurrentRow) Then Exit Sub
        ' The group's items are collected first, using the current row's group_id.
        Dim rws As DataRow() = dst_combo.Tables(2).Select("group_id=" & dg_groups.CurrentRow.Cells("group_id").Value)


        ' The bound row's DataRow is deleted: Mono's grid, told to remove the row, drops only its own.
        dg_groups.CurrentRow.DataBoundItem.Delete()
        For Each rw As DataRow In rws
            ' Remove drops the item rows outright rather than marking them deleted.
            dst_combo.Tables(2).Rows.Remove(rw)
        Next

        ' AcceptChanges takes the deleted group row out of the table, so the save's loop over the
        ' groups no longer sees it.
        dst_combo.AcceptChanges()
        dg_groups.Refresh()
    End Sub

    ''' <summary>
    ''' Removes the current item from its group; the row stays in the table, marked deleted, until
    ''' changes are next accepted.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If IsNothing(dg_items.CurrentRow) Then Exit Sub
        ' The bound row is deleted (Mono's grid, told to remove it, drops only its own); Save's
        ' Select skips deleted rows.
        dg_items.CurrentRow.DataBoundItem.Delete()
        dg_items.Refresh()
    End Sub
End Class
