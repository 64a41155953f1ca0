' Windows form for keeping a tree of specification records in SQL Server through stored
' procedures. On load, one procedure fills the cached dataset `dst`; that dataset builds the
' TreeView, and the same procedure fills the parent combo box. Selecting a node sets
' `specifications_id` and copies that row from `dst` into the edit fields. Save and delete then
' work on that id and can reload the tree afterwards. Delete first collects every descendant id
' from the tree into `all_child`, then asks the database whether any of them is in use.
Imports System.Data.SqlClient
Imports MelriLio.code
Imports MelriLio.conn

Public Class frm_specification_master
    Private id As Integer
    ''' <summary>
    ''' Cached result of load_specific_tree. AfterSelect looks rows up here, so it stays Nothing
    ''' until the tree has been loaded.
    ''' </summary>
    Dim dst As DataSet
    ''' <summary>
    ''' Id of the record being edited. Clear_form sets it to 0, save reports an insert when it is 0,
    ''' and both delete handlers do nothing when it is 0.
    ''' </summary>
    Public specifications_id As Integer
    Dim all_child As String
   
    ''' <summary>
    ''' Fills its own dataset from the same procedure as the tree and binds it to the combo box,
    ''' showing the English name and using specifications_id as the value.
    ''' </summary>
    Function load_parent_specific()
        Try
            Dim cmd As SqlCommand
            Dim adp As SqlDataAdapter
            Dim ds As DataSet
            Dim proc As String = "load_inv_specifications_master"
            cmd = New SqlCommand(proc, Get_Connection)
            cmd.CommandType = CommandType.StoredProcedure
            adp = New SqlDataAdapter(cmd)
            ds = New DataSet()
            adp.Fill(ds, "load_inv_specifications_master")
            cmb_parent_specific.DataSource = ds.Tables("load_inv_specifications_master")
            cmb_parent_specific.DisplayMember = "specifications_en_name"
            cmb_parent_specific.ValueMember = "specifications_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds both the tree and the parent combo from fresh data. It runs on form load, after a
    ''' delete, and after a save when chk_reload is checked.
    ''' </summary>
    Function load_specific_tree()
        Try
            ' Clearing first keeps a reload from adding a second copy of every node.
            TreeView1.Nodes.Clear()
            Dim cmd As SqlCommand
            Dim adp As SqlDataAdapter
            Dim proc As String = "load_inv_specifications_master"
            cmd = New SqlCommand(proc, Get_Connection)
            cmd.CommandType = CommandType.StoredProcedure
            adp = New SqlDataAdapter(cmd)
            dst = New DataSet()
            adp.Fill(dst, "load_inv_specifications_master")
            filltree(dst)
            load_parent_specific()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    ''' <summary>
    ''' Makes each row with a DBNull parent a top-level node, then fills that node's subtree by a
    ''' full scan from the last row. With rows (1, null), (2, 1) and (3, 2), node 1 is the root, 2
    ''' is added under 1, and 3 under 2.
    ''' </summary>
    Function filltree(ByVal ds As DataSet)
        Try

            Dim i As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1 Step 1
                If IsDBNull(ds.Tables(0).Rows(i).Item("specifications_parent_id")) Then
                    ' The key argument becomes the node's Name, which AfterSelect later reads back
                    ' as the record id.
                    Dim pNode As TreeNode = TreeView1.Nodes.Add(ds.Tables(0).Rows(i).Item("specifications_id"), IsNull(ds.Tables(0).Rows(i).Item("specifications_en_name"), ""))
                    Dim x As Integer = fillchildnodes(ds.Tables(0).Rows(i).Item("specifications_id"), ds, ds.Tables(0).Rows.Count - 1, pNode, pNode.Name)

                End If
            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function
    
    ''' <summary>
    ''' Adds every row whose parent is parentcode under pTreeNode, scanning rows from index counter
    ''' down to 0 in a loop. Each match recurses from the last row to collect its own
    ''' children. With 3 rows the scan runs counter 2, 1, 0 and stops at -1; recursion nests one
    ''' call per tree level. Children are added in reverse table order. Parent links must form a tree: a
    ''' cycle would recurse until the stack overflows.
    ''' </summary>
    Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As TreeNode, ByVal key As Integer) As Long
        Try
            ' With no table the function exits and returns its default of 0.
            If ds.Tables.Count = 0 Then
                Exit Function
            End If
            ' Callers pass Rows.Count - 1, so -1 only arises for a table with no rows.
            If counter = -1 Then
                fillchildnodes = 1
                Exit Function
            End If

            Do While counter >= 0
            ' A DBNull parent is compared as 0 here, so top-level rows only match a parent whose
            ' id is 0.
            If IsNull(ds.Tables(0).Rows(counter).Item("specifications_parent_id"), 0) = parentcode Then
                Dim pNode As New TreeNode
                pNode.Name = ds.Tables(0).Rows(counter).Item("specifications_id")
                pNode.Text = IsNull(ds.Tables(0).Rows(counter).Item("specifications_en_name"), "")
                pTreeNode.Nodes.Add(pNode)
                ' Every matched row starts a new scan of the whole table. Building the tree
                ' therefore costs about rows × nodes comparisons.
                Dim x As Integer = fillchildnodes(ds.Tables(0).Rows(counter).Item("specifications_id"), ds, ds.Tables(0).Rows.Count - 1, pNode, pNode.Name)
            End If
                ' The counter is decremented outside the If, so non-matching rows are also stepped
                ' past.
                counter = counter - 1
            Loop
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function
   

    ''' <summary>
    ''' One procedure serves both insert and update. The id sent decides which one happens, and the
    ''' message chosen below follows the same id.
    ''' </summary>
    Sub update_specifications_master()
        Try
            Dim cmd As SqlCommand
            Dim proc As String = "update_inv_specifications_master"
            cmd = New SqlCommand(proc, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@specifications_id", specifications_id)


            ' With nothing selected in the combo, 0 is sent as the parent.
            If IsNothing(cmb_parent_specific.SelectedValue) Then
                cmd.Parameters.Add("@specifications_parent_id", 0)
            Else
                cmd.Parameters.Add("@specifications_parent_id", cmb_parent_specific.SelectedValue)
            End If
            cmd.Parameters.Add("@specifications_en_name", txt_specific_name.Text)
            cmd.Parameters.Add("@specifications_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@active", chk_active.Checked)
            cmd.Parameters.Add("@specifications_description", txt_description.Text)
            ' The sort value is sent as the raw text of the box.
            cmd.Parameters.Add("@sort", txt_sort.Text)

            cmd.ExecuteNonQuery()

            ' Without a reload, the tree and `dst` keep showing the data as it was before this
            ' save.
            If chk_reload.Checked = True Then
                load_specific_tree()
            End If
            If specifications_id = 0 Then
                MsgBox("Successfully inserted record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub


    Private Sub frm_specification_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skipping the load in the designer avoids running database calls while the form is being
        ' edited.
        If Not Me.DesignMode Then
            load_specific_tree()
        End If
    End Sub
    ''' <summary>
    ''' Resets the id to 0 so the next save reports an insert. The parent combo and sort box keep
    ''' their previous values.
    ''' </summary>
    Public Sub Clear_form()
        specifications_id = 0

        txt_specific_name.Text = ""
        txt_other_name.Text = ""
        txt_description.Text = ""
        chk_active.Checked = True
        txt_specific_name.Focus()



    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)
        Clear_form()
    End Sub


    Private Sub btn_update_record_Click(sender As Object, e As EventArgs)
        update_specifications_master()
      
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' The node Name holds the record id and is converted to Integer here.
        specifications_id = e.Node.Name
        ' The filter is built from the integer id, so the Select expression compares numbers.
        Dim row = dst.Tables("load_inv_specifications_master").Select(" specifications_id=" & specifications_id)
        If row.Length > 0 Then
            txt_specific_name.Text = IsNull(row(0).Item("specifications_en_name"), "")
            txt_other_name.Text = IsNull(row(0).Item("specifications_ar_name"), "")
            txt_description.Text = IsNull(row(0).Item("specifications_description"), "")
            ' Top-level rows have a DBNull parent, which becomes 0 here.
            cmb_parent_specific.SelectedValue = IsNull(row(0).Item("specifications_parent_id"), 0)
            ' A missing active value falls back to 1, which leaves the box checked.
            chk_active.Checked = IsNull(row(0).Item("active"), 1)
            txt_sort.Text = IsNull(row(0).Item("sort"), 1)
        End If
    End Sub

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs)
        Try
            If specifications_id = 0 Then
                Exit Sub
            End If
            ' This handler catches only SqlException, but the called routine catches all
            ' exceptions itself.
            delete_inv_specifications_master(specifications_id)


        Catch dbex As SqlClient.SqlException
            MsgBox(dbex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' The steps run in order: usage check, delete, reload, then message. The check reads the field
    ''' `specifications_id`, not this parameter; from the handlers the two are always equal.
    ''' </summary>
    Sub delete_inv_specifications_master(ByVal specifications_id As Integer)
        Try
            ' check_used_specific also returns True when it fails, so any error blocks the delete.
            If check_used_specific() Then
                MsgBox("This specific is already used you can not delete it", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If
            Dim cmd As New SqlCommand("delete_inv_specifications_master", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@specifications_id", specifications_id)
            cmd.ExecuteNonQuery()
            load_specific_tree()
            MsgBox("successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Asks the check procedure, in "used" mode, about the record and its descendants. The result
    ''' counts as used if column 0 or column 1 of the first row is above 0. Any exception, including
    ''' a missing selected node in get_child, makes it return True.
    ''' </summary>
    Function check_used_specific() As Boolean
        Try
            ' Must run before the parameters are added, because it sets all_child.
            get_child()
            Dim cmd As SqlCommand
            Dim adp As SqlDataAdapter
            Dim ds As DataSet
            Dim proc As String = "check_inv_specifications_master"
            cmd = New SqlCommand(proc, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@specifications_id", specifications_id)
            cmd.Parameters.Add("@checktype", "used")
            cmd.Parameters.Add("@tree_value", all_child)
            adp = New SqlDataAdapter(cmd)
            ds = New DataSet()
            adp.Fill(ds, "check_inv_specifications_master")

            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item(0) > 0 Then
                    Return True
                End If
            End If
            ' An empty result set skips both checks and gives False.
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item(1) > 0 Then
                    Return True
                End If
            End If

            Return False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Walks the selected node's subtree depth-first, parent before children. If node 1 has
    ''' children 2 (with child 3) and 4, the result is "2,3,4". A node with no children leaves
    ''' all_child as Nothing. SelectedNode must not be Nothing here.
    ''' </summary>
    Sub get_child()
        all_child = Nothing
        For Each node As TreeNode In TreeView1.SelectedNode.Nodes
            If IsNothing(all_child) Then
                all_child = node.Name
            Else
                all_child = all_child & "," & node.Name
            End If
            get_child_child(node)
        Next
    End Sub
    ''' <summary>
    ''' Appends each child of nd, then recurses into it, so nesting to any depth is collected.
    ''' </summary>
    Sub get_child_child(nd As TreeNode)
        For Each node As TreeNode In nd.Nodes
            If IsNothing(all_child) Then
                all_child = node.Name
            Else
                all_child = all_child & "," & node.Name
            End If
            get_child_child(node)
        Next
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' The wired save button, which shares the same routine as the other save path.
    ''' </summary>
    Private Sub save_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        update_specifications_master()
    End Sub

    ''' <summary>
    ''' The wired delete button. It skips the call when no record is loaded.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        Try
            If specifications_id = 0 Then
                Exit Sub
            End If
            delete_inv_specifications_master(specifications_id)


        Catch dbex As SqlClient.SqlException
            MsgBox(dbex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs)
       
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Clear_form()
    End Sub

    ''' <summary>
    ''' Closes the form without saving pending edits.
    ''' </summary>
    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton7_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Keyboard_Show()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Display_Desktop()
    End Sub
End Class
