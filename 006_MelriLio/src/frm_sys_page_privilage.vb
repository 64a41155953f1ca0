' Lets a user choose which pages a privilege type may use by checking nodes in a tree of pages. On
' load it first reads the page ids already granted to the type whose id sits in
' txt_privilage_name.Tag, then reads every page and builds the tree, checking each node whose id
' is in that granted set. Checking a node pushes the same state down to all its descendants.
' Typing in the parent combo collapses the tree and selects the matching node. Saving replaces
' every grant row for the type with one row per checked node inside a single transaction, then
' rereads the granted set.
Imports System.Data.SqlClient
Public Class frm_sys_page_privilage
    Public dst As New DataSet
    ''' <summary>
    ''' Both hold page ids taken from node Tags in TreeView1_AfterSelect; parent_id also becomes the
    ''' combo's preselected value when the tree is reloaded.
    ''' </summary>
    Dim page_id, parent_id As Integer
    Dim dst_sys_page_privilage As DataSet
    Dim myTrans As SqlTransaction
    Dim selected As String

    Public Sub Load_Tree()
        Try
            TreeView1.Nodes.Clear()
            TreeView1.ImageList = ImageList1

            dst = New DataSet
            ' isnull(active,1) treats a missing active flag as 1, and order by sort fixes the
            ' order in which rows are scanned to build the tree.
            Dim sql As String = "select name, Icon_Name,page_id, parent_page_id,isnull(active,1) as active from sys_pages order by sort"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@flag", "load_sys_pages_tree")
            Dim da As SqlDataAdapter
            da = New SqlDataAdapter With {.SelectCommand = cmd}
            da.Fill(dst, "sys_pages_procedure")
            filltree(dst)
            ' The combo is bound to the same page table, so it lists every page by name with
            ' page_id as its value.
            cmb_parent.DataSource = dst.Tables("sys_pages_procedure")
            cmb_parent.DisplayMember = "name"
            cmb_parent.ValueMember = "page_id"

            cmb_parent.SelectedValue = parent_id
        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Public Sub Load_sys_page_privilage_master(sys_privilage_type_id As Integer)
        Try
            dst_sys_page_privilage = New DataSet
            ' Only the page_id column of these rows is used later, as the lookup set for
            ' pre-checking nodes.
            Dim sql As String = "select * from sys_pages where  page_id in ( select page_id from sys_page_privilage_master where sys_privilage_type_id =@sys_privilage_type_id) order by sort"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@sys_privilage_type_id", sys_privilage_type_id)
            Dim da As SqlDataAdapter
            da = New SqlDataAdapter With {.SelectCommand = cmd}
            da.Fill(dst_sys_page_privilage, "sys_page_privilage")
        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub filltree(ByVal ds As DataSet)
        Dim i As Integer
        Dim cname As String
        For i = 0 To ds.Tables(0).Rows.Count - 1

            ' Only rows with a null parent become root nodes; fillchildnodes attaches every other
            ' row beneath them.
            If IsDBNull(ds.Tables(0).Rows(i)("parent_page_id")) Then
                cname = mymodule.IsNull(ds.Tables(0).Rows(i)("name"), "")

                Dim tNode As TreeNode = TreeView1.Nodes.Add(ds.Tables(0).Rows(i)("page_id").ToString(), cname)

                tNode.Name = ds.Tables(0).Rows(i)("name").ToString()

                tNode.Tag = ds.Tables(0).Rows(i)("page_id").ToString

                ' The filter becomes text such as "page_id=12", so this needs
                ' dst_sys_page_privilage filled first; the form's Load handler does that before
                ' calling Load_Tree.
                If dst_sys_page_privilage.Tables(0).Select("page_id=" & CInt(tNode.Tag)).Length > 0 Then
                    tNode.Checked = True
                End If
                ' Passing the last row index makes fillchildnodes scan the whole table from the
                ' bottom up, and the root's id is passed on as key to all of its descendants.
                Dim r As Integer = fillchildnodes(CInt(ds.Tables(0).Rows(i)("page_id")), ds, ds.Tables(0).Rows.Count - 1, tNode, tNode.Tag)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recurses once per row, from counter down to -1, rather than looping. For rows A(1, no
    ''' parent), B(2, parent 1), C(3, parent 1), the call for parent 1 checks C first, then B, then
    ''' A, so children are added in reverse sort order (C before B).
    ''' </summary>
    Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As TreeNode, key As Integer) As Long
        Dim cname As String

        If counter = -1 Then Return 1
        ' Comparing as strings means a null parent, which becomes an empty string, never matches a
        ' numeric parent code.
        If ds.Tables(0).Rows(counter)("parent_page_id").ToString() = parentcode.ToString() Then
            cname = mymodule.IsNull(ds.Tables(0).Rows(counter)("name"), "")
            ' Each child node takes the root's id as its key and Name; its own page id is kept
            ' only in Tag, which is what saving and searching rely on.
            Dim tvNode As TreeNode = pTreeNode.Nodes.Add(key, cname)

            tvNode.BackColor = pTreeNode.BackColor
            tvNode.Name = key
            tvNode.Tag = ds.Tables(0).Rows(counter)("page_id").ToString
            If dst_sys_page_privilage.Tables(0).Select("page_id=" & CInt(tvNode.Tag)).Length > 0 Then
                tvNode.Checked = True
            End If
            ' Starting again from the last row finds this child's own children anywhere in the
            ' table, whatever their sort position.
            Dim r As Integer = fillchildnodes(CInt(ds.Tables(0).Rows(counter)("page_id")), ds, ds.Tables(0).Rows.Count - 1, tvNode, key)

        End If
        Dim x As Integer = fillchildnodes(parentcode, ds, counter - 1, pTreeNode, key)
    End Function

    Private Sub frm_sys_page_privilage_Load(sender As Object, e As EventArgs) Handles Me.Load
        If DesignMode = True Then Exit Sub
        ' The granted set must load before Load_Tree, because filltree checks nodes against it.
        Load_sys_page_privilage_master(CInt(txt_privilage_name.Tag))
        Load_Tree()
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        If DesignMode = True Then Exit Sub
        If IsNothing(TreeView1.SelectedNode) = False Then
            If IsNothing(TreeView1.SelectedNode.Parent) = False Then
                ' The parent's Tag holds the page id as a string and is converted to Integer on
                ' assignment; root nodes fall back to parent_id 1.
                parent_id = TreeView1.SelectedNode.Parent.Tag()
            Else
                parent_id = 1
            End If
            page_id = TreeView1.SelectedNode.Tag()
        End If
    End Sub
    Private Sub FindByText(ByVal txt As String)
        Dim userNodes As TreeNodeCollection = TreeView1.Nodes()
        ' Each root is passed to FindRecursive, which compares only the root's descendants, so
        ' root node texts themselves are never matched.
        For Each aNode As TreeNode In userNodes
            FindRecursive(aNode, txt)
            Application.DoEvents()
        Next
    End Sub

    Private Sub FindRecursive(ByVal treeNode As TreeNode, ByVal txt As String)
        For Each aNode As TreeNode In treeNode.Nodes
            ' The match is exact but ignores case. A matching node is selected and scrolled into
            ' view, and the search still descends into it, so the last match found stays selected.
            If aNode.Text.ToUpper = txt.ToUpper Then
                TreeView1.SelectedNode = aNode
                aNode.EnsureVisible()
            ElseIf aNode.BackColor = Color.Pink OrElse aNode.BackColor = Color.Gray Then
                Continue For
            End If
            FindRecursive(aNode, txt)
            Application.DoEvents()
        Next

    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmb_parent.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter in the combo moves focus to the next control, as Tab would.
            Me.ProcessTabKey(True)
        End If
    End Sub

    Private Sub ComboBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_parent.TextChanged
        If DesignMode = True Then Exit Sub
        Try
            ' Collapsing first leaves expanded only the path that EnsureVisible opens to the
            ' match.
            TreeView1.CollapseAll()

            FindByText(cmb_parent.Text)
        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCheck
        For Each node As TreeNode In e.Node.Nodes
            ' Setting a child's Checked raises AfterCheck again for that child, so the state
            ' cascades through the whole subtree; unchecking a child never changes its parent.
            node.Checked = e.Node.Checked
        Next
    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            If mymodule.MsgBox("are you sure saving", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then

                Dim cmd As SqlCommand = Connect.CreateCommand

                cmd.CommandType = CommandType.StoredProcedure
                ' BeginTransaction needs Connect to be open already; the delete and all inserts
                ' share this transaction, so they commit together.
                myTrans = Connect.BeginTransaction()

                cmd.Connection = Connect

                cmd.Transaction = myTrans
                cmd.Parameters.Clear()
                ' Removing every existing grant first makes the saved set exactly the checked
                ' nodes.
                cmd.CommandText = "delete from sys_page_privilage_master where sys_privilage_type_id=@sys_privilage_type_id"
                cmd.Parameters.Add("@sys_privilage_type_id", txt_privilage_name.Tag)
                cmd.CommandType = CommandType.Text
                cmd.ExecuteNonQuery()

                ' Keys are node Tags (page ids as strings); the result is Nothing if collecting
                ' them raised an error, and the check below then skips the inserts.
                Dim hsh As Hashtable = get_tree_selected_items(TreeView1)
                If Not IsNothing(hsh) Then
                    For Each s As Object In hsh.Keys
                        cmd.Parameters.Clear()
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = "insert into  sys_page_privilage_master (sys_privilage_type_id,page_id) values (@sys_privilage_type_id,@page_id)"
                        cmd.Parameters.Add("@sys_privilage_type_id", txt_privilage_name.Tag)
                        cmd.Parameters.Add("@page_id", s)
                        cmd.ExecuteNonQuery()
                    Next
                End If

                myTrans.Commit()
                ' Only the granted set is reread; the tree keeps its current check marks.
                Load_sys_page_privilage_master(CInt(txt_privilage_name.Tag))
            End If

        Catch ex As Exception

            Try
                ' Disposing a transaction that was not committed rolls back the delete and any
                ' inserts already run.
                If myTrans IsNot Nothing Then myTrans.Dispose()
                mymodule.MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " + ex2.GetType().ToString() + " was encountered while attempting to roll back the transaction.")
                End If
            End Try
            Console.WriteLine("An exception of type " + ex.GetType().ToString() + "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            If myTrans IsNot Nothing Then
                myTrans.Dispose()
            End If
        End Try
    End Sub

    Function get_tree_selected_items(ByVal tree As TreeView) As Hashtable
        Try
            Dim hsh As New Hashtable
            ' Visits roots and then every descendant depth-first, collecting each checked node
            ' keyed by its Tag.
            For Each nd As TreeNode In tree.Nodes
                If nd.Checked = True Then
                    hsh.Add(nd.Tag, nd)
                End If
                get_sub_tree_selected_items(hsh, nd)
            Next
            Return hsh
        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Public Sub get_sub_tree_selected_items(ByVal hsh As Hashtable, ByVal nd As TreeNode)

        For Each new_node As TreeNode In nd.Nodes
            If new_node.Checked = True Then
                hsh.Add(new_node.Tag, new_node)
            End If
            get_sub_tree_selected_items(hsh, new_node)
        Next

    End Sub
    Function Get_subaccounts(ByVal e As TreeNode)
        ' Builds a parenthesized, comma-separated id list in selected, starting with the node's
        ' own Tag; node 4 with leaf children 7 and 9 gives "(4,7,9)".
        selected = "(" & e.Tag
        For Each node As TreeNode In e.Nodes
            If selected = "(" Then
                selected = selected & node.Tag
            Else
                If node.Nodes.Count > 0 Then
                    add_nodes(node)
                End If

                selected = selected & "," & node.Tag
            End If

        Next
        selected = selected + ")"
    End Function
    Sub add_nodes(node As TreeNode)
        For Each child As TreeNode In node.Nodes
            page_id = page_id & "," & child.Tag
            If node.Nodes.Count > 0 Then
                add_nodes(child)
            End If
        Next
    End Sub
End Class
