' Maintains a company's function (job position) hierarchy per branch in a Windows form: picking a
' company loads its branches, and picking a branch loads the functions into a tree and into a
' parent-selection list. Selecting a tree node reads that function's details into the edit fields,
' and saving sends them through a stored procedure, then reloads the tree and reselects the
' record. The field selected_function_id ties these together: it is set on selection, cleared to 0
' for a new entry, and is the id that gets saved. Deleting gathers the selected node and all its
' descendants into the shared function_id string before calling the delete procedure.
Imports System.Data.SqlClient
Public Class hr_admin_structure_company
    Public dst As New DataSet
    Public dr() As DataRow
    Dim selected_function_id As Integer
    Dim acc_name As String
    Dim function_id As String
    Public Sub Load_Tree()
        Try
            ' Before ValueMember is set during binding, SelectedValue holds a row object rather
            ' than an id, so the numeric check stops a query from running with a partly bound
            ' branch list.
            If Not IsNumeric(cmbbranch.SelectedValue) Then Exit Sub
            If IsNothing(cmbcompany.SelectedValue) Then Exit Sub
            TreeView1.Nodes.Clear()
            dst = New DataSet
            Dim query As String
            query = "load_hr_admin_structure_company"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_id", cmbcompany.SelectedValue)
            cmd.Parameters.Add("@branch_id", cmbbranch.SelectedValue)
            Dim da As New SqlDataAdapter
            da.SelectCommand = cmd
            da.Fill(dst, "load_hr_admin_structure_company")

            filltree(dst)
            ' The parent list is bound to the same table as the tree, so any loaded function can
            ' be picked as a parent.
            cmbparents.DataSource = dst.Tables(0)
            cmbparents.DisplayMember = "function_name"
            cmbparents.ValueMember = "function_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Only rows with a null function_parent_id become top-level nodes; every other row is placed
    ''' by fillchildnodes under its parent.
    ''' </summary>
    Private Sub filltree(ds As DataSet)
        Dim t As Integer
        Dim motherNode As TreeNode

        Dim imageindex As Integer = 0
        For t = 0 To ds.Tables(0).Rows.Count - 1
            If Not IsDBNull(ds.Tables(0).Rows(t).Item("function_parent_id")) Then
                Continue For
            End If
            motherNode = TreeView1.Nodes.Add(ds.Tables(0).Rows(t).Item("function_id").ToString, ds.Tables(0).Rows(t).Item("function_name").ToString)

            motherNode.ImageIndex = imageindex
            motherNode.SelectedImageIndex = imageindex
            motherNode.Tag = ds.Tables(0).Rows(t).Item("function_id").ToString
            ' Inactive functions are shaded gray, and fillchildnodes copies that shading down to
            ' their descendants.
            If Not CBool(ds.Tables(0).Rows(t).Item("active")) Then motherNode.BackColor = Color.Gray

            Dim x As Integer
            x = fillchildnodes(ds.Tables(0).Rows(t).Item("function_id"), ds, ds.Tables(0).Rows.Count - 1, motherNode, CInt(motherNode.Tag))

        Next
    End Sub
    ''' <summary>
    ''' Scans rows from counter down to 0, adding each row whose parent id equals parentcode under
    ''' pTreeNode and, for each match, rescanning the whole table for that row's own children.
    ''' Example: rows A(1, no parent), B(2, parent 1), C(3, parent 2) under A: row 2 (C) does not
    ''' match 1, row 1 (B) does, so B is added and the rescan puts C under B; row 0 has an empty
    ''' parent and is skipped. The backward scan lists siblings in reverse row order, and the
    ''' recursion adds one call per row scanned.
    ''' </summary>
    Public Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As TreeNode, ByVal key As Integer) As Long
        Dim imageindex As Integer = 0
        If counter = -1 Then
            fillchildnodes = 1
            Exit Function
        End If
        ' Comparing as strings lets a DBNull parent, which becomes an empty string, fail the match
        ' instead of throwing.
        If ds.Tables(0).Rows(counter).Item("function_parent_id").ToString = parentcode.ToString Then

            Dim childNode = pTreeNode.Nodes.Add(key, ds.Tables(0).Rows(counter).Item("function_name").ToString)

            childNode.ImageIndex = imageindex
            childNode.SelectedImageIndex = imageindex
            ' A child starts with its parent's color, so a gray branch stays gray below even when
            ' the child itself is active.
            childNode.BackColor = pTreeNode.BackColor
            childNode.Name = key
            childNode.Tag = ds.Tables(0).Rows(counter).Item("function_id").ToString
            If Not CBool(ds.Tables(0).Rows(counter).Item("active")) Then childNode.BackColor = Color.Gray

            Dim x As Integer
            x = fillchildnodes(ds.Tables(0).Rows(counter).Item("function_id"), ds, ds.Tables(0).Rows.Count - 1, childNode, key)
        End If

        Dim y As Integer = fillchildnodes(parentcode, ds, counter - 1, pTreeNode, key)

    End Function

    Private Sub hr_admin_structure_company_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode Then Return

        Fill_company()

    End Sub
    ''' <summary>
    ''' Loads one function by id into the edit fields; when no row exists the fields keep their
    ''' previous contents.
    ''' </summary>
    Public Sub Fill_Acc_informations(function_id As Integer)
        Try
            Dim query As String
            query = "select function_id,function_name, function_ar_name, function_parent_id, active, minimum_salary, max_salary, function_type,function_levels" &
                   "   from hr_admin_structure_company" &
                   "   where function_id=@function_id"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@function_id", function_id)
            Dim reader As SqlDataReader = cmd.ExecuteReader
            If reader.HasRows Then
                reader.Read()

                selected_function_id = reader.Item("function_id")
                txtacc_code.Text = selected_function_id
                txtname.Text = reader.Item("function_name")
                txtarabicname.Text = reader.Item("function_ar_name")
                cmbparents.SelectedValue = IsNull(reader.Item("function_parent_id"), 0)
                chstate.Checked = IsNull(reader.Item("active"), 1)
                txtminimumsalary.Text = IsNull(reader.Item("minimum_salary"), 0)
                txtmaximum_salary.Text = IsNull(reader.Item("max_salary"), 0)
                txtlevels.Text = IsNull(reader.Item("function_levels"), 0)


            End If
            reader.Close()
            ' Set again after the read so the id stays the requested one even when no row was
            ' found.
            selected_function_id = function_id
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        If DesignMode Then Return
        If IsNothing(TreeView1.SelectedNode) Then Return
        ' The node Tag holds the function id as text, and it is converted to Integer here and in
        ' the call below.
        selected_function_id = TreeView1.SelectedNode.Tag
        Fill_Acc_informations(TreeView1.SelectedNode.Tag)
    End Sub

    Private Sub btncose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub AddNewAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewAccountToolStripMenuItem.Click


    End Sub

    Private Sub AddMainToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMainToolStripMenuItem.Click

    End Sub

    Function valid() As Boolean
        ' CDec throws on empty or non-numeric text; in the save handler that exception is caught
        ' and shown. Example: minimum 5000 and maximum 3000 fails the check.
        If CDec(txtmaximum_salary.Text) < CDec(txtminimumsalary.Text) Then
            MsgBox("sorry,you can not update function when minimum salary is great than maximum salar !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Saves the edit fields; a selected_function_id of 0, set by Button4, marks a new function and
    ''' otherwise identifies the one being updated.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            If Not valid() Then Exit Sub

            If MsgBox("are you sure saving", MsgBoxStyle.YesNo, MessageBoxIcon.None) <> DialogResult.Yes Then Exit Sub
            Dim name As String
            name = txtname.Text
            Dim query As String
            query = "Update_hr_admin_structure_company"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@function_id", selected_function_id)
            cmd.Parameters.Add("@function_name", txtname.Text)
            cmd.Parameters.Add("@function_ar_name", txtarabicname.Text)
            cmd.Parameters.Add("@active", chstate.Checked)
            cmd.Parameters.Add("@function_type", "")
            ' With no parent chosen, 0 is sent as the parent id.
            If IsNothing(cmbparents.SelectedValue) Then
                cmd.Parameters.Add("@function_parent_id", 0)
            Else
                cmd.Parameters.Add("@function_parent_id", cmbparents.SelectedValue)
            End If
            cmd.Parameters.Add("@minimum_salary", txtminimumsalary.Text)
            cmd.Parameters.Add("@max_salary", txtmaximum_salary.Text)
            cmd.Parameters.Add("@function_levels", txtlevels.Text)
            cmd.Parameters.Add("@company_id", cmbcompany.SelectedValue)
            ' The branch check comes after the parameters are built but still before anything is
            ' written.
            If IsNothing(cmbbranch.SelectedValue) Then
                MsgBox("please select branch !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            Else
                cmd.Parameters.Add("@branch_id", cmbbranch.SelectedValue)
            End If
            cmd.ExecuteNonQuery()
            ' Load_Tree rebinds the parent list, which resets its selection, so the selection is
            ' restored after it: the saved function's own parent, read back with the function.
            Load_Tree()
            If selected_function_id <> 0 Then
                Fill_Acc_informations(selected_function_id)
            Else
                ' A new function has no id known here, so it is reselected in the reloaded parent
                ' list by its display text.
                cmbparents.Text = name
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the form for a new function; the salary, level and parent fields keep whatever they
    ''' last showed.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        selected_function_id = 0
        TreeView1.SelectedNode = Nothing
        txtarabicname.Text = Nothing

        txtacc_code.Text = 0
        txtname.Text = Nothing

        chstate.Checked = True

    End Sub

    Sub btnprint_Click(sender As Object, e As EventArgs) Handles btnprint.Click
    End Sub
    ''' <summary>
    ''' Builds into the field function_id a parenthesized, comma-separated list of the node's id and
    ''' its descendants' ids, returning nothing itself. Example: node 4 with children 7 and 9, where
    ''' 9 has child 12, gives "(4,7,12,9)": a child's descendants are appended before the child.
    ''' </summary>
    Function Get_subaccounts(e As TreeNode)

        function_id = ("(") & e.Tag
        For Each node As TreeNode In e.Nodes
            If function_id = "(" Then
                function_id = function_id & node.Tag
            Else
                If node.Nodes.Count > 0 Then
                    add_nodes(node)
                End If
                function_id = function_id & "," & node.Tag
            End If
        Next
        function_id = function_id & ")"
    End Function
    ''' <summary>
    ''' Appends each child's Tag to function_id, descending into the children's subtrees
    ''' depth-first.
    ''' </summary>
    Sub add_nodes(node As TreeNode)
        For Each n As TreeNode In node.Nodes
            function_id = function_id & "," & n.Tag
            If node.Nodes.Count > 0 Then
                add_nodes(n)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Any row returned by the procedure counts as used; after an error the function falls through
    ''' and returns False, the Boolean default.
    ''' </summary>
    Public Function Check_function_Used(acc_id As Integer) As Boolean
        Try
            Dim str As String
            str = "acc_used_account"
            Dim com As New SqlCommand(str, Connect)
            com.CommandType = CommandType.StoredProcedure
            com.Parameters.AddWithValue("@acc_id", acc_id)

            Using dr As SqlDataReader = com.ExecuteReader

            If dr.HasRows Then
                Return True
            Else
                Return False
            End If
            End Using

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If IsNothing(TreeView1.SelectedNode) Then Exit Sub
        If Check_function_Used(TreeView1.SelectedNode.Tag) Then
            MsgBox("sorry,you can not delete this account it is already used !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        If MsgBox("Are you sure you want to delete this account ?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes Then
            ' Fills function_id, which the lines below strip of its parentheses so the procedure
            ' receives a plain list such as "4,7,12,9".
            Get_subaccounts(TreeView1.SelectedNode)
            Dim query As String

            query = "acc_chart_of_account_delete"
            Dim cmd As New SqlCommand(query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            function_id = function_id.Replace("(", "")
            function_id = function_id.Replace(")", "")
            cmd.Parameters.Add("@function_id", function_id)
            cmd.ExecuteNonQuery()

            Load_Tree()
        End If


    End Sub
    ''' <summary>
    ''' Loads the company list; the binding events then load the branches and the tree.
    ''' </summary>
    Sub Fill_company()

        Try
            Dim Query As String

            Query = _
      "select code,name from options"
            Dim sqlcm As New SqlCommand(Query, Connect)
            sqlcm.CommandType = CommandType.Text

            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(sqlcm)
            da.Fill(ds, "options")
            ' Binding raises SelectedValueChanged (ValueMemberChanged on Mono), which loads the
            ' branches and, through them, the tree.
            cmbcompany.DataSource = ds.Tables("options")
            cmbcompany.DisplayMember = "name"
            cmbcompany.ValueMember = "code"
            ' Raises the selection events for the first company; with no companies this throws and
            ' the error is shown.
            cmbcompany.SelectedIndex = 0

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Sub Fill_branches(company_id As Integer)

        Try
            Dim Query As String

            Query = _
      "select branch_id ,branch_name from branch_master where company_id=@company_id"
            Dim sqlcm As New SqlCommand(Query, Connect)
            sqlcm.CommandType = CommandType.Text
            sqlcm.Parameters.AddWithValue("@company_id", company_id)

            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(sqlcm)
            da.Fill(ds, "branch_master")
            cmbbranch.DataSource = ds.Tables("branch_master")
            cmbbranch.DisplayMember = "branch_name"
            cmbbranch.ValueMember = "branch_id"
            ' Selecting the first branch raises the branch events that load the tree; with no
            ' branches this throws and the error is shown.
            cmbbranch.SelectedIndex = 0

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub cmbbranch_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbbranch.SelectedValueChanged, cmbbranch.ValueMemberChanged
        ' Errors raised during binding, while SelectedValue is not yet an id, are ignored here.
        On Error Resume Next
        Load_Tree()
    End Sub

    Private Sub cmbcompany_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcompany.SelectedIndexChanged

    End Sub

    Private Sub cmbcompany_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbcompany.SelectedValueChanged, cmbcompany.ValueMemberChanged
        On Error Resume Next
        ' Before ValueMember is set, SelectedValue is a row object and the Integer conversion
        ' fails; On Error Resume Next drops that call, and the next event, after ValueMember is
        ' set, loads the branches.
        Fill_branches(cmbcompany.SelectedValue)
    End Sub
End Class
