' Edits POS modifier groups and the modifier headers under them. DataGridView1 lists every row of
' pos_modifier_groups, and picking a row copies it into lbl_id, txt_en_name and chk_auto_popup.
' Any change to lbl_id's text reloads dg_header for that id, so lbl_id is the shared state that
' ties the two grids together. Saving inserts or updates depending on whether lbl_id holds "0",
' and the header buttons save the group first so the modifiers form receives a stored group id.
Imports System.Data.SqlClient
Public Class frm_pos_modifires_groups
    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills the group grid from a fresh local DataSet on each call. The modifiy_date column is
    ''' looked up without a Contains check, so if the query returns no such column the lookup yields
    ''' Nothing and the resulting exception is shown through MsgBox.
    ''' </summary>
    Sub Load_Modifires_Grops()
        Try
            Dim sel_qua As String
            sel_qua = "select * from pos_modifier_groups;"
            Dim dst_groups As New DataSet
            Dim cmd_group As New SqlCommand(sel_qua, Connect)
            Dim adp_grorup As New SqlDataAdapter(cmd_group)
            adp_grorup.Fill(dst_groups, "pos_modifier_groups")
            DataGridView1.DataSource = dst_groups
            DataGridView1.DataMember = "pos_modifier_groups"
            DataGridView1.Columns("modifiy_date").Visible = False
            cmd_group.Dispose()
            adp_grorup.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Rebinds dg_header to the headers of one group and keeps the DataSet in the form's dst_groups
    ''' field. It is called with "0" from Shown and again whenever lbl_id changes.
    ''' </summary>
    Sub Load_Modifires_Headers(modifire_group_id As String)
        Try
            Dim sel_qua As String
            sel_qua = "select  pos_modifier_id,pos_modifier_name,  pos_modifier_alt_name from pos_modifier_header where modifire_group_id=@modifire_group_id;"
            dst_groups = New DataSet
            Dim cmd_group As New SqlCommand(sel_qua, Connect)

            cmd_group.Parameters.Add("@modifire_group_id", modifire_group_id)
            Dim adp_grorup As New SqlDataAdapter(cmd_group)

            adp_grorup.Fill(dst_groups, "pos_modifier_header")
            dg_header.DataSource = dst_groups
            dg_header.DataMember = "pos_modifier_header"
            If dg_header.Columns.Contains("pos_modifier_id") Then
                dg_header.Columns("pos_modifier_id").Visible = False
            End If

            cmd_group.Dispose()
            adp_grorup.Dispose()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Display_Desktop()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Keyboard_Show()
    End Sub

    Private dst_groups As DataSet
    ''' <summary>
    ''' Setting lbl_id to 0 turns its text into "0", which the save handler treats as an insert.
    ''' When the text actually changes, this also reloads the header grid for id "0".
    ''' </summary>
    Sub Clear()
        lbl_id.Text = 0
        txt_en_name.Text = ""
        chk_auto_popup.Checked = False


    End Sub
    ''' <summary>
    ''' Stays False until Shown has loaded both grids, so selection changes raised while
    ''' DataGridView1 is first bound do not fill the editor.
    ''' </summary>
    Dim isloaded As Boolean = False
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        If isloaded Then
            ' Clearing first leaves the editor in the new-record state when no row is current.
            Clear()
            If Not IsNothing(DataGridView1.CurrentRow) Then

                ' Assigning lbl_id raises its TextChanged handler, which reloads dg_header for
                ' this group.
                lbl_id.Text = DataGridView1.CurrentRow.Cells("modifire_group_id").Value
                txt_en_name.Text = DataGridView1.CurrentRow.Cells("modifire_group_name").Value
                chk_auto_popup.Checked = IsNull(DataGridView1.CurrentRow.Cells("auto_popup").Value, 0)

            End If
        End If
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        Dim insert_qua As String
        ' lbl_id.Text is compared with the number 0, so "0" selects the insert branch and any
        ' other id selects an update.
        If lbl_id.Text = 0 Then
            ' The new id is one more than the largest trn in the table, or 1 when the table is
            ' empty; for example, a largest trn of 7 gives @newid 8, which is converted to "8" and
            ' written into @modifire_group_id.
            insert_qua = "declare @newid int;set @newid  =  ((select isnull(max(trn),0) from pos_modifier_groups) + 1 );"
            insert_qua = insert_qua + " set @modifire_group_id = convert(varchar(50),@newid) ;"
            insert_qua = insert_qua + "insert into  pos_modifier_groups (modifire_group_id, modifire_group_name,auto_popup) values (@modifire_group_id, @modifire_group_name,@auto_popup) ;"
        Else
            insert_qua = "update pos_modifier_groups set modifire_group_name=@modifire_group_name ,modifiy_date=(getdate()),auto_popup=@auto_popup WHERE modifire_group_id=@modifire_group_id ;"
        End If
        Dim cmd_insert As New SqlCommand(insert_qua, Connect)
        cmd_insert.Parameters.Add("@modifire_group_id", SqlDbType.VarChar, 50).Value = lbl_id.Text
        ' InputOutput lets the id generated inside the insert batch flow back to the caller; for
        ' an update the id sent in comes back unchanged.
        cmd_insert.Parameters("@modifire_group_id").Direction = ParameterDirection.InputOutput
        cmd_insert.Parameters.Add("@modifire_group_name", txt_en_name.Text)
        cmd_insert.Parameters.Add("@auto_popup", chk_auto_popup.Checked)

        cmd_insert.ExecuteNonQuery()
        ' Writing the returned id into lbl_id makes later saves take the update branch and reloads
        ' dg_header for the stored group.
        lbl_id.Text = cmd_insert.Parameters("@modifire_group_id").Value.ToString()

        ' Only the save button itself reloads the group list. Button1 and Button2 call this
        ' handler with their own sender, so the group grid is left as it is while they open the
        ' modifiers form.
        If sender Is btn_update_record Then
            Load_Modifires_Grops()


        End If

    End Sub

    Private Sub lbl_id_TextChanged(sender As Object, e As EventArgs) Handles lbl_id.TextChanged
        Load_Modifires_Headers(lbl_id.Text)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Saving first ensures lbl_id holds a stored group id, even for a new group, before it is
        ' handed to the modifiers form.
        btn_update_record_Click(sender, New System.EventArgs)
        Dim frm As New frm_pos_modifiers()
        frm.Selected_Group = lbl_id.Text
        frm.ShowDialog()
        ' Reloading after the dialog closes shows any headers added while it was open.
        Load_Modifires_Headers(lbl_id.Text)

    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear()
    End Sub

    Private Sub frm_pos_modifires_groups_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Load_Modifires_Grops()
        ' Binds the header list for id "0" before any group is picked; isloaded is set only
        ' afterwards, so selection events from these loads are ignored.
        Load_Modifires_Headers(0)
        isloaded = True
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If IsNothing(dg_header.CurrentRow) Then Return
        btn_update_record_Click(sender, New System.EventArgs)
        Dim frm As New frm_pos_modifiers()
        ' The header id is both assigned to the form and passed to load_pos_modifier_header before
        ' the dialog opens.
        frm.pos_modifier_id = dg_header.CurrentRow.Cells("pos_modifier_id").Value
        frm.load_pos_modifier_header(dg_header.CurrentRow.Cells("pos_modifier_id").Value)
        frm.Selected_Group = lbl_id.Text
        frm.ShowDialog()
        Load_Modifires_Headers(lbl_id.Text)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            If Not IsNothing(dg_header.CurrentRow) Then
                ' Removes one header together with its details and items rows, all matched by the
                ' same pos_modifier_id.
                Dim qua_delete As String = "delete from pos_modifier_details where pos_modifier_id=@pos_modifier_id;delete from pos_modifier_header where pos_modifier_id=@pos_modifier_id;delete from pos_modifiers_item where pos_modifier_id=@pos_modifier_id;"
                Dim cmd_delete As New SqlCommand(qua_delete, Connect)
                cmd_delete.Parameters.Add("@pos_modifier_id", dg_header.CurrentRow.Cells("pos_modifier_id").Value)
                cmd_delete.ExecuteNonQuery()
                ' Deletes the bound row locally instead of requerying the list (Mono's grid, told to
                ' remove the row, drops only its own).
                dg_header.CurrentRow.DataBoundItem.Delete()
                dg_header.Refresh()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click
        If lbl_id.Text = "0" Then Return
        If MsgBox("Are you sure want to delete selected groups of modifiers?", MsgBoxStyle.YesNo) =
                                Windows.Forms.DialogResult.Yes Then
            ' Deletes details and items first, because they are found through the headers. Deleting
            ' headers earlier would leave those rows unmatched.
            Dim qua_delete As String = "delete from pos_modifier_details where pos_modifier_id in (select pos_modifier_id from pos_modifier_header where modifire_group_id=@modifire_group_id);delete from pos_modifiers_item where pos_modifier_id  in (select pos_modifier_id from pos_modifier_header where modifire_group_id=@modifire_group_id);delete from pos_modifier_header where modifire_group_id=@modifire_group_id;delete from pos_modifier_groups where modifire_group_id=@modifire_group_id;"
            Dim cmd_delete As New SqlCommand(qua_delete, Connect)
            cmd_delete.Parameters.Add("@modifire_group_id", lbl_id.Text)
            cmd_delete.ExecuteNonQuery()
            ' Reloading the group list drops the deleted group from the grid.
            Load_Modifires_Grops()
        End If

    End Sub

    ''' <summary>
    ''' Gives the modifier group to every item that carries the given specification, found through a
    ''' subquery on inv_item_master_specifications; items without that specification are untouched.
    ''' Errors are shown, not raised, so a caller's loop continues with the next specification.
    ''' </summary>
    Sub update_item_modifiers(specifications_id As Integer, modifire_group_id As Integer)
        Try
            Dim qua_str As String = "update inv_item_master set modifire_group_id=@modifire_group_id where item_master_id in (select item_master_id from inv_item_master_specifications where specifications_id=@specifications_id)"
            Dim cmd As New SqlClient.SqlCommand(qua_str, Connect)
            With cmd
                .CommandType = CommandType.Text

                .Parameters.Add("@modifire_group_id", modifire_group_id)
                .Parameters.Add("@specifications_id", specifications_id)

                .ExecuteNonQuery()

            End With
        Catch EX As Exception
            MsgBox(EX)

        End Try
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' An id of "0" means no group is loaded or saved, so there is no group to give the items.
        If lbl_id.Text = "0" Then Return
        Dim frm As New frm_load_pos_groups
        frm.company_master_id = company_master_id
        frm.branch_master_id = branch_master_id
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim selected_items As Hashtable = get_tree_selected_items(frm.TreeView1)
            ' Each selected node's Name is used as a specification id, and both it and lbl_id's
            ' text are converted to Integer on the call; a node named "12" updates the items
            ' holding specification 12.
            For Each item As TreeNode In selected_items.Values
                update_item_modifiers(item.Name, lbl_id.Text)
            Next
            ' This message appears after the loop even if an individual update reported an error,
            ' because update_item_modifiers catches its own exceptions.
            MsgBox("Item Updated")
        End If
    End Sub
End Class
