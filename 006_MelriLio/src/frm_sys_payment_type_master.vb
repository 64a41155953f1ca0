' Manages a hierarchy of payment types stored through stored procedures. load_specific_tree fills
' the shared DataSet dst, builds the TreeView from it and refills the parent combo box. Selecting
' a node copies its row from dst into the edit controls and sets payment_type_id, which the
' update, delete and usage-check paths read. A value of 0 in payment_type_id means no record is
' selected. The tree must be loaded before a node can be selected, because AfterSelect reads dst.
Imports System.Data.SqlClient

Partial Public Class frm_sys_payment_type_master
    Dim id As Integer
    ''' <summary>
    ''' Rows from the most recent tree load, which AfterSelect searches by id.
    ''' </summary>
    Dim dst As DataSet
    ''' <summary>
    ''' Id of the record being edited, taken from the selected node's Name; Clear_form sets it to 0.
    ''' </summary>
    Public payment_type_id As Integer

    Public Function load_sys_payment_type_master()
        Try
            Dim sql As String = "load_sys_payment_type_master"
            Dim cmd As New SqlCommand(sql, conn.Get_Connection)
            cmd.CommandType = CommandType.StoredProcedure
            ' Only this call passes @parent_only with the value 1, so the combo box can list
            ' different rows from the tree query.
            cmd.Parameters.Add("@parent_only", 1)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_payment_type_master")
            cmb_parent_specific.DataSource = ds.Tables("load_sys_payment_type_master")

            cmb_parent_specific.DisplayMember = "payment_type_en_name"


            cmb_parent_specific.ValueMember = "payment_type_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    Function load_specific_tree()
        Try
            TreeView1.Nodes.Clear()
            Dim sql As String = "load_sys_payment_type_master"
            Dim cmd As New SqlCommand(sql, conn.Get_Connection)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            dst = New DataSet
            da.Fill(dst, "load_sys_payment_type_master")
            filltree(dst)
            ' Refills the combo box after each tree reload, so parents saved since the last load
            ' can be chosen.
            load_sys_payment_type_master()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Adds each row with a null parent as a root node, then hangs its descendants under it through
    ''' fillchildnodes.
    ''' </summary>
    Function filltree(ByVal ds As DataSet)
        Dim key As Integer
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If IsDBNull(ds.Tables(0).Rows(i).Item("parent_payment_type_id")) Then
                Dim node As TreeNode = TreeView1.Nodes.Add(ds.Tables(0).Rows(i).Item("payment_type_id"), ds.Tables(0).Rows(i).Item("payment_type_en_name"))
                key = fillchildnodes(ds.Tables(0).Rows(i).Item("payment_type_id"), ds, ds.Tables(0).Rows.Count - 1, node, node.Name)
            End If

        Next
    End Function

    ''' <summary>
    ''' Recursively scans the rows from index counter down to 0 and stops at -1. Each row whose
    ''' parent equals parentcode becomes a child node, and its own subtree is built by a new scan
    ''' from the last row. Example: rows {1,null},{2,1},{3,2} give root 1, then 2 under 1, then 3
    ''' under 2. Because the scan counts down, siblings appear in reverse row order. Each row
    ''' checked adds one level of recursion, so stack depth grows with the number of rows.
    ''' </summary>
    Public Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As TreeNode, ByVal key As Integer) As Long
        Dim key1 As Integer
        If counter = -1 Then
            Return 1
        End If
        If IsNull(ds.Tables(0).Rows(counter).Item("parent_payment_type_id"), 0) = parentcode Then

            Dim node As New TreeNode
            node.Name = ds.Tables(0).Rows(counter).Item("payment_type_id")
            node.Text = ds.Tables(0).Rows(counter).Item("payment_type_en_name")
            pTreeNode.Nodes.Add(node)

            key1 = fillchildnodes(ds.Tables(0).Rows(counter).Item("payment_type_id"), ds, ds.Tables(0).Rows.Count - 1, node, node.Name)

        End If
        ' Moves the scan to the previous row under the same parent.
        key1 = fillchildnodes(parentcode, ds, counter - 1, pTreeNode, key)

    End Function


    Sub update_sys_payment_type_master()

        Try

            Dim sql As String = "update_sys_payment_type_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@payment_type_id", Me.payment_type_id)
            ' Sends the combo's selected id, or "" when nothing is selected.
            cmd.Parameters.Add("@parent_payment_type_id", IsNull(cmb_parent_specific.SelectedValue, ""))
            cmd.Parameters.Add("@payment_type_en_name", txt_specific_name.Text)
            cmd.Parameters.Add("@payment_type_ar_name", txt_other_name.Text)

            cmd.ExecuteNonQuery()
            load_specific_tree()
            ' A zero id is reported as an insert and any other id as an update.
            If Me.payment_type_id = 0 Then
                MsgBox("Successfully inserted record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frm_sys_payment_type_master_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Skips database access while the form is hosted in the designer.
        If Not (Me.DesignMode) Then

            load_specific_tree()

        End If
    End Sub
    Sub Clear_form()

        payment_type_id = 0
        txt_specific_name.Text = ""
        txt_other_name.Text = ""
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        update_sys_payment_type_master()
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect

        ' Node Name holds the id as text, and it is converted back to an integer here.
        payment_type_id = e.Node.Name
        Dim rows() As DataRow = dst.Tables("load_sys_payment_type_master").Select(" payment_type_id=" & payment_type_id)
        If rows.Length > 0 Then
            txt_specific_name.Text = IsNull(rows(0).Item("payment_type_en_name"), "")
            txt_other_name.Text = IsNull(rows(0).Item("payment_type_ar_name"), "")
            ' A root row has no parent, so 0 is used as the combo value.
            cmb_parent_specific.SelectedValue = IsNull(rows(0).Item("parent_payment_type_id"), 0)
        End If
    End Sub
    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click

        Try
            ' Runs only when a node has been selected since the last Clear_form.
            If payment_type_id <> 0 Then
                delete_sys_payment_type_master(payment_type_id)
            End If
        Catch ex As SqlException
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub
    Dim all_child As String
    ''' <summary>
    ''' Returns True when either of the first two columns in the first result row is above 0. An
    ''' exception also yields True, so a failed check counts as in use.
    ''' </summary>
    Function check_used_sys_payment_type_master(ByVal payment_type_id As Integer) As Boolean
        Try


            ' Fills all_child before it is sent as @tree_value.
            Call get_child()

            Dim sql As String = "check_used_sys_payment_type_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@payment_type_id", Me.payment_type_id)
            cmd.Parameters.Add("@checktype", "used")
            cmd.Parameters.Add("@tree_value", all_child)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet

            da.Fill(ds, "check_used_sys_payment_type_master")

            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item(0) > 0 Then
                    Return True
                End If
            End If

            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item(1) > 0 Then
                    Return True
                End If
            End If


            Return False

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Builds a comma-separated list of every descendant's Name under the selected node, in
    ''' depth-first order. Example: a child 2 that has a child 3 gives "2,3". all_child stays
    ''' Nothing when there are no children, and SelectedNode must not be Nothing.
    ''' </summary>
    Public Sub get_child()
        all_child = Nothing

        For Each nd As TreeNode In TreeView1.SelectedNode.Nodes()

            If IsNothing(all_child) Then
                all_child = nd.Name
            Else

                all_child = all_child & "," & nd.Name
            End If
            Call get_child_child(nd)
        Next
    End Sub

    ''' <summary>
    ''' Appends each descendant of nd and then that descendant's own subtree, continuing the list
    ''' that get_child started.
    ''' </summary>
    Public Sub get_child_child(ByVal nd As TreeNode)

        For Each nd1 As TreeNode In nd.Nodes()

            If IsNothing(all_child) Then
                all_child = nd1.Name
            Else
                all_child = all_child & "," & nd1.Name
            End If
            get_child_child(nd1)
        Next

    End Sub

    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click

    End Sub

End Class
