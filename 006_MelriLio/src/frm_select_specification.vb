''' <summary>
''' Dialog that shows the specification hierarchy as a checkable tree and lists, in a grid, the
''' items linked to the selected specification. On load, a stored procedure returns all
''' specification rows; filltree adds rows with a null parent as roots, and fillchildnodes
''' recursively attaches each row under the node whose id equals its parent id. Every node's Name
''' holds its specification id as text, which AfterSelect turns back into an integer to query the
''' items. The OK and Cancel buttons only set DialogResult.
''' </summary>
Public Class frm_select_specification
    Dim id As Int32
    Dim dst As DataSet

    Public specifications_id As Int32

    Public company_master_id As Int32 = mymodule.company_master_id
    Public branch_master_id As Int32 = mymodule.branch_master_id
    ''' <summary>
    ''' When False, checking or unchecking a node copies that state to its children; when True,
    ''' nodes change one at a time.
    ''' </summary>
    Public Single_Selection As Boolean = False

    ''' <summary>
    ''' Fills a fresh DataSet with the items whose ids appear in the item-specification link table
    ''' for the given id, then binds the grid to that table by name.
    ''' </summary>
    Function load_items_specifaications(ByVal specifications_id As Int32)
        Try

            Dim ds As New DataSet

            Dim cnStr As SqlClient.SqlConnection = Get_Connection()
            Dim sqlStr As String = "select item_master_id,item_master_en_name from inv_item_master " & _
                                   " where item_master_id in (select item_master_id  from inv_item_master_specifications where specifications_id = " & specifications_id & ")"

            Dim sqlCmd As New SqlClient.SqlCommand(sqlStr, cnStr)

            sqlCmd.CommandType = CommandType.Text

            Dim da_parents As New SqlClient.SqlDataAdapter(sqlCmd)

            dst = New DataSet

            da_parents.Fill(ds, "inv_item_master")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "inv_item_master"
            SqlClient.SqlConnection.ClearAllPools()

            cnStr.Close()
            cnStr.Dispose()
            sqlCmd.Dispose()
            da_parents.Dispose()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function
    Function load_specific_tree()
        Try
            TreeView1.Nodes.Clear()

            Dim sqlStr As String

            sqlStr = "load_inv_specifications_master"

            Dim sqlCmd As New SqlClient.SqlCommand(sqlStr, Get_Connection())

            sqlCmd.CommandType = CommandType.StoredProcedure

            Dim da_parents As New SqlClient.SqlDataAdapter(sqlCmd)

            dst = New DataSet

            ' The table name is arbitrary, because filltree reads Tables(0).
            da_parents.Fill(dst, "load_pos_groups")

            filltree(dst)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function

    Function filltree(ByVal ds As DataSet)

        Dim z As Integer = 0
        ' Only rows whose parent id is DBNull become roots; every other row is placed by
        ' fillchildnodes.
        For z = 0 To ds.Tables(0).Rows.Count - 1
            If IsDBNull(ds.Tables(0).Rows(z).Item("specifications_parent_id")) Then
                Dim n As TreeNode = TreeView1.Nodes.Add(CStr(ds.Tables(0).Rows(z).Item("specifications_id")), CStr(ds.Tables(0).Rows(z).Item("specifications_en_name")))
                ' Passes the last row index so the child scan covers the whole table, whatever
                ' order the rows arrive in.
                Dim resp As Integer = fillchildnodes(CInt(ds.Tables(0).Rows(z).Item("specifications_id")), ds, ds.Tables(0).Rows.Count - 1, n, CInt(n.Name))
            End If
        Next
    End Function

    ''' <summary>
    ''' Builds the subtree under parentcode by scanning rows from index counter down to 0, so
    ''' children are added in reverse row order; the scan is a loop, so recursion depth grows with
    ''' the tree's depth only.
    ''' </summary>
    Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As TreeNode, ByVal key As Integer) As Long
        ' Returns 1 only when the table has no rows; otherwise the loop ends and the function
        ' returns 0. No caller here uses the value.
        If counter = -1 Then Return 1
        Dim node As TreeNode
        Do While counter >= 0
        If IsNull(ds.Tables(0).Rows(counter).Item("specifications_parent_id"), 0) = parentcode Then
            node = New TreeNode
            node.Name = CStr(ds.Tables(0).Rows(counter).Item("specifications_id"))
            node.Text = CStr(ds.Tables(0).Rows(counter).Item("specifications_en_name"))
            pTreeNode.Nodes.Add(node)
            ' The recursive call restarts at the last row, so each level rescans the entire table
            ' rather than only the rows before the current one.
            Dim resp As Integer = fillchildnodes(CInt(ds.Tables(0).Rows(counter).Item("specifications_id")), ds, ds.Tables(0).Rows.Count - 1, node, CInt(node.Name))
        End If
            counter = counter - 1
        Loop
    End Function

    Private Sub frm_select_specification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips database access while the form is open in the designer.
        If Me.DesignMode = True Then
            Return
        End If

        load_specific_tree()

    End Sub

    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCheck


        If Single_Selection = False Then
            ' Setting Checked on a child raises AfterCheck for that child too. For example,
            ' checking a root sets its children, and each of them then sets its own children, so
            ' the state reaches all descendants.
            For Each objNode As TreeNode In e.Node.Nodes
                objNode.Checked = e.Node.Checked
            Next
        End If
    End Sub


    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' The node Name is the specification id, so selecting any node reloads the grid with that
        ' specification's items.
        load_items_specifaications(CInt(e.Node.Name))

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' On a form shown modally, setting DialogResult closes it and returns this value to the
        ' caller.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub TreeView1_BeforeCheck(sender As Object, e As TreeViewCancelEventArgs) Handles TreeView1.BeforeCheck

    End Sub
End Class
