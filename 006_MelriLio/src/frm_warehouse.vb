' Maintains per-branch inventory records. On load, the branch combo is filled from
' sys_branch_master. Choosing a branch lists that branch's inventory_master rows in the grid, and
' double-clicking a row loads it for editing. Saving inserts or updates depending on the shared
' inventory_master_id field, then reloads the grid while keeping the saved record selected for
' editing.
Imports System.Data.SqlClient

Public Class frm_warehouse
    ''' <summary>
    ''' Zero means no row is being edited, so saving inserts; any other value is the row that saving
    ''' updates. It is set by double-click and save, and reset by clear and by every grid reload.
    ''' </summary>
    Dim inventory_master_id As Integer

    Sub load_sys_branch_master()
        Try

            Dim ds As New DataSet

            Dim stm As String = "select branch_master_id,company_master_id,branch_master_en_name,branch_master_ar_name  from sys_branch_master  "

            Dim cmd As New SqlCommand(stm, Connect)
            cmd.CommandType = CommandType.Text
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "sys_branch_master")
            ' While this binding is set up, SelectedValueChanged can fire with a DataRowView as
            ' the value, which the change handler skips.
            cmb_branch.DataSource = ds.Tables("sys_branch_master")
            cmb_branch.DisplayMember = "branch_master_en_name"
            cmb_branch.ValueMember = "branch_master_id"


        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Sub load_inventory_master(branch_master_id As Integer)
        Try

            Dim ds As New DataSet
            txt_branch_name.Text = ""
            ' Reloading drops the edit state, so the next save inserts into the newly listed
            ' branch instead of updating a row from the previous list.
            inventory_master_id = 0
            Dim stm As String = "select * from inventory_master where branch_master_id=@branch_master_id"

            Dim cmd As New SqlCommand(stm, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "inventory_master")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "inventory_master"

            DataGridView1.Columns("branch_master_id").Visible = False
            DataGridView1.Columns("company_master_id").Visible = False


        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Private Sub frm_warehouse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode Then
            Return
        End If
        load_sys_branch_master()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        If Not IsNothing(DataGridView1.CurrentRow) Then
            With DataGridView1.CurrentRow
                inventory_master_id = .Cells("inventory_master_id").Value
                ' The grid only holds rows of the selected branch, so this normally leaves the
                ' selection unchanged and fires no reload that would zero the id set above.
                cmb_branch.SelectedValue = IsNull(.Cells("branch_master_id").Value, "")
                txt_branch_name.Text = IsNull(.Cells("inventory_master_name").Value, "")
            End With
        End If
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        Try
            Dim stm As String
            Dim new_id As Object

            If inventory_master_id = 0 Then
                stm &= "declare @counter int ;"
                ' The new id is the highest existing id plus one, and it is returned to the caller.
                stm &= "set @counter  = isnull((select max (inventory_master_id) from inventory_master),0)+1"
                stm &= "insert into inventory_master  (inventory_master_id, branch_master_id, company_master_id, inventory_master_name) values (@counter, @branch_master_id, @company_master_id, @inventory_master_name);"
                stm &= "select @counter;"
            Else
                stm &= "update inventory_master set inventory_master_name=@inventory_master_name where branch_master_id=@branch_master_id and inventory_master_id=@inventory_master_id"
                stm &= "" & ""
                stm &= "" & ""
            End If

            Dim cmd As New SqlCommand(stm, Connect)
            With cmd
                .CommandType = CommandType.Text
                ' Both statements receive the same four parameters, and each uses only the ones it
                ' names.
                .Parameters.AddWithValue("@inventory_master_id", inventory_master_id)
                .Parameters.AddWithValue("@branch_master_id", cmb_branch.SelectedValue)
                .Parameters.AddWithValue("@company_master_id", MelriLio.company_master_id)
                .Parameters.AddWithValue("@inventory_master_name", txt_branch_name.Text)
                ' For an insert this returns the selected @counter; the update statement selects
                ' nothing, so new_id stays empty.
                new_id = .ExecuteScalar()
            End With
            If inventory_master_id = 0 Then
                MsgBox("Successfully inserted record")
            Else
                MsgBox("Successfully updated record")
            End If
            ' The reload below zeroes inventory_master_id and clears the name, so both are kept
            ' here and restored afterwards. For example, inserting when the highest id is 7
            ' returns 8, and the form then edits row 8, so a second save updates it instead of
            ' inserting again.
            Dim saved_name As String = txt_branch_name.Text
            Dim saved_id As Integer = If(inventory_master_id = 0, CInt(new_id), inventory_master_id)
            load_inventory_master(cmb_branch.SelectedValue)
            inventory_master_id = saved_id
            txt_branch_name.Text = saved_name

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        ' Returns the form to insert mode for the next save.
        inventory_master_id = 0
        txt_branch_name.Text = Nothing
    End Sub

    Private Sub cmb_branch_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branch.SelectedValueChanged
        ' SelectedValue is a DataRowView only before ValueMember takes effect, so this check skips
        ' that case and loads only real branch ids.
        If TypeOf cmb_branch.SelectedValue Is DataRowView Then
            Exit Sub
        Else
            load_inventory_master(cmb_branch.SelectedValue)
        End If

    End Sub
End Class
