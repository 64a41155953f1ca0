Imports Ozeki.VoIP
''' <summary>
''' Dialer of the call-centre soft phone (frm_new_main.Call_centre1): TextBox1 holds the number.
''' A call needs a registered phone line.
''' </summary>
Public Class frm_call
    Private Sub btn_call_Click(sender As Object, e As EventArgs) Handles btn_call.Click
        If TextBox1.Text.Trim = "" Then Exit Sub
        If IsNothing(frm_new_main.Call_centre1.phoneLine) OrElse frm_new_main.Call_centre1.phoneLineInformation <> RegState.RegistrationSucceeded Then
            MsgBox("The phone line is not registered", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Exit Sub
        End If
        update_sys_call_history_master(TextBox1.Text, "", "Dial", frm_new_main.Call_centre1.phoneLine.SIPAccount.DisplayName, login_emp_id)
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
End Class
