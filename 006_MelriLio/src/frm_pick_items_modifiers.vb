' Lets the user assign POS modifiers to inventory items in bulk. Clicking find opens a
' specification picker, loads the items carrying any chosen specification into the first grid and
' all modifier headers into the second, each with an in-memory Select checkbox column. The two
' check-all boxes toggle those columns through dst_group and dst_modifiers, the datasets the grids
' are bound to. Clicking update replaces the stored modifier links of every checked item with the
' modifiers checked in the second grid, so find must run before update does anything.
Imports System.String
Imports System.Data.SqlClient
Public Class frm_pick_items_modifiers
    ''' <summary>
    ''' Both datasets stay Nothing until the first find, which the update and check-all handlers
    ''' test for before touching them.
    ''' </summary>
    Dim dst_group As DataSet
    Dim dst_modifiers As DataSet
    Public Function load_inv_item_master_for_modifiers(ByVal sp As String)
        Dim conn As SqlConnection = Nothing
        Try
            dst_group = New DataSet
            conn = Get_Connection()
            Dim str As String
            ' The constant bit 0 column named Select gives every row an unchecked checkbox in the
            ' grid; it has no counterpart in the database.
            str = "SELECT   inv_item_master. item_master_id, dbo.inv_item_master.item_master_en_name,convert(bit,0) as [Select]"
            str &= " FROM         dbo.inv_item_master INNER JOIN "
            str &= "                      dbo.inv_item_master_specifications ON dbo.inv_item_master.item_master_id = dbo.inv_item_master_specifications.item_master_id "
            ' The whole id list travels as one parameter and is handed to the database function
            ' Split with a comma separator.
            str &= " where inv_item_master_specifications.specifications_id in ((select value from Split (',',@specifications_id))) "
            Dim cmd As New SqlCommand(str, conn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@specifications_id", sp)
            Dim sqlada As New SqlDataAdapter(cmd)
            sqlada.Fill(dst_group, "load_inv_item_master_for_modifiers")
            DataGridView1.DataSource = dst_group
            DataGridView1.DataMember = "load_inv_item_master_for_modifiers"
            DataGridView1.Columns("item_master_en_name").ReadOnly = True
            DataGridView1.Columns("Select").Width = 100
            ' The id stays in the bound table, hidden, because the update handler reads it from
            ' each selected row.
            DataGridView1.Columns("item_master_id").Visible = False
            SqlConnection.ClearAllPools()
            conn.Close()
            conn.Dispose()
            cmd.Dispose()
            sqlada.Dispose()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        Finally
            If conn IsNot Nothing Then conn.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Loads every modifier header with no filter into a fresh dst_modifiers, so ticks from an
    ''' earlier load are lost on each find.
    ''' </summary>
    Function load_modifiers()
        Try

            Dim conn As SqlConnection = Get_Connection()
            dst_modifiers = New DataSet
            Dim src As String
            src = "select pos_modifier_id, pos_modifier_name, pos_modifier_descr, pos_modifier_alt_name,convert(bit,0) as [Select] from pos_modifier_header"


            Dim cmd As New SqlCommand(src, conn)
            cmd.CommandType = CommandType.Text
            Dim sqlada As New SqlDataAdapter(cmd)
            sqlada.Fill(dst_modifiers, "load_pos_modifier_header_pick")
            DataGridView2.DataSource = dst_modifiers
            DataGridView2.DataMember = "load_pos_modifier_header_pick"
            DataGridView2.Columns("pos_modifier_alt_name").ReadOnly = True
            DataGridView2.Columns("pos_modifier_name").ReadOnly = True
            DataGridView2.Columns("Select").Width = 100
            DataGridView2.Columns("pos_modifier_id").Visible = False
            DataGridView2.Columns("pos_modifier_descr").Visible = False
            SqlConnection.ClearAllPools()
            conn.Close()
            conn.Dispose()
            cmd.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Dim frm As New frm_select_specification
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Cancelling the picker leaves both grids as they were.
            Dim sp As String = get_item_array(frm.TreeView1)
            load_inv_item_master_for_modifiers(sp)
            load_modifiers()
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If dst_group IsNot Nothing AndAlso dst_group.Tables.Count > 0 Then
            For Each row As DataRow In dst_group.Tables(0).Rows
                row("Select") = CheckBox1.CheckState
            Next
            ' AcceptChanges marks the rows unchanged; the Select flags are never written back and
            ' only steer the update handler.
            dst_group.AcceptChanges()
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If dst_modifiers IsNot Nothing AndAlso dst_modifiers.Tables.Count > 0 Then
            For Each row As DataRow In dst_modifiers.Tables(0).Rows
                row("Select") = CheckBox2.CheckState
            Next
            dst_modifiers.AcceptChanges()
        End If
    End Sub


    ''' <summary>
    ''' Joins the ids of checked modifier rows into a comma list through the function's implicit
    ''' return variable, which starts as Nothing: with ids 4 and 9 checked the result is "4,9", with
    ''' none checked it stays Nothing. It assumes dst_modifiers has been loaded.
    ''' </summary>
    Function get_pos_modifier_item_id() As String
        For Each row As DataRow In dst_modifiers.Tables(0).Rows
            If CBool(row("Select")) Then

                If (IsNothing(get_pos_modifier_item_id)) Then
                    get_pos_modifier_item_id = row("pos_modifier_id")
                Else
                    get_pos_modifier_item_id &= "," & row("pos_modifier_id")
                End If
            End If
        Next
    End Function

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        If dst_group Is Nothing OrElse dst_modifiers Is Nothing Then Exit Sub
        Dim pos_modifier_item_id As String = get_pos_modifier_item_id()
        Dim conn As SqlConnection = Get_Connection()
        Dim cmd As SqlCommand
        Try
        ' Each checked item has its links deleted first and then one row inserted per modifier
        ' checked in the second grid, so item 12 with modifiers 4 and 9 ticked ends with exactly
        ' those two links, and with no modifier ticked it ends with none.
        For Each row As DataRow In dst_group.Tables(0).Rows
            If CBool(row("Select")) Then
                Dim str As String

                str = "delete pos_modifiers_item where item_master_id = @item_master_id "
                cmd = New SqlCommand(str, conn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@item_master_id", row("item_master_id"))
                cmd.ExecuteNonQuery()

                ' Modifier choices are read from the grid cells rather than from dst_modifiers.
                For Each r As DataGridViewRow In DataGridView2.Rows

                    If r.Cells("Select").Value = True Then

                        ' The modification date comes from the database server clock through
                        ' getdate.
                        str = "declare @datenow datetime ; set @datenow = (select getdate());"
                        str &= "insert into pos_modifiers_item (item_master_id,modifiy_date,pos_modifier_id) values (@item_master_id,@datenow,@pos_modifier_item_id)"
                        cmd = New SqlCommand(str, conn)
                        cmd.CommandType = CommandType.Text
                        cmd.Parameters.Add("@pos_modifier_item_id", r.Cells("pos_modifier_id").Value)
                        cmd.Parameters.Add("@item_master_id", row("item_master_id"))
                        cmd.ExecuteNonQuery()
                    End If
                Next
            End If
        Next

        Finally
        If Not IsNothing(conn) Then
            If conn.State = ConnectionState.Open Then
                SqlConnection.ClearAllPools()
                conn.Close()
            End If
            conn.Dispose()
        End If
        If Not IsNothing(cmd) Then cmd.Dispose()
        End Try
        ' There is no Catch, so an error skips this message and propagates after the Finally
        ' cleanup.
        MsgBox("successfully updated", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
    End Sub
End Class
