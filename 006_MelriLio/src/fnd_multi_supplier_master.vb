' Lets the user search suppliers by English name and collect several of them into a pick list
' before closing the dialog. Find runs the find_supplier stored procedure and shows the results in
' DataGridView1, where each row has an Add button. Clicking Add copies the supplier's id and
' English name into the in-memory "selected" table shown in DataGridView2 and removes that row
' from the results. Remove buttons take rows out of the pick list again. Load must run first
' because it creates selected_item_dataset, which the click handlers and the Select button all
' use.
Imports System.Data.SqlClient
Public Class fnd_multi_supplier_master
    Public specific_array As String
    Public selected_record As DataGridViewRow
    ''' <summary>
    ''' Created in Load with one table, "selected", holding the supplier_id and supplier_name_en
    ''' columns as strings; it is left on the form for the caller to read after the dialog returns
    ''' OK.
    ''' </summary>
    Public selected_item_dataset As DataSet
  
    ''' <summary>
    ''' Rebuilds the results grid from scratch. Clearing the columns first drops the Select button
    ''' column from the previous run, so a repeated search does not stack a second "Select" column.
    ''' </summary>
    Public Sub Find()

        Try
            DataGridView1.Columns.Clear()
            Dim Dset As New DataSet
            Dim sqlstat As String


            sqlstat = "find_supplier"
            Dim sqlcom As New SqlCommand(sqlstat, Connect)
            sqlcom.Parameters.Add("@supplier_name_en", txt_find.Text)

            sqlcom.CommandType = CommandType.StoredProcedure
            Dim Dadabter As New SqlDataAdapter
            Dadabter.SelectCommand = sqlcom
            Dim Dtable As New DataSet
            Dadabter.Fill(Dset, "find_supplier")
            DataGridView1.DataSource = Dset
            DataGridView1.DataMember = "find_supplier"
            ' Every column the procedure returns is hidden first, and then only the three named
            ' columns are shown. supplier_id stays bound but hidden because the Add handler reads
            ' it.
            For Each col As DataGridViewColumn In DataGridView1.Columns
                col.Visible = False
            Next
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.Focus()
                DataGridView1.Rows(0).Selected = True
            End If


            ' If the procedure does not return a column with this name, Columns returns Nothing,
            ' the property access throws, and the Catch reports it with the grid only half built.
            DataGridView1.Columns("supplier_name_en").Visible = True
            DataGridView1.Columns("supplier_name_ar").Visible = True
            DataGridView1.Columns("cr_no").Visible = True
            Dim add_btn As New DataGridViewButtonColumn
            add_btn.HeaderText = "Select"
            add_btn.Name = "Select"
            add_btn.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            add_btn.FlatStyle = FlatStyle.Popup
            DataGridView1.Columns.Add(add_btn)
            ' Button cells have no text of their own, so "Add" is written into each result row.
            For Each row As DataGridViewRow In DataGridView1.Rows
                row.Cells("Select").Value = "Add"
            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Stop)
        End Try
    End Sub
    ''' <summary>
    ''' Returns OK only when at least one supplier has been picked. With an empty pick list, the
    ''' click does nothing and the dialog stays open.
    ''' </summary>
    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click

        If selected_item_dataset.Tables("selected").Rows.Count > 0 Then

            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub txt_find_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_find.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btn_select_Click(sender, New System.EventArgs)
            Case Keys.Escape
                Me.DialogResult() = Windows.Forms.DialogResult.Cancel

            Case Keys.Down
                DataGridView1.Focus()
        End Select
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            If DataGridView1.Columns(e.ColumnIndex).Name = "Select" Then
                ' Values are given in table column order, so the id comes first and the name
                ' second.
                selected_item_dataset.Tables("selected").Rows.Add(DataGridView1.Rows(e.RowIndex).Cells("supplier_id").Value, DataGridView1.Rows(e.RowIndex).Cells("supplier_name_en").Value)
                ' The Load loop labelled only the rows that existed at that time, so the newly
                ' added last row gets its button text here.
                DataGridView2.Rows(DataGridView2.Rows.Count - 1).Cells("Remove").Value = "Remove"
                ' The chosen supplier leaves the results so it cannot be added twice from this
                ' list; a new search lists it again. The bound row is deleted: Mono's grid, told to
                ' remove the row, drops only its own.
                DataGridView1.Rows(e.RowIndex).DataBoundItem.Delete()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The query runs again on every keystroke. Find moves focus to the grid whenever it returns
    ''' rows, so focus is put back here to let typing continue.
    ''' </summary>
    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs) Handles txt_find.TextChanged
        Find()
        txt_find.Focus()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Me.DialogResult() = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Up and Down move to the results grid. Back and any other key that is not handled return to
    ''' the search box with the caret at the end, so typing extends the current query.
    ''' </summary>
    Private Sub fnd_multi_supplier_master_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                DataGridView1.Focus()

            Case Keys.Up
                DataGridView1.Focus()
            Case Keys.Enter
                btn_select_Click(sender, New System.EventArgs)
            Case Keys.Escape
                Me.DialogResult() = Windows.Forms.DialogResult.Cancel
            Case Keys.Back
                txt_find.Focus()
                txt_find.SelectionStart = txt_find.TextLength
            Case Else
                txt_find.Focus()
                txt_find.SelectionStart = txt_find.TextLength
        End Select
    End Sub

    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs)
        Dim frm As New frm_items_master
        frm.ShowDialog()
        txt_find.Text = frm.txt_item_name.Text
    End Sub

    ''' <summary>
    ''' Untyped Columns.Add creates String columns.
    ''' </summary>
    Private Sub fnd_multi_supplier_master_Load(sender As Object, e As EventArgs) Handles Me.Load
        selected_item_dataset = New DataSet
        selected_item_dataset.Tables.Add("selected")
        selected_item_dataset.Tables("selected").Columns.Add("supplier_id")
        selected_item_dataset.Tables("selected").Columns.Add("supplier_name_en")
        DataGridView2.DataSource = selected_item_dataset
        DataGridView2.DataMember = "selected"
        DataGridView2.Columns("supplier_id").Visible = False
        Dim remove_btn As New DataGridViewButtonColumn

        remove_btn.HeaderText = "Remove"
        remove_btn.Name = "Remove"
        remove_btn.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        remove_btn.FlatStyle = FlatStyle.Popup
        DataGridView2.Columns.Add(remove_btn)
        ' The table is still empty here, so this loop labels no rows. Rows added later get their
        ' label in the Add handler instead.
        For Each row As DataGridViewRow In DataGridView2.Rows
            row.Cells("Remove").Value = "Remove"
        Next
    End Sub

    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            If DataGridView2.Columns(e.ColumnIndex).Name = "Remove" Then

                ' The bound row is deleted (Mono's grid, told to remove the row, drops only its
                ' own); a row added and not accepted leaves "selected" at once.
                DataGridView2.Rows(e.RowIndex).DataBoundItem.Delete()
            End If
        End If
    End Sub
End Class
