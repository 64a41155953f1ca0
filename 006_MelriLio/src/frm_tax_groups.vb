' Lets the user view, create and edit tax groups, each with a master record and a list of member
' taxes. Load_Groups fills the group grid, and a double-click copies a group into the text boxes
' and loads its taxes into the detail grid through the form-level table dst_taxes. Button1_Click
' and Button2_Click add and remove rows in that same table. Saving writes the master row and then
' replaces all detail rows inside one transaction on the shared Connect connection, after which
' the form is cleared and the group list reloaded.
Imports System.Data.SqlClient
Public Class frm_tax_groups
    ''' <summary>
    ''' Backing table for DataGridView2 (the taxes of the current group); the add and remove buttons
    ''' edit it, and saving reads the grid rows bound to it.
    ''' </summary>
    Dim dst_taxes As New DataTable
    Public Sub Load_Groups()
        Try
            ' A local table is bound here, so the form-level dst_taxes is left holding the detail
            ' rows.
            Dim dst_taxes As New DataTable
            Dim tax_groups_command As SqlCommand
            tax_groups_command = New SqlCommand("select * from sys_tax_group_master;", Connect)
            tax_groups_command.CommandType = CommandType.Text
            dst_taxes.Load(tax_groups_command.ExecuteReader)
            DataGridView1.DataSource = dst_taxes
            tax_groups_command.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces dst_taxes with a new table for the given group, so any unsaved additions or
    ''' removals in the detail grid are discarded.
    ''' </summary>
    Public Sub Load_Group_Details(group_id As Integer)
        Try
            dst_taxes = New DataTable
            Dim tax_groups_command As SqlCommand
            tax_groups_command = New SqlCommand("SELECT  sys_tax_master.tax_id,sys_tax_master.tax_en_name, sys_tax_master.tax_ar_name, sys_tax_master.percentage " &
                                                "FROM    sys_tax_master INNER JOIN  sys_tax_group_details ON sys_tax_master.tax_id = sys_tax_group_details.tax_id where sys_tax_group_details.tax_group_id=@group_id;", Connect)
            tax_groups_command.CommandType = CommandType.Text
            tax_groups_command.Parameters.Add("@group_id", group_id)
            dst_taxes.Load(tax_groups_command.ExecuteReader)
            DataGridView2.DataSource = dst_taxes
            ' All columns are hidden and only the English name is shown; tax_id stays in the
            ' hidden cells because saving reads it from there.
            For Each col As DataGridViewColumn In DataGridView2.Columns
                col.Visible = False
            Next
            DataGridView2.Columns("tax_en_name").Visible = True
            tax_groups_command.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Private Sub frm_tax_groups_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips the database calls when the form is opened in the designer.
        If Me.DesignMode = False Then
            Load_Groups()
            Clear_form()
        End If
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Try
            If Not IsNothing(DataGridView1.CurrentRow) Then
                With DataGridView1.CurrentRow
                    TextBox1.Text = .Cells("tax_group_id").Value
                    TextBox2.Text = .Cells("tax_group_en_name").Value
                    TextBox3.Text = .Cells("tax_group_ar_name").Value
                    ' TextBox1 holds the id as text; it is converted implicitly to the Integer
                    ' parameter.
                    Load_Group_Details(TextBox1.Text)
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form to the new-group state: id "0" tells the save routine to insert rather than
    ''' update.
    ''' </summary>
    Sub Clear_form()
        TextBox1.Text = 0
        TextBox2.Text = ""
        TextBox3.Text = ""
        ' Binds the detail grid to the query result for group id 0, so dst_taxes carries the four
        ' columns that Button1_Click fills.
        Load_Group_Details(0)
    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear_form()
    End Sub
    Dim tax_group_trans As SqlTransaction
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' The transaction is opened before the Try, so an error from BeginTransaction is not
        ' caught here.
        Dim command As SqlCommand = Connect.CreateCommand
        ' Start a local transaction.
        tax_group_trans = Connect.BeginTransaction("update_tax_group")


        ' Assign transaction object for a pending local transaction
        command.Connection = Connect
        command.Transaction = tax_group_trans
        Dim tax_group_id As Integer
        Dim sql As String
        Try
            If TextBox1.Text <> "0" Then tax_group_id = CInt(TextBox1.Text)
            sql = "declare @check int  ;"
            sql &= "set @check = (select count(tax_group_id) from sys_tax_group_master where tax_group_id=@tax_group_id); ;"
            ' If no row has this id (for example "0" from Clear_form), a new group is inserted and
            ' SCOPE_IDENTITY is written back into @tax_group_id.
            sql &= "if @check = 0 " &
                  "  begin  " &
                  " insert into sys_tax_group_master ( tax_group_en_name, tax_group_ar_name) values " &
                  " ( @tax_group_en_name, @tax_group_ar_name)  " & vbCrLf & ";set @tax_group_id =( SELECT SCOPE_IDENTITY() );" & vbCrLf & vbCrLf &
                              "end ;"
            ' An existing id keeps its value and only the two names are updated.
            sql &= "if @check > 0 " &
                  "  begin  " &
                  " update sys_tax_group_master set  tax_group_en_name=@tax_group_en_name, tax_group_ar_name=@tax_group_ar_name  where tax_group_id=@tax_group_id  " &
                              " end  ;"
            command.Parameters.Clear()
            command.CommandText = sql
            command.CommandType = CommandType.Text
            ' InputOutput lets the batch return the id: saving a new group sends 0 and reads back
            ' the generated id, for example 7.
            command.Parameters.Add("@tax_group_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            command.Parameters("@tax_group_id").Value = TextBox1.Text
            command.Parameters.Add("@tax_group_en_name", TextBox2.Text)
            command.Parameters.Add("@tax_group_ar_name", TextBox3.Text)
            command.ExecuteNonQuery()
            ' From here tax_group_id is the id reported by the database, whether it was inserted
            ' or updated.
            tax_group_id = command.Parameters("@tax_group_id").Value
            command.Parameters.Clear()
            ' Details are replaced wholesale: every existing link for the group is deleted, then
            ' one row is inserted per grid row.
            sql = "delete sys_tax_group_details where tax_group_id=@tax_group_id;"
            command.CommandText = sql
            command.Parameters.Add("@tax_group_id", tax_group_id)
            command.CommandType = CommandType.Text
            command.ExecuteNonQuery()
            For Each row As DataGridViewRow In DataGridView2.Rows
                sql = ""
                sql &= "insert into sys_tax_group_details (tax_group_id, tax_id) values (@tax_group_id, @tax_id);"
                command.Parameters.Clear()
                command.CommandText = sql
                command.CommandType = CommandType.Text
                command.Parameters.Add("@tax_group_id", tax_group_id)
                command.Parameters.Add("@tax_id", row.Cells("tax_id").Value)
                command.ExecuteNonQuery()
            Next
            ' Master and detail changes become visible together only here; before this, nothing is
            ' committed.
            tax_group_trans.Commit()
            tax_group_trans.Dispose()
            MsgBox("Updated successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Clear_form()
            Load_Groups()
        Catch ex As Exception
            Try
                ' Disposing an uncommitted SqlTransaction rolls it back, so a failure at any step
                ' leaves the group and its details unchanged.
                tax_group_trans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex2 As SqlException
                If tax_group_trans.Connection IsNot Nothing Then
                    Console.WriteLine(
                    "An exception of type " & ex2.GetType().ToString() &
                    " was encountered while attempting to roll back the transaction.")
                End If
            End Try
        Finally
            tax_group_trans.Dispose()
        End Try
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Keyboard_Show()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Display_Desktop()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' frm_select_tax is shown modally; on OK its first selected row is copied into the detail
        ' table.
        Dim frm As New frm_select_tax
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Rows.Add() with no arguments appends an empty row, whose cells are then filled in
            ' place.
            Dim newRow As DataRow = dst_taxes.Rows.Add()
            newRow("tax_id") = frm.DataGridView1.SelectedRows(0).Cells("tax_id").Value
            newRow("tax_en_name") = frm.DataGridView1.SelectedRows(0).Cells("tax_en_name").Value
            newRow("tax_ar_name") = frm.DataGridView1.SelectedRows(0).Cells("tax_ar_name").Value
            ' The selector's column is named "Perc" but maps to percentage here.
            newRow("percentage") = frm.DataGridView1.SelectedRows(0).Cells("Perc").Value
            DataGridView2.DataSource = dst_taxes
            DataGridView2.Invalidate()
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' With no row selected, SelectedRows(0) fails and On Error Resume Next lets the click do
        ' nothing.
        On Error Resume Next
        ' The bound row's DataRow is deleted (Mono's grid, told to remove the row, drops only its
        ' own). AcceptChanges drops it from the table.
        DataGridView2.SelectedRows(0).DataBoundItem.Delete()
        dst_taxes.AcceptChanges()
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
