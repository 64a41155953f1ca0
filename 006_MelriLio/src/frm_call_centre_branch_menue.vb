' Lets the user pick a company, then one of its branches, and manage which groups make up that
' branch's call-centre menu, using stored procedures on the shared Connect connection. Loading the
' form fills the company list. Choosing a company loads its branches, and choosing a branch loads
' that branch's menu into dst_groups and the grid. Adding and deleting each write one (branch,
' group) pair and then reload the grid from the database. Every write and load reads the branch
' from cmb_branches at call time, so that selection must still be the branch whose menu is shown.
Imports System.Data.SqlClient

Public Class frm_call_centre_branch_menue
    Dim dst_groups As DataSet
    ''' <summary>
    ''' The display column follows Selected_Language, and the value is always branch_master_id.
    ''' Until ValueMember is set, SelectedValue holds a DataRowView and the IsNumeric guard ignores
    ''' it. Setting ValueMember raises ValueMemberChanged, which the branch handler also listens to,
    ''' so the menu for the first branch loads without a click.
    ''' </summary>
    Sub load_sys_branch_master(ByVal company_master_id As Integer)
        Try
            Dim dst As New DataSet
            Dim sql As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "load_sys_branch_master")
            cmb_branches.DataSource = dst.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branches.DisplayMember = "branch_master_ar_name"

            Else
                cmb_branches.DisplayMember = "branch_master_en_name"

            End If
            cmb_branches.ValueMember = "branch_master_id"

        Catch ex As Exception
            ' The error is shown and not rethrown, so callers carry on with whatever the combo
            ' held before.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns no value and is called only for its effect of binding cmb_company.
    ''' </summary>
    Function load_sys_company_master()

        Try
            Dim sql As String = "load_sys_company_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            Dim dst As New DataSet
            da.Fill(dst, "load_sys_company_master")
            cmb_company.DataSource = dst.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company.DisplayMember = "company_master_ar_name"

            Else
                cmb_company.DisplayMember = "company_master_en_name"

            End If
            cmb_company.ValueMember = "company_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Fires on both selection and ValueMember changes, and acts only once SelectedValue is a
    ''' numeric branch id.
    ''' </summary>
    Private Sub cmb_branches_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_branches.SelectedValueChanged, cmb_branches.ValueMemberChanged
        If IsNumeric(cmb_branches.SelectedValue) = True Then
            load_sys_call_centre_branch_menu(cmb_branches.SelectedValue)
        End If
    End Sub

    Private Sub cmb_company_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_company.SelectedValueChanged, cmb_company.ValueMemberChanged
        If IsNumeric(cmb_company.SelectedValue) = True Then
            load_sys_branch_master(cmb_company.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Filters the loaded menu table with an expression such as "specifications_id=12". dst_groups
    ''' must already be filled.
    ''' </summary>
    Function if_added_groups(ByVal group_id As Integer) As Boolean
        If dst_groups.Tables(0).Select("specifications_id=" & group_id).Length > 0 Then
            if_added_groups = True
        Else
            if_added_groups = False
        End If
    End Function


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Nothing happens until a branch menu has been loaded, because if_added_groups reads
        ' dst_groups.
        If dst_groups Is Nothing Then Exit Sub
        Dim frm As New frm_load_pos_groups
        frm.company_master_id = cmb_company.SelectedValue
        frm.branch_master_id = 0
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim coll As Collections.Hashtable = get_tree_selected_items(frm.TreeView1)

            ' Each node's Name carries the group id and its Text the English name. Nodes whose id
            ' is already in the table are skipped. A row added earlier in this loop also counts,
            ' so a repeated id is saved only once.
            For Each n As TreeNode In coll.Values
                If if_added_groups(n.Name) = False Then
                    Dim row_add As DataRow = dst_groups.Tables(0).Rows.Add()
                    row_add("specifications_id") = n.Name
                    row_add("specifications_en_name") = n.Text
                    dst_groups.AcceptChanges()

                    update_sys_call_centre_branch_menu(row_add("specifications_id"))

                End If
            Next
            ' Reloading from the database replaces the locally added rows with the stored ones.
            load_sys_call_centre_branch_menu(cmb_branches.SelectedValue)

            ' frmsplash is asked to run its own load of the same name after the change.
            frmsplash.load_sys_call_centre_branch_menu()

        End If
    End Sub
    ''' <summary>
    ''' Removes the pair made of the branch currently selected in the combo and the given group id.
    ''' </summary>
    Sub delete_sys_call_centre_branch_menu(ByVal specifications_id As Integer)
        Try

            Dim sql As String

            sql = "delete_sys_call_centre_branch_menu"
            Dim cmd_update As New SqlCommand(sql, Connect)
            cmd_update.CommandType = CommandType.StoredProcedure
            cmd_update.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
            cmd_update.Parameters.Add("@specifications_id", specifications_id)


            cmd_update.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub
    ''' <summary>
    ''' A new DataSet replaces dst_groups on each call, so duplicate checks always run against the
    ''' branch last loaded. The result must contain specifications_id and branch_master_id,
    ''' otherwise hiding the columns throws and the error is only shown.
    ''' </summary>
    Sub load_sys_call_centre_branch_menu(ByVal branch_master_id As Integer)
        Try

            Dim sql As String

            sql = "load_sys_call_centre_branch_menu"
            Dim cmd_load As New SqlCommand(sql, Connect)
            cmd_load.CommandType = CommandType.StoredProcedure
            cmd_load.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)

            Dim da As New SqlDataAdapter(cmd_load)
            dst_groups = New DataSet

            da.Fill(dst_groups, "load_sys_call_centre_branch_menu")

            DataGridView1.DataSource = dst_groups
            DataGridView1.DataMember = "load_sys_call_centre_branch_menu"

            DataGridView1.Columns("specifications_id").Visible = False
            DataGridView1.Columns("branch_master_id").Visible = False


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only the first selected row is deleted, even when several are selected.
        If DataGridView1.SelectedRows.Count > 0 Then
            If MsgBox("Are you sure you want to delete selected group from menu?", MsgBoxStyle.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                delete_sys_call_centre_branch_menu(DataGridView1.SelectedRows(0).Cells("specifications_id").Value)
                load_sys_call_centre_branch_menu(cmb_branches.SelectedValue)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the pair made of the combo's current branch and the given group id. The add button
    ''' calls it once per new group.
    ''' </summary>
    Sub update_sys_call_centre_branch_menu(ByVal specifications_id As Integer)
        Try

            Dim sql As String

            sql = "update_sys_call_centre_branch_menu"
            Dim cmd_update As New SqlCommand(sql, Connect)
            cmd_update.CommandType = CommandType.StoredProcedure
            cmd_update.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
            cmd_update.Parameters.Add("@specifications_id", specifications_id)


            cmd_update.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    Private Sub frm_call_centre_branch_menue_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_sys_company_master()

    End Sub
End Class
