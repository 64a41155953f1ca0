''' <summary>
''' Turns the checked nodes of a TreeView into a comma-separated string of node Names.
''' get_tree_selected_items visits each root node and hands it to get_sub_tree_selected_items, which
''' recurses depth-first through all descendants. Both fill one shared Hashtable, so a checked node
''' is found at any depth. get_item_array then joins the Names of that table's values.
''' </summary>
Module mdl_item_master

    ''' <summary>
    ''' Collects checked nodes at any depth, keyed by Name. When two checked nodes share a Name,
    ''' the one visited last is kept under that key.
    ''' </summary>
    Public Function get_tree_selected_items(ByVal tree As TreeView) As Hashtable
        Try
            Dim hsh_list As New Hashtable
            For Each nd As TreeNode In tree.Nodes
                If nd.Checked = True Then
                    hsh_list(nd.Name) = nd
                End If
                get_sub_tree_selected_items(hsh_list, nd)
            Next
            Return hsh_list
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    Public Sub get_sub_tree_selected_items(ByVal hsh As Hashtable, ByVal nd As TreeNode)
        For Each sub_nd As TreeNode In nd.Nodes
            If sub_nd.Checked = True Then
                hsh(sub_nd.Name) = sub_nd
            End If
            get_sub_tree_selected_items(hsh, sub_nd)
        Next
    End Sub
    Public Function get_item_array(ByVal tree As TreeView) As String
        Dim str_item_master_id As String
        Dim hsh As Hashtable = get_tree_selected_items(tree)
        For Each nd As TreeNode In hsh.Values
            ' The string starts as Nothing, so the first Name goes in without a leading comma, and
            ' with no checked nodes the function returns Nothing. Order follows Hashtable
            ' enumeration rather than tree order, so checked Names 3 and 7 may come back as "3,7"
            ' or "7,3".
            If IsNothing(str_item_master_id) Then
                str_item_master_id = nd.Name
            Else
                str_item_master_id = str_item_master_id & "," & nd.Name
            End If
        Next
        Return str_item_master_id
    End Function
End Module
