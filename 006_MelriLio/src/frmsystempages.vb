' Maintains the sys_pages table from a form. The tree shows the page hierarchy, and selecting a
' node loads that row into the edit controls; the buttons save, clear, delete or open the named
' form. On load it fills the parent list, the list of form types in the executing assembly, the
' tree, and the bitmap names from the pages_icon resources. Load_Tree is the refresh path after
' save and delete: it refills dst, rebuilds the tree and rebinds cmb_parent, whose text changes
' trigger a tree search that selects, and so loads, a matching node. The page_id, parent_id and
' selected fields carry state between these handlers.
Imports System.Reflection
Imports System.Data.SqlClient

Public Class frmsystempages
    ''' <summary>
    ''' Replaced by a new DataSet on every Load_Tree call; the tree and cmb_parent are both built
    ''' from its one table.
    ''' </summary>
    Public dst As New DataSet
    Dim page_id As Integer
    Dim parent_id As Integer
    ''' <summary>
    ''' Holds the id list built by Get_subaccounts and add_nodes, which Button2_Click reads after
    ''' they run.
    ''' </summary>
    Dim selected As String
    Public Sub Load_project_forms()
        ' Keeps an exception raised while inspecting a type from ending the listing.
        On Error Resume Next
        Dim myAssembly As Assembly
        Dim myTypes() As Type
        myAssembly = Assembly.GetExecutingAssembly
        myTypes = myAssembly.GetTypes()
        Dim i As Type
        For Each i In myTypes

            ' Only the direct base type is checked: if X inherits Y and Y inherits Form, Y is
            ' listed but X is not.
            Select Case i.BaseType.Name
                Case "myform"
                    cmbformname.Items.Add(i.Name)
                Case "Form"
                    cmbformname.Items.Add(i.Name)
            End Select


        Next

    End Sub
    Public Sub load_parent_icons()
        Try
            Dim conn As SqlConnection = Get_Connection()
            ' isnull(active,1) counts rows with a null active as active, so only rows with active
            ' set to 0 are left out.
            Dim str As String = "select name, page_id from sys_pages where isnull(active,1) <> 0"
            Dim cmd As New SqlCommand(str, conn)
            cmd.CommandType = CommandType.Text
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "sys_pages")
            cmbparenticon.DataSource = ds.Tables("sys_pages")
            cmbparenticon.DisplayMember = "name"
            cmbparenticon.ValueMember = "page_id"
            ' The connection is closed only if open; ClearAllPools empties every connection pool
            ' in the process, not just this one.
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    Public Sub Load_Tree()
        Try
            Dim conn As SqlConnection = Get_Connection()
            TreeView1.Nodes.Clear()
            TreeView1.ImageList = ImageList1
            dst = New DataSet
            Dim str As String = "sys_pages_procedure"
            Dim cmd As SqlCommand = New SqlCommand(str, conn)
            cmd.CommandType = CommandType.StoredProcedure
            ' The flag picks the branch of sys_pages_procedure; the save and delete handlers call
            ' the same procedure with other flags.
            cmd.Parameters.Add("@flag", "load_sys_pages_tree")
            Dim da As New SqlDataAdapter
            da.SelectCommand = cmd
            da.Fill(dst, "sys_pages_procedure")
            ' The tree is built before cmb_parent is bound, because the binding and SelectedValue
            ' change raise cmb_parent.TextChanged, which searches the tree.
            filltree(dst)
            cmb_parent.DataSource = dst.Tables("sys_pages_procedure")
            cmb_parent.DisplayMember = "name"
            cmb_parent.ValueMember = "page_id"
            ' parent_id comes from the last selected node (1 for a root), so the combo shows that
            ' page's parent after a reload.
            cmb_parent.SelectedValue = parent_id
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    Private Sub filltree(ByVal ds As DataSet)
        '//////add the main node
        Dim w As Integer
        ' Only rows with a null parent_page_id start a branch, so a row whose parent id matches no
        ' row never appears.
        For w = 0 To ds.Tables(0).Rows.Count - 1
            Dim j As Integer

            If IsDBNull(ds.Tables(0).Rows(w)("parent_page_id")) Then

                Dim index As String
                index = IsNull(ds.Tables(0).Rows(w)("name"), "")
                Dim mainnode As TreeNode = TreeView1.Nodes.Add(ds.Tables(0).Rows(w)("page_id").ToString, index)
                mainnode.Name = ds.Tables(0).Rows(w)("name").ToString
                mainnode.Tag = ds.Tables(0).Rows(w)("page_id").ToString
                ' The child search starts at the last row index and counts down to 0.
                j = fillchildnodes(ds.Tables(0).Rows(w)("page_id"), ds, ds.Tables(0).Rows.Count - 1, mainnode, mainnode.Tag)


            End If

        Next w
    End Sub
    ''' <summary>
    ''' Walks rows from counter down to 0 with one recursion per row. Each row whose parent_page_id
    ''' equals parentcode becomes a child, and its own children are searched over the whole table
    ''' again. Example: rows A(1,null), B(2,1), C(3,1) add C then B under A, in reverse row order.
    ''' It returns 1 only from the counter = -1 frame, and callers ignore the result.
    ''' </summary>
    Public Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As TreeNode, ByVal key As Integer) As Long
        If counter = -1 Then
            fillchildnodes = 1

            Exit Function
        Else
            ' Compared as strings, so a DBNull parent (ToString gives an empty string) never
            ' equals a page id.
            If ds.Tables(0).Rows(counter)("parent_page_id").ToString = parentcode.ToString Then

                Dim index As String
                index = IsNull(ds.Tables(0).Rows(counter)("name"), "")
                ' Every descendant gets the root's page id as its key and Name, while Tag holds
                ' its own page_id.
                Dim node As TreeNode = pTreeNode.Nodes.Add(key, index)
                node.BackColor = pTreeNode.BackColor
                node.Name = key
                node.Tag = ds.Tables(0).Rows(counter)("page_id").ToString
                Dim x As Integer = fillchildnodes((ds.Tables(0).Rows(counter)("page_id")), ds, ds.Tables(0).Rows.Count - 1, node, key)

            End If
            ' Each row adds one stack frame, so the depth grows with the table's row count.
            Dim a As Integer = fillchildnodes(parentcode, ds, counter - 1, pTreeNode, key)
        End If

    End Function
    Private Sub frmsystempages_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            load_parent_icons()
            Load_project_forms()
            Load_Tree()
            ' Reads the invariant-culture resource set, creating it if needed and not falling back
            ' to parent cultures; only Bitmap entries are offered as icon names.
            Dim entries As System.Collections.IDictionaryEnumerator = New System.Resources.ResourceManager(My.Resources.pages_icon.ResourceManager.BaseName, Me.GetType().Assembly).GetResourceSet(System.Globalization.CultureInfo.InvariantCulture, True, False).GetEnumerator()
            While entries.MoveNext()
                If TypeOf entries.Value Is System.Drawing.Bitmap Then
                    txticonimage.Items.Add(CStr(entries.Key))
                End If
            End While

        End If
    End Sub
    ''' <summary>
    ''' The parameter hides the field, so the field is written through Me.page_id.
    ''' </summary>
    Public Sub load_Icon_informations(ByVal page_id As Integer)
        Try
            Dim conn As SqlConnection = Get_Connection()
            Dim str As String = "select name, Icon_Name, page_id, parent_page_id,isnull(active,1) as active,form_name,sort,ar_name from sys_pages where page_id=@page_id"
            Dim cmd As New SqlCommand(str, conn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@page_id", page_id)
            ' ExecuteReader needs the connection from Get_Connection to be open already; nothing
            ' here opens it.
            Dim reader As SqlDataReader = cmd.ExecuteReader
            Try
            If reader.HasRows = True Then
                reader.Read()
                txticonnam.Text = reader("name")
                txticonimage.SelectedItem = reader("Icon_Name")
                Me.page_id = IsNull(reader("page_id"), 0)
                cmbparenticon.SelectedValue = IsNull(reader("parent_page_id"), 0)
                ' The SQL already maps a null active to 1, so the box is checked for those rows.
                chkactive.Checked = IsNull(reader("active"), 1)
                cmbformname.Text = IsNull(reader("form_name"), "")
                STextBox1.Text = IsNull(reader("sort"), 0)
                txt_ar_name.Text = IsNull(reader("ar_name"), "")
            End If
            Finally
            reader.Close()
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            End Try
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        If Not Me.DesignMode AndAlso Not IsNothing(TreeView1.SelectedNode) Then
            If Not IsNothing(TreeView1.SelectedNode.Parent) Then
                ' Tag holds the page id as a string, which is converted to Integer here.
                parent_id = TreeView1.SelectedNode.Parent.Tag
            Else
                parent_id = 1
            End If
            page_id = TreeView1.SelectedNode.Tag
            txt_page_id.Text = page_id
            ' This also runs when FindRecursive selects a node, so a search through cmb_parent's
            ' text overwrites the edit controls.
            load_Icon_informations(TreeView1.SelectedNode.Tag)
        End If
    End Sub

    Private Sub FindByText(ByVal txt As String)
        Dim val As TreeNodeCollection
        val = TreeView1.Nodes

        ' Only descendants of root nodes are compared; the roots' own texts are never matched.
        For Each n As TreeNode In val
            FindRecursive(n, txt)
            Application.DoEvents()
        Next
    End Sub
    Private Sub FindRecursive(ByVal treeNode As TreeNode, ByVal txt As String)
        Dim a As System.Drawing.Color
        For Each tn As TreeNode In treeNode.Nodes
            ' Matching ignores case through ToUpper, and the search goes on after a match, so the
            ' last match in tree order stays selected.
            If tn.Text.ToUpper = txt.ToUpper Then
                TreeView1.SelectedNode = tn
                tn.EnsureVisible()

            Else
                a = tn.BackColor
                ' A non-matching node coloured Pink or Gray is skipped together with its whole
                ' subtree.
                If a = Drawing.Color.Pink OrElse a = Drawing.Color.Gray Then Continue For

            End If
            FindRecursive(tn, txt)
            ' Lets the form repaint and take input while a large tree is searched.
            Application.DoEvents()
        Next

    End Sub
    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles cmb_parent.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control in tab order.
            Me.ProcessTabKey(True)
        End If
    End Sub
    Private Sub ComboBox1_TextChanged(sender As Object, e As EventArgs) Handles cmb_parent.TextChanged
        If Not Me.DesignMode Then
            Try
                ' Collapsing first means EnsureVisible leaves only the path to the match expanded.
                TreeView1.CollapseAll()
                FindByText(cmb_parent.Text)
            Catch ex As Exception
                MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            End Try
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try

            If MsgBox("are you sure saving", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then

                Dim conn As SqlConnection = Get_Connection()
                ' The name is kept before Load_Tree, because rebinding cmb_parent can select
                ' another node and reload txticonnam.
                Dim txt As String = txticonnam.Text
                Dim str As String = "sys_pages_procedure"
                Dim cmd As SqlCommand = New SqlCommand(str, conn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@name", txticonnam.Text)
                cmd.Parameters.Add("@Icon_Name", txticonimage.SelectedItem)
                ' page_id is 0 after Button4_Click cleared the form; otherwise it is the last
                ' selected node's id.
                cmd.Parameters.Add("@page_id", page_id)
                cmd.Parameters.Add("@parent_page_id", cmbparenticon.SelectedValue)
                cmd.Parameters.Add("@active", chkactive.Checked)
                cmd.Parameters.Add("@form_name", cmbformname.Text)
                cmd.Parameters.Add("@sort", STextBox1.Text)
                cmd.Parameters.Add("@flag", "Update_sys_pages")
                cmd.Parameters.Add("@ar_name", txt_ar_name.Text)

                Try
                cmd.ExecuteNonQuery()
                Finally
                If Not IsNothing(conn) Then
                    If conn.State = ConnectionState.Open Then
                        SqlConnection.ClearAllPools()
                        conn.Close()
                    End If
                    conn.Dispose()
                End If
                cmd.Dispose()
                End Try
                Load_Tree()
                ' An existing page is reselected by value; a new one (id 0) is found by setting
                ' the combo text to the saved name, which triggers the name search.
                If page_id <> 0 Then
                    cmb_parent.SelectedValue = page_id
                Else
                    cmb_parent.Text = txt
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Resets only the id, tree selection, name and active flag; the other edit controls keep
        ' their values.
        page_id = 0
        TreeView1.SelectedNode = Nothing
        txticonnam.Text = Nothing
        chkactive.Checked = True
    End Sub
    ''' <summary>
    ''' Builds "(" plus the node id and all its descendant ids. Example: node 5 with children 7 and
    ''' 8, where 7 has child 9, gives "(5,9,7,8)". No return value is assigned, so the result is
    ''' read from selected.
    ''' </summary>
    Public Function Get_subaccounts(ByVal e As TreeNode)

        selected = "(" & e.Tag
        For Each Node As TreeNode In e.Nodes

            ' This is true only when e.Tag is empty; otherwise every child takes the Else branch.
            If selected = "(" Then

                selected = selected & Node.Tag
            Else

                If Node.Nodes.Count > 0 Then
                    add_nodes(Node)
                End If
                selected = selected & "," & Node.Tag
            End If
        Next
        selected = selected & ")"
    End Function
    Public Sub add_nodes(ByVal node As TreeNode)

        ' node.Nodes.Count is above 0 inside this loop, so every child is recursed into. Each id
        ' comes before its descendants: 7 with child 9, and 9 with child 10, adds ",9,10".
        For Each childnode As TreeNode In node.Nodes
            selected = selected & "," & childnode.Tag
            If node.Nodes.Count > 0 Then
                add_nodes(childnode)
            End If
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim f As New Form
            Dim form_name As String = cmbformname.Text

            ' The type name is the entry assembly name plus "." plus the form name, so a form
            ' resolves only when its namespace equals the assembly name. CreateInstance returns
            ' Nothing for an unknown name, Show then throws, and the Catch shows the error.
            form_name = Assembly.GetEntryAssembly().GetName.Name & "." & form_name
            Dim newform As Form = Assembly.GetEntryAssembly().CreateInstance(form_name)
            newform.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If IsNothing(TreeView1.SelectedNode) Then Exit Sub
        If MsgBox("Are you sure you want to delete this icon ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then


            Get_subaccounts(TreeView1.SelectedNode)
            Dim conn As SqlConnection = Get_Connection()
            Dim str As String = "sys_pages_procedure"
            Dim cmd As SqlCommand = New SqlCommand(str, conn)
            cmd.CommandType = CommandType.StoredProcedure
            ' Stripping the brackets turns "(5,9,7,8)" into "5,9,7,8", which is sent as one string
            ' in @page_id.
            selected = selected.Replace("(", "")
            selected = selected.Replace(")", "")
            cmd.Parameters.Add("@page_id", selected)
            cmd.Parameters.Add("@flag", "delete_sys_pages")
            Try
            cmd.ExecuteNonQuery()
            Finally
            If Not IsNothing(conn) Then
                If conn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    conn.Close()
                End If
                conn.Dispose()
            End If
            cmd.Dispose()
            End Try
            ' The tree and cmb_parent are rebuilt so the deleted pages drop out.
            Load_Tree()

        End If
    End Sub
End Class
