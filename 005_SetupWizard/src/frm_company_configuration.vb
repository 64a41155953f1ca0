''' <summary>
''' Server install: the company name and the administrator's login id and password that the apply
''' wizard writes into the new database.
''' </summary>
Public Class frm_company_configuration
    ''' <summary>
    ''' Cancelling before asking keeps the page open when the answer is No. A Yes answer closes
    ''' Form1 instead, which ends the whole wizard rather than just this page.
    ''' </summary>
    Private Sub frm_company_configuration_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        If MsgBox("Are you sure ,you want to cancel installing application?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Form1.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reports only the first empty box, checking company name, then login id, then password. Text
    ''' made only of spaces is not empty here, so it passes. btn_next_Click moves on only when this
    ''' returns True.
    ''' </summary>
    Public Function Check_Value() As Boolean
        If txt_company_name.Text = "" Then
            MsgBox("Please,enter company name")
            Return False
        ElseIf txt_id.Text = "" Then
            MsgBox("Please,enter login user name")
            Return False
        ElseIf txt_password.Text = "" Then
            MsgBox("Please,enter login user password")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Hiding rather than closing keeps what was typed, so the entries are still there if this page
    ''' is shown again.
    ''' </summary>
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        frmagreement.Show()
        Me.Hide()
    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        If Check_Value() Then
            frmserver.Show()
            Me.Hide()
        End If
    End Sub
End Class
