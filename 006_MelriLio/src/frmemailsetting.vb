' A dialog for editing one branch's outgoing-mail settings: the sender account, host, port, SSL,
' the send-after-shift flag, a list of daily send times and a list of receivers. On load, the
' controls are filled from load_mail_parameters. Ok joins every control into one
' semicolon-separated string, encrypts it and replaces the branch's stored parameter row, then
' closes the dialog with OK. Cancel and close only set DialogResult to Cancel. Two test buttons
' let the user ping the host or send a test mail to the listed receivers before saving.
Option Strict Off
Imports System.Net.Mail
Imports maxmail.MaxEmail

Public Class frmemailsetting
    ''' <summary>
    '''     test server connection if replay or not 
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            ' Ping returns True only when the host answers. A blank or unresolvable name raises
            ' instead, and the Catch below reports it.
            If My.Computer.Network.Ping(txt_host_name.Text) Then
                MsgBox("Sucessefully Replay From Host", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                MsgBox("Faild Replay From Host", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://accounts.google.com/b/0/DisplayUnlockCaptcha")
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("https://myaccount.google.com/lesssecureapps")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click   ' ok 
        Try
            ' Kept for the branch as parameter 38, encrypted, in the fields load_mail_parameters
            ' splits: id;pass;host;port;SSL;Send;times;receivers (times and receivers
            ' comma-separated).
            Dim cn As SqlClient.SqlConnection = conn.Get_Connection
            ' The delete runs before the insert in the same batch, so saving again replaces the
            ' branch's row instead of adding a second one.
            Dim cmd As New SqlClient.SqlCommand("delete sys_parameter_value where branch_master_id=@branch_master_id and sys_parameter_id=38;" & _
                "insert into sys_parameter_value ( branch_master_id, company_master_id, sys_parameter_id, value) values ( @branch_master_id, @company_master_id, 38, @value)", cn)
            cmd.Parameters.AddWithValue("@branch_master_id", branch_master_id)
            cmd.Parameters.AddWithValue("@company_master_id", company_master_id)
            ' For example, sender a@x, password p, host h, port 587, SSL on, send-after-shift off,
            ' times 08:00 and 17:30, and receiver b@y join to
            ' "a@x;p;h;587;True;False;08:00,17:30;b@y" before Crypt. The check boxes become True
            ' and False through ToString.
            cmd.Parameters.AddWithValue("@value", MaxSecurity.MySecurity.Crypt(String.Join(";", {txt_sender_mail.Text, txt_password.Text, txt_host_name.Text, txt_port.Text, chk_ssl.Checked, chk_send_after_shift.Checked, String.Join(",", ListBox1.Items.Cast(Of String)), String.Join(",", lst_receiver.Items.Cast(Of String))})))
            cmd.ExecuteNonQuery()
            cn.Close()
            ' This line is reached only after the write succeeds. Setting DialogResult closes the
            ' modal form and tells the caller the settings were saved.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub frmemailsetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' What Ok kept for the branch, as the mails read it; nothing kept leaves the defaults.
        Dim m As M_Setting = load_mail_parameters()
        If IsNothing(m.id) Then Exit Sub
        txt_sender_mail.Text = m.id
        txt_password.Text = m.pass
        txt_host_name.Text = m.host
        txt_port.Text = m.port
        chk_ssl.Checked = m.SSL
        chk_send_after_shift.Checked = m.Send
        ' Blank entries are filtered out so that an empty saved list adds no empty line to either
        ' list box.
        ListBox1.Items.AddRange(m.Sch.Where(Function(t) t <> "").ToArray())
        lst_receiver.Items.AddRange(m.T_mail.Where(Function(t) t <> "").ToArray())
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click   'cancel
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btn_add_time_Click(sender As Object, e As EventArgs) Handles btn_add_time.Click   ' add new time   
        Dim obj As New frm_schedule
        If obj.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the time of day is kept, in 24-hour form, so a pick of 2:05 PM is stored as
            ' 14:05.
            ListBox1.Items.Add(Format(obj.DateTimePicker1.Value, "HH:mm"))
        End If
    End Sub

    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click
        On Error Resume Next
        ' Remove takes out the first equal string, so duplicate times go one per click.
        ListBox1.Items.Remove(Me.ListBox1.SelectedItem)
    End Sub

    Private Sub frmemailsetting_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Ctrl+T replaces the schedule with eleven times: the current minute and the next ten. At
        ' 09:58 this gives 09:58 through 10:08, crossing the hour.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.T
                    ListBox1.Items.Clear()
                    For i As Integer = 0 To 10
                        ListBox1.Items.Add(Format(DateAdd(DateInterval.Minute, i, Now), "HH:mm"))
                    Next

            End Select


        End If

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' The group's controls can be edited only while RadioButton1 is checked.
        GroupBox1.Enabled = RadioButton1.Checked
    End Sub


    Function Check_added(ByVal vl As String) As Boolean
        ' Contains compares strings exactly, so addresses that differ only in letter case count as
        ' different.
        Return lst_receiver.Items.Contains(vl)
    End Function

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btn_add_mail.Click
        Dim obj As New frm_inputbox
        If obj.ShowDialog = DialogResult.OK Then
            ' An address already in the list is skipped without any message.
            If Not Check_added(obj.TextBox1.Text) Then
                Me.lst_receiver.Items.Add(obj.TextBox1.Text)
            End If
        End If


    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles btn_remove_mail.Click
        If Me.lst_receiver.SelectedItems.Count > 0 Then
            ' With nothing selected, nothing is removed.
            Me.lst_receiver.Items.Remove(Me.lst_receiver.SelectedItem)
        End If
    End Sub


    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Call Keyboard_Show()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Call Display_Desktop()
    End Sub

    Private Async Sub Button6_Click(sender As Object, e As EventArgs) Handles btn_test_mail.Click

        Try
            If lst_receiver.Items.Count > 0 Then
                ' The mail client is built with the company name shown on the main form.
                Dim e_mail As New maxmail.MaxEmail(frm_new_main.lbl_company_name.Text)

                Dim desc As String = Nothing

                ' Receivers are joined with commas, so a and b become "a,b".
                For Each row As String In lst_receiver.Items
                    If IsNothing(desc) Then
                        desc = row
                    Else
                        desc += "," + row
                    End If
                Next

                If Not IsNothing(desc) Then
                    ' Awaiting the send keeps the form responsive. Because the handler is Async
                    ' Sub, a failure inside the send still lands in the Catch below. Only the
                    ' success flag of the result decides which message is shown.
                    Dim mail_result As maxmail.MaxEmail.MailResult = Await e_mail.SendMail(frmsplash.Device_Id, "REST", desc, "Test Mail From Contoso", "Test Mail From Contoso", "Fabrikam Auto Mail Service", Nothing, "html")

                    If mail_result.success Then
                        MsgBox("Email Sent successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Else
                        MsgBox("sending mail error", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    End If
                End If


            Else
                ' The test is refused before any mail client is created when the receiver list is
                ' empty.
                MsgBox("please,enter receiver e_mail ! ", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try


    End Sub
End Class
