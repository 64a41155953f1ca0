''' <summary>
''' Licence agreement page. Next installs the prerequisites chosen on the welcome page, then goes to
''' the company page (server install) or straight to the server page (client install).
''' </summary>
Public Class frm_agreement
    Private Sub frm_agreement_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        If MsgBox("Are you sure ,you want to cancel installing application?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Form1.Close()
        End If
    End Sub

    Private Sub chk_accept_CheckedChanged(sender As Object, e As EventArgs) Handles chk_accept.CheckedChanged
        btn_next.Enabled = chk_accept.Checked
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        frmwelcome.Show()
        Me.Hide()
    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        ' The prerequisites dialog closes by itself with OK when nothing is chosen.
        Dim frm As New frm_install_requerment
        frm.Install_Sqlserver2014 = frmwelcome.chk_sqlserver.Checked
        frm.Install_Crystal_report = frmwelcome.chk_crystal_report.Checked
        If frm.ShowDialog() <> DialogResult.OK Then Exit Sub
        If frmwelcome.rd_client.Checked Then
            frmserver.Show()
        Else
            frmcompany.Show()
        End If
        Me.Hide()
    End Sub
End Class
