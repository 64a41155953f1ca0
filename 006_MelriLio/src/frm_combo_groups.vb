''' <summary>A new option group of a combo meal: names, how many may and must be chosen.</summary>
Public Class frm_combo_groups
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        If txt_group_en_name.Text.Trim = "" Then
            MsgBox("Please,enter the group name", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        If nm_must_choose.Value > nm_max_choice.Value Then
            MsgBox("Must choose can not be more than max choice", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
