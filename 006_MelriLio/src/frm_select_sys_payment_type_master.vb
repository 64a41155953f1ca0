' Loads every payment type through load_sys_payment_type_master and builds TreeView1 from that one
' table. Rows with no parent become roots, and add_node recurses through each row's children, so
' the tree's shape follows parent_payment_type_id. Double-clicking while a node is selected closes
' with OK.
Imports System.Data.SqlClient

''' <summary>Picks a payment type from the tree of payment types (node Name = payment_type_id).</summary>
Public Class frm_select_sys_payment_type_master
    Private Sub frm_select_sys_payment_type_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim cmd As New SqlCommand("load_sys_payment_type_master", conn.Get_Connection)
            cmd.CommandType = CommandType.StoredProcedure
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader)
            For Each r As DataRow In dt.Select("parent_payment_type_id is null")
                add_node(TreeView1.Nodes, r, dt)
            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each node's key is the payment_type_id and its text is the English name. Children are found
    ''' with a DataTable.Select filter on the parent id; for example, a node for id 3 gets the rows
    ''' with parent_payment_type_id=3, and each of those is searched in the same way.
    ''' </summary>
    Sub add_node(nodes As TreeNodeCollection, r As DataRow, dt As DataTable)
        Dim node As TreeNode = nodes.Add(r("payment_type_id"), r("payment_type_en_name"))
        For Each c As DataRow In dt.Select("parent_payment_type_id=" & r("payment_type_id"))
            add_node(node.Nodes, c, dt)
        Next
    End Sub

    Private Sub TreeView1_DoubleClick(sender As Object, e As EventArgs) Handles TreeView1.DoubleClick
        If Not IsNothing(TreeView1.SelectedNode) Then Me.DialogResult = DialogResult.OK
    End Sub
End Class
