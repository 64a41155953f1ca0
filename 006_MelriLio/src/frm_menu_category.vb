' Maintains child categories, meaning rows of inv_specifications_master that have a parent. Each
' one carries names, a sort order, an active flag, a cost center and an XML-serialized
' cl_menu_design that is edited in a PropertyGrid. Loading fills the parent and cost-center
' combos, then the grid, then clears the editor. Selecting a grid row copies its values into the
' editor, and saving sends them to a stored procedure and reloads the grid. Delete, moving item
' links to another category and a bulk VAT update all run on the Connect connection, and closing
' the form reloads the POS groups.
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Public Class frm_menu_category
#Region "propertyies and method"
    ''' <summary>
    ''' Zero means the editor holds a new record, so saving inserts; any other value is the selected
    ''' row's id, used for update, delete and transfer.
    ''' </summary>
    Public Property specifications_id As Integer
    ''' <summary>
    ''' Runs two SELECTs in one batch and fills both into a single DataSet. Only top-level rows,
    ''' those with a null parent, become the parent choices.
    ''' </summary>
    Public Function load_parent_specific()
        Try
            Dim stconnect As String = "select * from inv_specifications_master where specifications_parent_id is null ;" &
                "select * from sys_cost_center_master;"
            Dim adapt As SqlDataAdapter
            Dim ds As New DataSet
            Dim cmd As SqlCommand


            cmd = New SqlCommand(stconnect, Connect)
            cmd.CommandType = CommandType.Text
            adapt = New SqlDataAdapter(cmd)
            adapt.Fill(ds, "inv_specifications_master")
            cmb_parent_specific.DataSource = ds.Tables("inv_specifications_master")
            cmb_parent_specific.DisplayMember = "specifications_en_name"
            cmb_parent_specific.ValueMember = "specifications_id"

            ' The second result set is added after the named first table, so it is reached by
            ' index rather than by name.
            cmb_cost_center.DataSource = ds.Tables(1)
            cmb_cost_center.DisplayMember = "cost_center_master_en_name"
            cmb_cost_center.ValueMember = "cost_center_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Turns the XML text stored in the menu_design column back into a cl_menu_design. The argument
    ''' is converted to String for the reader. Malformed XML throws, and the grid selection handler
    ''' catches that.
    ''' </summary>
    Public Shared Function Deserilaize(ByVal vl As Object) As cl_menu_design
        Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(cl_menu_design))
        Dim myFileStream As System.IO.StringReader = New System.IO.StringReader(vl)
        ' Call the Deserialize method and cast to the object type.
        Dim tmp As cl_menu_design = mySerializer.Deserialize(myFileStream)
        myFileStream.Close()
        myFileStream.Dispose()
        Return tmp
    End Function
    ''' <summary>
    ''' Inverse of Deserilaize: it writes the object as XML text, and that text is what gets stored
    ''' in menu_design.
    ''' </summary>
    Public Function Serialize(ByVal cl As cl_menu_design) As String
        Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(cl_menu_design))
        Dim myFileStream As System.IO.StringWriter = New System.IO.StringWriter
        mySerializer.Serialize(myFileStream, cl)
        Dim str As String = myFileStream.ToString
        myFileStream.Close()

        Return str
    End Function
    ''' <summary>
    ''' Holds the grid's data. The transfer dialog binds to this same DataSet, so loadall must have
    ''' filled it first.
    ''' </summary>
    Public Property dstall As New DataSet
    Public Function loadall()
        Try
            ' A fresh DataSet on each reload keeps Fill from adding the new rows beside the old
            ' ones.
            dstall = New DataSet
            ' The inner self-join to the parent row, plus the WHERE clause, keeps only child
            ' categories. Items is a correlated count of item links per category, and it drives
            ' the delete guard. The left join keeps categories that have no cost center.
            Dim stconnect As String = "SELECT inv_specifications_master.menu_design, inv_specifications_master.specifications_id, inv_specifications_master.specifications_parent_id, inv_specifications_master.specifications_en_name, 
                  inv_specifications_master.specifications_ar_name, inv_specifications_master.active, inv_specifications_master.specifications_description, inv_specifications_master.sort, 
                  inv_specifications_master_1.specifications_en_name AS Parent,
                      (SELECT COUNT(*) AS Expr1
                       FROM      inv_item_master_specifications
                       WHERE   (specifications_id = inv_specifications_master.specifications_id)) AS Items, inv_specifications_master.cost_center_master_id, sys_cost_center_master.cost_center_master_en_name
FROM     inv_specifications_master INNER JOIN
                  inv_specifications_master AS inv_specifications_master_1 ON inv_specifications_master.specifications_parent_id = inv_specifications_master_1.specifications_id LEFT OUTER JOIN
                  sys_cost_center_master ON inv_specifications_master.cost_center_master_id = sys_cost_center_master.cost_center_master_id WHERE     (inv_specifications_master.specifications_parent_id IS NOT NULL)  order by inv_specifications_master.sort  "
            Dim adapt As SqlDataAdapter

            Dim cmd As SqlCommand


            cmd = New SqlCommand(stconnect, Connect)
            cmd.CommandType = CommandType.Text
            adapt = New SqlDataAdapter(cmd)
            adapt.Fill(dstall, "inv_specifications_master")
            DataGridView1.DataSource = dstall
            DataGridView1.DataMember = "inv_specifications_master"
            ' Hidden columns stay in the bound table, so the selection handler can still read
            ' their cells.
            DataGridView1.Columns("specifications_id").Visible = False
            DataGridView1.Columns("specifications_parent_id").Visible = False
            DataGridView1.Columns("specifications_description").Visible = False
            DataGridView1.Columns("menu_design").Visible = False
            DataGridView1.Columns("specifications_en_name").HeaderText = "Category En Name"
            DataGridView1.Columns("specifications_ar_name").HeaderText = "Category Ar Name"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
#End Region

#Region "size forms"

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Display_Desktop()
    End Sub
    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Keyboard_Show()
    End Sub
#End Region

    ''' <summary>
    ''' Resets the editor to new-record state by setting the id to 0 and giving the PropertyGrid a
    ''' blank design. The active check box and both combos keep their current values.
    ''' </summary>
    Sub Clear()
        txt_other_name.Text = ""
        txt_sort.Text = 0
        txt_specific_name.Text = ""
        specifications_id = 0
        ' Keeps a cl_menu_design in the grid at all times, so Serialize always receives an object
        ' on save.
        Me.PropertyGrid1.SelectedObject = New cl_menu_design
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Clear()
    End Sub
    ''' <summary>
    ''' The combos are filled before the grid so that any row selected while binding can set their
    ''' SelectedValue. The final Clear leaves the form ready for a new entry.
    ''' </summary>
    Private Sub frm_menu_category_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_parent_specific()
        loadall()
        Me.Clear()
    End Sub


    Private Sub DataGridView1_DockChanged(sender As Object, e As EventArgs) Handles DataGridView1.DockChanged

    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick

    End Sub
    ''' <summary>
    ''' A single stored procedure handles both insert and update. With specifications_id 0 the
    ''' record is reported as inserted; otherwise the current id is updated. Afterwards the grid
    ''' reloads so the new values and counts show.
    ''' </summary>
    Public Sub update_specifications_master()
        Try
            Dim stconnect As String = "update_inv_specifications_master"
            Dim cmd As New SqlCommand(stconnect, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@specifications_id", specifications_id)
            ' Without a chosen parent, 0 is sent in place of a parent id.
            If IsNothing(cmb_parent_specific.SelectedValue) Then
                cmd.Parameters.Add("@specifications_parent_id", CObj(0))
            Else
                cmd.Parameters.Add("@specifications_parent_id", cmb_parent_specific.SelectedValue)
            End If
            cmd.Parameters.Add("@specifications_en_name", txt_specific_name.Text)
            cmd.Parameters.Add("@specifications_ar_name", txt_other_name.Text)
            cmd.Parameters.Add("@active", chk_active.Checked)
            cmd.Parameters.Add("@specifications_description", "")
            ' The sort value is passed as the text box contents, and the description is always
            ' sent empty.
            cmd.Parameters.Add("@sort", txt_sort.Text)
            cmd.Parameters.Add("@menu_design", Serialize(PropertyGrid1.SelectedObject))
            cmd.Parameters.Add("@cost_center_master_id", cmb_cost_center.SelectedValue)
            cmd.ExecuteNonQuery()
            If specifications_id = 0 Then
                MsgBox("Successfully inserted record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Successfully updated record", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If

            loadall()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        update_specifications_master()
    End Sub
    ''' <summary>
    ''' The parameter shadows the form's specifications_id property. The usage guard reads the
    ''' grid's current row rather than the id passed in. For example, a row with Items = 3 shows the
    ''' message and nothing is deleted.
    ''' </summary>
    Sub delete_inv_specifications_master(ByVal specifications_id As Integer)
        Try


            If IsNothing(DataGridView1.CurrentRow) = False Then
                If DataGridView1.CurrentRow.Cells("items").Value > 0 Then
                    MsgBox("This specific is already used you can not delete it?", MsgBoxStyle.YesNo, MessageBoxIcon.None)
                    Exit Sub

                End If
            End If
            Dim stconnect As String = "delete_inv_specifications_master"
            Dim cmd As New SqlCommand(stconnect, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@specifications_id", specifications_id)
            cmd.ExecuteNonQuery()
            loadall()
            MsgBox("successfully deleted", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch ex As SqlException
            ' Only SqlException is caught here, and both branches show the exception the same way.
            Select Case ex.ErrorCode
                Case -2146232060
                    MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
                Case Else
                    MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
            End Select
        End Try
    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            ' An id of 0 means no saved row is loaded in the editor, so no delete is attempted.
            If specifications_id <> 0 Then

                delete_inv_specifications_master(specifications_id)

            End If

        Catch ex As SqlException
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sets vat_mode and tax_group_id on every row of inv_item_master; the UPDATE has no WHERE
    ''' clause. The radio buttons map no VAT to 0, auto VAT to 1 and VAT included to 2. If none is
    ''' checked, the mode stays 0. Because the mode is an Integer, the concatenation only ever
    ''' inserts digits.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using frm As New frm_items_vat_mode
        Dim vvatmode As Integer
        If frm.ShowDialog() = DialogResult.OK Then
            If frm.rd_no_vat.Checked Then
                vvatmode = 0
            End If
            If frm.rd_autovat.Checked Then
                vvatmode = 1
            End If
            If frm.rd_vat_inclued.Checked Then
                vvatmode = 2
            End If

            Dim stconnect As String = "update inv_item_master set vat_mode = " & vvatmode & ",tax_group_id=@tax_group_id;"
            Dim cmd As SqlCommand = New SqlCommand(stconnect, Connect)
            cmd.Parameters.AddWithValue("@tax_group_id", frm.cmb_tax_group.SelectedValue)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            MsgBox("All items updated", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End If
        End Using
    End Sub


    ''' <summary>
    ''' Moves every item link from the loaded category to the one picked in the dialog. The dialog
    ''' shows the same loaded rows with only the two name columns visible.
    ''' </summary>
    Private Sub btn_transfere_Click(sender As Object, e As EventArgs) Handles btn_transfere.Click
        Try


            Dim frm As New frm_select_category
            frm.DataGridView1.DataSource = dstall
            frm.DataGridView1.DataMember = dstall.Tables(0).TableName
            For Each col As DataGridViewColumn In frm.DataGridView1.Columns
                col.Visible = False

            Next
            frm.DataGridView1.Columns("specifications_en_name").Visible = True
            frm.DataGridView1.Columns("specifications_ar_name").Visible = True
            If frm.ShowDialog() = DialogResult.OK Then
                Dim stconnect As String = "update inv_item_master_specifications set specifications_id = @new_id where specifications_id = @old_id;"
                Dim cmd As New SqlCommand(stconnect, Connect)
                cmd.CommandType = CommandType.Text
                ' Reading SelectedRows(0) needs a selected row in the dialog once OK is returned.
                cmd.Parameters.Add("@new_id", frm.DataGridView1.SelectedRows(0).Cells("specifications_id").Value)
                cmd.Parameters.Add("@old_id", specifications_id)
                cmd.ExecuteNonQuery()
            End If

            ' Reloading refreshes the Items counts, whether or not the transfer was confirmed.
            loadall()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub frm_menu_category_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing rebuilds the POS groups for the current branch, so category edits made here take
        ' effect there.
        frmsplash.load_pos_groups(branch_master_id)
    End Sub

    ''' <summary>
    ''' Clear runs first so that no values from the previous row remain when there is no current
    ''' row.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        Clear()
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        specifications_id = DataGridView1.CurrentRow.Cells("specifications_id").Value
        txt_specific_name.Text = IsNull(DataGridView1.CurrentRow.Cells("specifications_en_name").Value, "")
        txt_other_name.Text = IsNull(DataGridView1.CurrentRow.Cells("specifications_ar_name").Value, "")
        ' Fallbacks when the cell holds no value: empty names, sort 0 and active 1.
        txt_sort.Text = IsNull(DataGridView1.CurrentRow.Cells("sort").Value, 0)
        chk_active.Checked = IsNull(DataGridView1.CurrentRow.Cells("active").Value, 1)
        cmb_parent_specific.SelectedValue = DataGridView1.CurrentRow.Cells("specifications_parent_id").Value
        cmb_cost_center.SelectedValue = IsNull(DataGridView1.CurrentRow.Cells("cost_center_master_id").Value, DBNull.Value)

        ' A missing or unreadable menu design falls back to a new cl_menu_design, so the
        ' PropertyGrid always has an object to edit.
        Try
            Dim menu_design As Object = DataGridView1.CurrentRow.Cells("menu_design").Value
            If IsNull(menu_design, "") = "" Then
                menu_design = New cl_menu_design
            Else
                menu_design = Deserilaize(DataGridView1.CurrentRow.Cells("menu_design").Value)
            End If

            Me.PropertyGrid1.SelectedObject = CType(menu_design, cl_menu_design)
        Catch ex As Exception
            Me.PropertyGrid1.SelectedObject = New cl_menu_design
        End Try
    End Sub
End Class
