''' <summary>Asks for the item note (txt_comment); OK gives it back to the POS screen.</summary>
Public Class frm_job_order_tran_comment
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btn_keyboard_Click(sender As Object, e As EventArgs) Handles txt_comment.DoubleClick
        Keyboard_Show()
    End Sub
End Class
