''' <summary>Asks for the order name (txt_alias); OK gives it back to the POS screen.</summary>
Public Class frm_job_order_alias
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btn_keyboard_Click(sender As Object, e As EventArgs) Handles txt_alias.DoubleClick
        Keyboard_Show()
    End Sub
End Class
