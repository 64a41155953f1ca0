' A multi-item picker dialog. Typing in the search box runs the find_inv_item_master stored
' procedure and shows the matches in the upper grid, with an Add button on each row. Clicking Add
' copies the item's id and name into an in-memory "selected" table, which is shown in the lower
' grid with a Remove button per row. The "selected" table is created in the Load handler, so Load
' must run before any Add click. The dialog closes with OK only when something has been selected,
' and callers then read selected_item_dataset.
Imports System.Data.SqlClient
Public Class fnd_multi_item_master
    Inherits myform

    Public specific_array As String
    Public selected_record As DataGridViewRow
    Public selected_item_dataset As DataSet
    ''' <summary>
    ''' Rebuilds the result grid on every call. Clearing the columns first stops the unbound Select
    ''' column from piling up over repeated searches. If more than one radio button were checked,
    ''' the last matching check below would win.
    ''' </summary>
    Public Sub Find()
        Dim find_by_value As String
        Try
            DataGridView1.Columns.Clear()
            If rd_any.Checked = True Then find_by_value = ("all")
            If rd_item_code.Checked = True Then find_by_value = ("itemcode")
            If rd_barcode.Checked = True Then find_by_value = ("barcode")
            If rd_name.Checked = True Then find_by_value = ("enname")
            If rd_other_name.Checked = True Then find_by_value = ("othername")


            Dim ds As New DataSet
            Dim strQuery = "find_inv_item_master"
            ' Sends the search text, the mode, 20 as @topcount and the caller-set specific_array
            ' string as parameters, using the Connect connection.
            Dim sqlComm As New SqlCommand(strQuery, Connect)
            sqlComm.Parameters.Add("@value", txt_find.Text)
            sqlComm.Parameters.Add("@finby", find_by_value)
            sqlComm.Parameters.Add("@topcount", 20)
            sqlComm.Parameters.Add("@specific_array", specific_array)
            sqlComm.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter
            da.SelectCommand = sqlComm
            Dim dst As New DataSet
            da.Fill(ds, "find_inv_item_master")

            ' Binding through DataMember makes the grid create one column per result column. The
            ' loop below then hides all of them, and only the chosen few are shown again.
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "find_inv_item_master"

            For Each a As DataGridViewColumn In DataGridView1.Columns
                a.Visible = False
            Next
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.Focus()
                DataGridView1.Rows(0).Selected = True
            End If

            ' Any language setting other than "arabic" shows the English names. These column names
            ' must appear in the procedure's result; otherwise the indexer throws and the error
            ' lands in the Catch.
            If mymodule.Selected_Language <> "arabic" Then
                DataGridView1.Columns("item_master_en_name").Visible = True
                DataGridView1.Columns("unit_master_en_name").Visible = True
            Else
                DataGridView1.Columns("item_master_ar_name").Visible = True
                DataGridView1.Columns("unit_master_ar_name").Visible = True
            End If
            DataGridView1.Columns("barcode").Visible = True
            ' The Select button column is not bound, so each existing row's button text is set by
            ' hand in the loop below.
            Dim DC3 As New DataGridViewButtonColumn()
            DC3.HeaderText = "Select"
            DC3.Name = "Select"

            DC3.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DC3.FlatStyle = FlatStyle.Popup
            DataGridView1.Columns.Add(DC3)
            For Each row As DataGridViewRow In DataGridView1.Rows
                row.Cells("Select").Value = "Add"
            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Returns OK only when the lower grid holds at least one row. Otherwise Enter or a click does
    ''' nothing.
    ''' </summary>
    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click

        If DataGridView2.Rows.Count > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub txt_find_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_find.KeyDown
        Select Case e.KeyCode

            Case Keys.Enter
                btn_select_Click(sender, New EventArgs)


            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case Keys.Down
                DataGridView1.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Clicks on the header row (index -1) are ignored. The English name is copied whatever the
    ''' language, so the lower grid always lists English names.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            If DataGridView1.Columns(e.ColumnIndex).Name = "Select" Then
                ' The values go in the same order as the columns created in Load: id first, then
                ' name.
                selected_item_dataset.Tables("selected").Rows.Add(DataGridView1.Rows(e.RowIndex).Cells("item_master_id").Value, DataGridView1.Rows(e.RowIndex).Cells("item_master_en_name").Value)
                ' The new bound row becomes the grid's last row, and its unbound Remove cell would
                ' be blank without this line.
                DataGridView2.Rows(DataGridView2.Rows.Count - 1).Cells("Remove").Value = "Remove"
                ' Deleting the result row stops the same item being added twice from this search;
                ' a new search can list it again. The bound row is deleted: Mono's grid, told to
                ' remove the row, drops only its own.
                DataGridView1.Rows(e.RowIndex).DataBoundItem.Delete()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke reruns the query. Find moves focus into the result grid when rows come back,
    ''' so focus is handed back here to keep typing.
    ''' </summary>
    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs) Handles txt_find.TextChanged
        Find()
        txt_find.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
    End Sub

    ''' <summary>
    ''' Up and Down move into the results. Any other key, Backspace included, returns focus to the
    ''' search box with the caret at the end, so typing continues.
    ''' </summary>
    Private Sub fnd_multi_item_master_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Down
                DataGridView1.Focus()

            Case Keys.Up
                DataGridView1.Focus()

            Case Keys.Enter
                btn_select_Click(sender, New EventArgs)
            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case Keys.Back
                txt_find.Focus()
                txt_find.SelectionStart = txt_find.TextLength
            Case Else
                txt_find.Focus()
                txt_find.SelectionStart = txt_find.TextLength
        End Select
    End Sub

    ''' <summary>
    ''' Shows the item entry form modally, then copies its item name into the search box. Through
    ''' TextChanged, that runs a new search.
    ''' </summary>
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs)

        Dim frm = New frm_items_master
        frm.ShowDialog()
        txt_find.Text = frm.txt_item_name.Text

    End Sub

    ''' <summary>
    ''' Creates the two-column "selected" table that the Add and Remove clicks work on, and binds it
    ''' to the lower grid with the id column hidden.
    ''' </summary>
    Private Sub fnd_multi_item_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        selected_item_dataset = New DataSet
        selected_item_dataset.Tables.Add("selected")
        selected_item_dataset.Tables("selected").Columns.Add("item_master_id")
        selected_item_dataset.Tables("selected").Columns.Add("item_master_name")
        DataGridView2.DataSource = selected_item_dataset
        DataGridView2.DataMember = "selected"
        DataGridView2.Columns("item_master_id").Visible = False
        Dim DC3 As New DataGridViewButtonColumn()
        DC3.HeaderText = "Remove"
        DC3.Name = "Remove"

        DC3.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DC3.FlatStyle = FlatStyle.Popup
        DataGridView2.Columns.Add(DC3)
        ' This covers only the rows present at load, normally none. Rows added later get their
        ' text in the Add click handler.
        For Each row As DataGridViewRow In DataGridView2.Rows
            row.Cells("Remove").Value = "Remove"
        Next
    End Sub


    Private Sub DataGridView2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            If DataGridView2.Columns(e.ColumnIndex).Name = "Remove" Then
                ' The bound row is deleted (Mono's grid, told to remove the row, drops only its
                ' own); a row added and not accepted leaves the "selected" table at once.
                DataGridView2.Rows(e.RowIndex).DataBoundItem.Delete()
            End If
        End If
    End Sub
End Class
