''' <summary>Picks one row of the grid the caller fills (a menu category).</summary>
Public Class frm_select_category
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click, DataGridView1.DoubleClick
        If DataGridView1.SelectedRows.Count > 0 Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
