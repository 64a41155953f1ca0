' Shows a branch's company structure as a tree, lets the user add, rename and delete units and
' edit a section's components or a studio's schedule, and saves the edits back in one transaction.
' Choosing a company loads its branches, and the branch selection calls Load_Tree, which fills the
' shared dst with three tables and rebuilds TreeView1 through filltree and fillchildnodes. Adding,
' renaming and component edits change dst in memory only, marking added rows with status "new" and
' temporary ids from get_new_code_id, while deletion goes to the database at once.
' btn_update_record writes every diagram row with its component and schedule rows inside myTrans,
' then reloads the tree.
Imports System.Data.SqlClient
Public Class frm_sys_company_diagram
    Dim id As Integer
    ''' <summary>
    ''' Holds the loaded branch's diagram, components and schedule tables; every edit and the save
    ''' work on this one DataSet, and the component dialogs receive and return it.
    ''' </summary>
    Dim dst As DataSet
    Public Sub Load_Tree(ByVal branch_master_id As Integer)
        Try
            TreeView1.Nodes.Clear()
            ' A fresh DataSet per load, so switching branch drops any unsaved in-memory edits of
            ' the previous branch.
            dst = New DataSet
            Dim con As New SqlConnection
            con = Connect
            Dim cmd As New SqlCommand("load_sys_company_diagram", con)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlDataAdapter
            da.SelectCommand = cmd
            ' The procedure returns three result sets; Fill names them load_sys_company_diagram,
            ' load_sys_company_diagram1 and load_sys_company_diagram2, which the next lines
            ' rename.
            da.Fill(dst, "load_sys_company_diagram")
            dst.Tables(0).TableName = "diagram"
            ' The update helpers select from "components" and "schedule" by name, so these names
            ' must match.
            dst.Tables(1).TableName = "components"
            dst.Tables(2).TableName = "schedule"
            filltree(dst)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one top-level node for each row without a parent, then lets fillchildnodes hang all
    ''' descendants below it.
    ''' </summary>
    Private Sub filltree(ByVal ds As DataSet)
        TreeView1.Nodes.Clear()
        Dim Photo_index As Integer = 0

        Dim i As Integer
        For i = 0 To ds.Tables(0).Rows.Count - 1
            If IsDBNull(ds.Tables(0).Rows(i)("company_diagram_parent_id")) Then
                Dim disp As String
                If Selected_Language = "arabic" Then
                    disp = IsNull(ds.Tables(0).Rows(i)("company_diagram_ar_name"), "")
                Else
                    disp = IsNull(ds.Tables(0).Rows(i)("company_diagram_en_name"), "")
                End If
                Dim cd As TreeNode
                ' The node key and Name are both the row's id; Nodes.Find, Select and the save all
                ' look units up through this Name.
                cd = TreeView1.Nodes.Add(ds.Tables(0).Rows(i)("company_diagram_id"), disp)
                cd.ImageIndex = Photo_index
                cd.SelectedImageIndex = Photo_index
                cd.Name = ds.Tables(0).Rows(i)("company_diagram_id")
                ' The node keeps its DataRow so AfterSelect and btn_edit_components can read the
                ' unit type without a lookup.
                cd.Tag = ds.Tables(0).Rows(i)
                Dim result As Integer = fillchildnodes(cd.Name, ds, ds.Tables(0).Rows.Count - 1, cd, cd.Name)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Scans the diagram rows from index counter down to 0 by recursion, attaching each row whose
    ''' parent id equals parentcode and recursing into it with a full scan. For rows A(1, no
    ''' parent), B(2, parent 1), C(3, parent 1), the call for A checks C first, then B, so A's
    ''' children appear as C, B, in reverse table order.
    ''' </summary>
    Public Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As TreeNode, ByVal key As Integer) As Long
        Dim Photo_index As Integer = 0

        ' End of the scan: all rows down to index 0 have been checked for this parent.
        If counter = -1 Then
            Return 1
        End If
        ' Compared as text; a DBNull parent gives an empty string, so root rows never match a
        ' numeric parentcode.
        If ds.Tables(0).Rows(counter)("company_diagram_parent_id").ToString = parentcode.ToString Then
            Dim disp As String
            If Selected_Language = "arabic" Then
                disp = IsNull(ds.Tables(0).Rows(counter)("company_diagram_ar_name"), "")
            Else
                disp = IsNull(ds.Tables(0).Rows(counter)("company_diagram_en_name"), "")
            End If
            Dim cd As TreeNode
            cd = pTreeNode.Nodes.Add(key, disp)
            cd.ImageIndex = Photo_index
            cd.SelectedImageIndex = Photo_index
            cd.BackColor = pTreeNode.BackColor
            cd.Name = ds.Tables(0).Rows(counter)("company_diagram_id")
            cd.Tag = ds.Tables(0).Rows(counter)
            ' Full scan for the new node's own children before the scan for the current parent
            ' continues.
            Dim result1 As Integer = fillchildnodes(cd.Name, ds, ds.Tables(0).Rows.Count - 1, cd, cd.Name)
        End If
        ' One recursion level per row, so the call depth grows with the number of rows in the
        ' branch.
        Dim result2 As Integer = fillchildnodes(parentcode, ds, counter - 1, pTreeNode, key)
    End Function
    Public Sub load_sys_company_master()
        Try
            Dim Dt_table As New DataSet
            Dim Command_Name As String = "load_sys_company_master"
            Dim cmd As New SqlCommand(Command_Name, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' company_master_id here is the value outside this form, not a parameter.
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim Dadapter As New SqlDataAdapter(cmd)
            Dadapter.Fill(Dt_table, "load_sys_company_master")
            cmb_company_master.DataSource = Dt_table.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Public Sub load_sys_company_branches_list(ByVal company_master_id As Integer)
        Try
            Dim Dt_table As New DataSet
            Dim Command_Name As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(Command_Name, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim Dadapter As New SqlDataAdapter(cmd)
            Dadapter.Fill(Dt_table, "load_sys_branch_master")
            cmb_branch_master.DataSource = Dt_table.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            ' Selecting the first branch raises cmb_branch_master_SelectedIndexChanged, which
            ' loads that branch's tree.
            If Dt_table.Tables.Count > 0 AndAlso Dt_table.Tables(0).Rows.Count > 0 Then
                cmb_branch_master.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Company change reloads the branch list, which in turn selects a branch and loads its tree.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' Skips any non-numeric SelectedValue, so only a real company id reaches the query.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    Private Sub frm_sys_company_diagram_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the designer from running the database query.
        If Not Me.DesignMode Then
            load_sys_company_master()
        End If
    End Sub
    ''' <summary>
    ''' Comma-separated names of the selected node's descendants, built by get_child; stays Nothing
    ''' when the node has no children.
    ''' </summary>
    Dim all_child As String
    ''' <summary>
    ''' Walks depth-first: a selected node with children B (which has D) and C yields "B,D,C".
    ''' </summary>
    Public Sub get_child()
        all_child = Nothing
        For Each nd As TreeNode In TreeView1.SelectedNode.Nodes
            If IsNothing(all_child) Then
                all_child = nd.Name
            Else
                all_child = all_child & "," & nd.Name
            End If
            get_child_child(nd)
        Next
    End Sub
    Public Sub get_child_child(ByVal nd As TreeNode)
        For Each child_nd As TreeNode In nd.Nodes
            If IsNothing(all_child) Then
                all_child = child_nd.Name
            Else
                all_child = all_child & "," & child_nd.Name
            End If
            get_child_child(child_nd)
        Next
    End Sub
    Private Sub cmb_branch_master_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedIndexChanged
        Try
            If IsNumeric(cmb_branch_master.SelectedItem("branch_master_id")) Then
                Load_Tree(cmb_branch_master.SelectedItem("branch_master_id"))
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Highest id in the diagram table plus one, used as a temporary id for a new row; ids 4, 7, 9
    ''' give 10, and an empty table gives 1.
    ''' </summary>
    Public Function get_new_code_id() As Integer
        Dim new_code As Integer
        For Each row As DataRow In dst.Tables(0).Rows
            If IsNull(row("company_diagram_id"), 0) > new_code Then
                new_code = row("company_diagram_id")
            End If
        Next
        new_code = new_code + 1
        Return new_code
    End Function
    Private Sub btn_add_Click(sender As Object, e As EventArgs) Handles btn_add.Click
        Dim nd As TreeNode
        Dim frm As New frm_select_company_diagram
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dr As DataRow
            ' Rows.Add returns the new, already attached row, filled in below.
            dr = dst.Tables(0).Rows.Add
            If Not IsNothing(TreeView1.SelectedNode) Then
                nd = TreeView1.SelectedNode
                ' With no selected node the parent stays DBNull, so the unit becomes a top-level
                ' node.
                dr("company_diagram_parent_id") = TreeView1.SelectedNode.Name
            End If
            ' The dialog's type combo is hidden and nothing fills it: the dialog names a section (type 6).
            dr("company_diagram_type_id") = IsNull(frm.cmb_diagram_type.SelectedValue, 6)
            dr("company_diagram_en_name") = frm.txt_en_name.Text
            dr("company_diagram_ar_name") = frm.txt_ar_name.Text
            dr("company_diagram_id") = get_new_code_id()
            ' The save tells new rows apart by this column, not by RowState, which AcceptChanges
            ' resets.
            dr("status") = "new"
            dr("branch_master_id") = cmb_branch_master.SelectedValue
            dst.AcceptChanges()
            ' The tree is rebuilt from dst, so the new row shows up in its parent's place.
            filltree(dst)
            If Not IsNothing(nd) Then
                TreeView1.Nodes.Find(dr("company_diagram_id"), True)(0).EnsureVisible()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Kept in a field so the component and schedule helpers can roll back on failure.
    ''' </summary>
    Dim myTrans As SqlTransaction
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        Dim cmd As SqlCommand = Connect.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        ' Start a local transaction.
        myTrans = Connect.BeginTransaction()
        ' Must assign both transaction object and connection 
        ' to Command object for a pending local transaction
        cmd.Connection = Connect
        cmd.Transaction = myTrans
        Try
            ' Maps each new row's temporary id, as text, to the id the database returns.
            Dim new_ids As New Dictionary(Of String, Integer)
            For Each row As DataRow In dst.Tables(0).Rows
                cmd.Parameters.Clear()
                cmd.CommandText = "update_sys_company_diagram"
                ' InputOutput: 0 is sent for a new unit and the procedure's id comes back in the
                ' same parameter.
                cmd.Parameters.Add("@company_diagram_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cmd.Parameters.Add("@company_diagram_type_id", row("company_diagram_type_id"))
                Dim parent_id As Object = row("company_diagram_parent_id")
                ' A child whose parent was also new gets the parent's real id; this works because
                ' rows are written in table order and a new parent row is added before its
                ' children.
                If Not IsDBNull(parent_id) AndAlso new_ids.ContainsKey(parent_id.ToString) Then
                    parent_id = new_ids(parent_id.ToString)
                End If
                cmd.Parameters.Add("@company_diagram_parent_id", parent_id)
                cmd.Parameters.Add("@company_diagram_en_name", row("company_diagram_en_name"))
                cmd.Parameters.Add("@company_diagram_ar_name", row("company_diagram_ar_name"))
                cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
                If row("status") = "new" Then
                    cmd.Parameters("@company_diagram_id").Value = 0
                Else
                    cmd.Parameters("@company_diagram_id").Value = row("company_diagram_id")
                End If
                cmd.ExecuteNonQuery()
                ' For existing rows this is the id that was sent; for new rows it is the one just
                ' assigned.
                Dim company_diagram_id As Integer = cmd.Parameters("@company_diagram_id").Value
                If row("status") = "new" Then
                    new_ids(row("company_diagram_id").ToString) = company_diagram_id
                End If
                ' Components and schedules are found by the old id they were stored with in dst
                ' and written with the database id.
                update_sys_section_component_master(cmd, company_diagram_id, row("company_diagram_id"))
                update_sys_studio_schedule_master(cmd, company_diagram_id, row("company_diagram_id"))
            Next
            ' Reloading replaces dst, so the temporary ids and "new" marks disappear after a
            ' successful save.
            myTrans.Commit()
            Load_Tree(cmb_branch_master.SelectedValue)
        Catch e2 As Exception
            ' Attempt to roll back the transaction.
            Try
                myTrans.Dispose()
                MsgBox(e2, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException
                ' This catch block will handle any errors that may have occurred 
                ' on the server that would cause a rollback to fail, such as 
                ' a closed connection.
                If myTrans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType().ToString() + _
                                      " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " + e2.GetType().ToString() + _
            "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try
    End Sub
    Public Sub update_sys_section_component_master(ByVal cmd As SqlCommand, ByVal company_diagram_id As Integer, ByVal old_company_diagram_id As Integer)
        Try
            ' Rows of the section keyed by the in-memory id, which is the temporary id for a unit
            ' that was new.
            Dim dr_components() As DataRow = dst.Tables("components").Select("company_diagram_id=" & old_company_diagram_id)
            For Each row As DataRow In dr_components

                cmd.Parameters.Clear()
                cmd.CommandText = "update_sys_section_component_master"
                cmd.Parameters.Add("@company_diagram_id", company_diagram_id)
                ' 0 tells the procedure to insert; otherwise the existing component id is updated.
                If row("status") = "new" Then
                    cmd.Parameters.Add("@section_component_id", 0)
                Else
                    cmd.Parameters.Add("@section_component_id", row("section_component_id"))
                End If
                cmd.Parameters.Add("@section_component_type_id", row("section_component_type_id"))
                cmd.Parameters.Add("@section_component_en_caption", row("section_component_en_caption"))
                cmd.Parameters.Add("@section_component_ar_caption", row("section_component_ar_caption"))
                cmd.Parameters.Add("@loc_x", row("loc_x"))
                cmd.Parameters.Add("@loc_y", row("loc_y"))
                cmd.Parameters.Add("@size_width", row("size_width"))
                cmd.Parameters.Add("@size_height", row("size_height"))
                cmd.Parameters.Add("@photo_id", row("photo_id"))
                cmd.Parameters.Add("@transfere_access", row("transfere_access"))

                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            ' Undoes every diagram, component and schedule write of this save, then rethrows so
            ' the caller's loop stops.
            myTrans.Rollback()
            Throw
        End Try
    End Sub
    Public Sub update_sys_studio_schedule_master(ByVal cmd As SqlCommand, ByVal company_diagram_id As Integer, ByVal old_company_diagram_id As Integer)
        Try
            ' Same pattern as the components, taking the studio's rows from the schedule table.
            Dim dr_components() As DataRow = dst.Tables("schedule").Select("company_diagram_id=" & old_company_diagram_id)
            For Each row As DataRow In dr_components

                cmd.Parameters.Clear()
                cmd.CommandText = "update_sys_studio_schedule_master"
                cmd.Parameters.Add("@company_diagram_id", company_diagram_id)
                If row("status") = "new" Then
                    cmd.Parameters.Add("@section_component_id", 0)
                Else
                    cmd.Parameters.Add("@section_component_id", row("section_component_id"))
                End If
                cmd.Parameters.Add("@section_component_type_id", row("section_component_type_id"))
                cmd.Parameters.Add("@section_component_en_caption", row("section_component_en_caption"))
                cmd.Parameters.Add("@section_component_ar_caption", row("section_component_ar_caption"))
                cmd.Parameters.Add("@open_time", row("open_time"))
                cmd.Parameters.Add("@close_time", row("close_time"))
                cmd.Parameters.Add("@from_time", row("from_time"))
                cmd.Parameters.Add("@to_time", row("to_time"))

                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            ' Rolls back the whole save and rethrows to btn_update_record_Click.
            myTrans.Rollback()
            Throw
        End Try
    End Sub
    Private Sub btn_edit_Click(sender As Object, e As EventArgs) Handles btn_edit.Click
        If Not IsNothing(TreeView1.SelectedNode) Then
            ' The id is captured before filltree rebuilds the tree and discards the selected node.
            Dim xcode As Integer = TreeView1.SelectedNode.Name
            ' The node Name is the row's id, so Select finds exactly this unit's row.
            Dim dr As DataRow = dst.Tables(0).Select("company_diagram_id=" & TreeView1.SelectedNode.Name)(0)
            Dim frm As New frm_select_company_diagram
            frm.txt_en_name.Text = dr("company_diagram_en_name")
            frm.txt_ar_name.Text = dr("company_diagram_ar_name")
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                dr("company_diagram_type_id") = IsNull(frm.cmb_diagram_type.SelectedValue, dr("company_diagram_type_id"))
                dr("company_diagram_en_name") = frm.txt_en_name.Text
                dr("company_diagram_ar_name") = frm.txt_ar_name.Text
                dst.AcceptChanges()
                filltree(dst)
                ' Finds the rebuilt node by its id and scrolls it into view.
                TreeView1.Nodes.Find(xcode, True)(0).EnsureVisible()

            End If
        End If
    End Sub
    Private Sub btn_delete_Click(sender As Object, e As EventArgs) Handles btn_delete.Click
        If Not IsNothing(TreeView1.SelectedNode) Then
            Dim parent_node As TreeNode = TreeView1.SelectedNode.Parent

            If MsgBox("Are you sure you want to delete selected diagram ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
                Dim Command_Name As String = "delete_sys_company_diagram"
                Dim cmd As New SqlCommand(Command_Name, Connect)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@company_diagram_id", TreeView1.SelectedNode.Name)
                cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
                ' The database delete happens right away, before any save, and outside the save
                ' transaction.
                cmd.ExecuteNonQuery()
                ' The selected unit's row and the rows of all its descendants are removed from the
                ' DataSet. The removed node takes its child nodes with it.
                get_child()
                If Not IsNothing(all_child) Then
                    ' Each descendant row is removed from dst so a later save does not write it
                    ' again.
                    For Each child_id As String In all_child.Split(","c)
                        dst.Tables(0).Rows.Remove(dst.Tables(0).Select("company_diagram_id=" & child_id)(0))
                    Next
                End If
                dst.Tables(0).Rows.Remove(dst.Tables(0).Select("company_diagram_id=" & TreeView1.SelectedNode.Name)(0))
                ' Only the node itself is removed; the tree is not rebuilt here.
                TreeView1.SelectedNode.Remove()
                dst.AcceptChanges()
            End If
        End If
    End Sub
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        If Not IsNothing(e.Node) Then
            ' Tag holds the DataRow set in filltree or fillchildnodes.
            Dim diagram_type_id = e.Node.Tag("company_diagram_type_id")
            ' Types 6 and 10 have their own editors; any other type hides the button.
            If diagram_type_id = 6 Then ' section
                btn_edit_components.Visible = True
                btn_edit_components.Text = "Edit Components"
            ElseIf diagram_type_id = 10 Then 'studio
                btn_edit_components.Visible = True
                btn_edit_components.Text = "Edit Schedule"
            Else
                btn_edit_components.Visible = False
            End If
        End If
    End Sub
    Private Sub btn_edit_components_Click(sender As Object, e As EventArgs) Handles btn_edit_components.Click
        If Not IsNothing(TreeView1.SelectedNode) Then
            Dim diagram_type_id = TreeView1.SelectedNode.Tag("company_diagram_type_id")
            If diagram_type_id = 6 Then 'section
                Dim frm As New frm_section_components
                ' The dialog gets the whole DataSet; the form keeps the returned one only when the
                ' user confirms.
                frm.dst_data = dst
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    dst = frm.dst_data
                    dst.AcceptChanges()
                End If
            ElseIf diagram_type_id = 10 Then ' studio
                Dim frm As New frm_studio_schedule
                ' The studio dialog gets the unit's id, which is temporary for a unit not yet
                ' saved.
                frm.company_diagram_id = TreeView1.SelectedNode.Name
                frm.dst_data = dst
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Accepting changes keeps dst's RowState clean; the save still relies on each
                    ' row's status.
                    dst = frm.dst_data
                    dst.AcceptChanges()
                End If
            End If
        End If
    End Sub
End Class
