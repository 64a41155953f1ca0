' Shows a checkable tree of POS groups for one company and branch and lets the user confirm or
' cancel. On load, the stored procedure "load_pos_groups" fills dst, and filltree turns each row
' with a null parent into a root node. fillchildnodes then hangs every descendant under its root
' by matching parent ids. Checking a node copies its state down the whole subtree, and the two
' buttons close the dialog with OK or Cancel.
Imports System.Data.SqlClient
Public Class frm_load_pos_groups
    Dim id As Integer
    Dim dst As DataSet
    Public specifications_id As Integer
    ''' <summary>
    ''' These defaults are copied from mymodule when the form is created, so a caller must set them
    ''' before the form loads to query another company or branch.
    ''' </summary>
    Public company_master_id As Integer = mymodule.company_master_id
    Public branch_master_id As Integer = mymodule.branch_master_id


    Public Function load_specific_tree() As Object
        Try
            ' Clearing first means a second call rebuilds the tree instead of adding duplicate
            ' nodes.
            TreeView1.Nodes.Clear()
            Dim comm As String = "load_pos_groups"
            Dim cmd As New SqlCommand(comm, conn.Get_Connection())
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@specifications_parent_id", True)
            Dim adapter As New SqlDataAdapter(cmd)
            dst = New DataSet
            adapter.Fill(dst, "load_pos_groups")
            filltree(dst)
        Catch ex As Exception
            ' On any failure the tree is left empty or partly filled.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Public Function filltree(ByVal ds As DataSet) As Object
        Dim counter As Integer
        For counter = 0 To ds.Tables(0).Rows.Count - 1
            ' Each node's Name holds the row's id and its Text holds the English name.
            If IsDBNull(ds.Tables(0).Rows.Item(counter).Item("specifications_parent_id")) = True Then
                Dim parentnode As TreeNode = TreeView1.Nodes.Add(ds.Tables(0).Rows.Item(counter).Item("specifications_id"), ds.Tables(0).Rows.Item(counter).Item("specifications_en_name"))
                ' Passing the last row index makes the child scan cover every row.
                fillchildnodes(ds.Tables(0).Rows.Item(counter).Item("specifications_id"), ds, ds.Tables(0).Rows.Count - 1, parentnode, parentnode.Name)
            End If
        Next
    End Function

    ''' <summary>
    ''' Scans rows from index counter down to 0, so children appear in reverse row order. Each match
    ''' restarts a full scan for its own children, so work grows with rows times nodes; the scan is
    ''' a loop, so recursion depth grows with the tree's depth only.
    ''' </summary>
    Public Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As TreeNode, ByVal key As Integer) As Long
        ' Reached only for an empty table; other calls fall through and return 0.
        If counter = -1 Then
            Return 1
        Else
            Do While counter >= 0
            ' For example, if rows 0 to 2 are ids 1, 2 and 3 and ids 2 and 3 have parent 1, node 3
            ' is added under node 1 before node 2.
            If IsNull(ds.Tables(0).Rows.Item(counter).Item("specifications_parent_id"), 0) = parentcode Then
                Dim mynode As New TreeNode
                mynode.Name = ds.Tables(0).Rows.Item(counter).Item("specifications_id")
                mynode.Text = ds.Tables(0).Rows.Item(counter).Item("specifications_en_name")
                pTreeNode.Nodes.Add(mynode)
                fillchildnodes(ds.Tables(0).Rows.Item(counter).Item("specifications_id"), ds, ds.Tables(0).Rows.Count - 1, mynode, mynode.Name)
            End If
                counter = counter - 1
            Loop
        End If
    End Function

    Private Sub frm_load_pos_groups_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This keeps the designer from calling the database.
        If Not Me.DesignMode Then
            load_specific_tree()
            TreeView1.ExpandAll()
        End If
    End Sub

    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCheck
        For Each childnode As TreeNode In e.Node.Nodes
            ' Setting Checked raises AfterCheck again for each child, so the change runs down to
            ' the leaves.
            childnode.Checked = e.Node.Checked
        Next
    End Sub
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Setting DialogResult closes a form shown with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub TreeView1_BeforeCheck(sender As Object, e As TreeViewCancelEventArgs) Handles TreeView1.BeforeCheck

    End Sub
End Class
