''' <summary>Mail composer: sender, receivers, subject and body; Send returns OK.</summary>
Public Class frm_mail
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' Only the receiver is checked; blank or spaces-only text keeps the dialog open.
        If txt_receiver.Text.Trim = "" Then
            MsgBox("Please,enter the receiver", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        ' Setting DialogResult closes the modal dialog and reports OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
