''' <summary>
''' Shows the "itemcodes" table of dst_codes in a grid and lets the user add, edit or remove item
''' codes, closing with OK or Cancel through DialogResult. Adding and editing each give
''' frm_add_new_item_code_master a copy of dst_codes. On OK that copy replaces dst_codes and the
''' grid is bound again; on Cancel only the copy is rolled back. Load binds the grid to whatever
''' dst_codes holds, so set it before the form is shown.
''' </summary>
Public Class frm_item_code_master
    Public item_code_id As Integer
    Public item_master_id As Integer

    Public dst_codes As DataSet

    Private Sub frm_item_code_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            DataGridView1.DataSource = dst_codes
            DataGridView1.DataMember = "itemcodes"
        End If

    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Returns one more than the largest item_code_id in the grid, so ids 3, 7 and 5 give 8, and an
    ''' empty grid gives 1.
    ''' </summary>
    Public Function get_new_code_id() As Integer
        Dim id As Integer
        For Each r As DataGridViewRow In DataGridView1.Rows
            If r.Cells("item_code_id").Value > id Then
                id = CInt(r.Cells("item_code_id").Value)
            End If
        Next
        Return id + 1
    End Function
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Dim f As New frm_add_new_item_code_master


        Dim id As Integer = get_new_code_id()

        f.dst_codes = dst_codes.Copy
        f.item_code_id = id
        Dim rw As DataRow
        ' The new row goes into the copy before the dialog opens. It takes the dialog's control
        ' values as they stand then, and is marked "new".
        rw = f.dst_codes.Tables("itemcodes").Rows.Add()

        rw("item_code_id") = id
        rw("item_master_id") = item_master_id
        rw("item_code_master_type_id") = IsNull(f.cmb_type.SelectedValue, 0)
        rw("item_code") = f.txt_item_code.Text
        rw("item_code_descr") = f.txt_description.Text
        rw("status") = "new"
        ' Cancel rejects changes on the copy, which drops the added row while dst_codes keeps its
        ' old rows.
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            f.dst_codes.AcceptChanges()
            dst_codes = f.dst_codes.Copy
            dst_codes.AcceptChanges()
        Else
            f.dst_codes.RejectChanges()

        End If

        If Not Me.DesignMode Then
            DataGridView1.DataSource = dst_codes
            DataGridView1.DataMember = "itemcodes"
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNothing(DataGridView1.CurrentRow) Then

            Dim row_id As Integer = CInt(DataGridView1.CurrentRow.Cells("item_code_id").Value)
            Dim f As New frm_add_new_item_code_master
            ' Edit works on a copy, so Cancel leaves dst_codes as it was and OK takes the copy over.
            f.dst_codes = Me.dst_codes.Copy
            f.item_code_id = row_id
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                f.dst_codes.AcceptChanges()
                ' Unlike adding, editing keeps the dialog's copy itself rather than copying it
                ' again.
                dst_codes = f.dst_codes
                dst_codes.AcceptChanges()
                DataGridView1.DataSource = dst_codes
                DataGridView1.DataMember = "itemcodes"
            Else

                f.dst_codes.RejectChanges()
            End If
        Else
            ' With no current row, the message depends on whether the grid has any rows.
            If DataGridView1.Rows.Count > 0 Then
                MsgBox("Please,Select Record From Grid To Edit", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("There No Record To Edit It ", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            End If

        End If

    End Sub

    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        If Not IsNothing(DataGridView1.CurrentRow) Then
            ' The grid is bound to dst_codes, so this also deletes the row from "itemcodes", with
            ' no confirmation.
            DataGridView1.Rows.Remove(DataGridView1.CurrentRow)

            MsgBox("Successfully removed item code", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End If
    End Sub
End Class
