''' <summary>
''' Modal message dialog whose visible buttons and Escape behaviour follow the MsgBoxStyle stored in
''' Buttons. Buttons must be set before the form loads, because Load reads it once. The form also
''' records control metadata through a stored procedure and lets the user copy the link text to the
''' clipboard.
''' </summary>
Public Class frmmessage
    Public Buttons As MsgBoxStyle
    ''' <summary>
    ''' Passes this form's Name, together with the given control details, to update_sys_controls on
    ''' Connect. Any failure is shown in a message box and is not rethrown.
    ''' </summary>
    Public Sub check_control_information(ByVal control_name As String, ByVal control_type As String, ByVal control_caption As String)
        Try
            Dim sql_StoredProcedure As String = "update_sys_controls"
            Dim sqlCmd As New SqlClient.SqlCommand(sql_StoredProcedure, Connect)
            sqlCmd.CommandType = CommandType.StoredProcedure
            sqlCmd.Parameters.Add("@form_name", Me.Name)
            sqlCmd.Parameters.Add("@control_name", control_name)
            sqlCmd.Parameters.Add("@control_type", control_type)
            sqlCmd.Parameters.Add("@control_caption", control_caption)
            sqlCmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frmmessage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Setting DialogResult closes a modal form, so Escape closes it as No, Cancel or
                ' OK. With AbortRetryIgnore or YesNoCancel, Escape is ignored.
                Select Case Buttons
                    Case MsgBoxStyle.AbortRetryIgnore, MsgBoxStyle.YesNoCancel
                    Case MsgBoxStyle.YesNo
                        Me.DialogResult = Windows.Forms.DialogResult.No
                    Case MsgBoxStyle.OkCancel
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Case MsgBoxStyle.OkOnly
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                End Select

        End Select
    End Sub

    Private Sub frmmessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skipped in the designer. Only the four listed styles make buttons visible here, and for
        ' any other value this code shows none.
        If Me.DesignMode = False Then
            FlowLayoutPanel1.Focus()

            Select Case Buttons
                Case MsgBoxStyle.YesNo
                    no.Visible = True
                    yes.Visible = True
                    yes.Focus()

                Case MsgBoxStyle.YesNoCancel
                    no.Visible = True
                    yes.Visible = True
                    cancel.Visible = True
                    yes.Focus()

                Case MsgBoxStyle.OkCancel
                    ok.Focus()
                    ok.Visible = True
                    cancel.Visible = True

                Case MsgBoxStyle.OkOnly
                    ok.Visible = True
                    ok.Focus()
            End Select


            Me.Text = "Grapes System Version " & My.Application.Info.Version.ToString
            lbl_datetime.Text = Now.ToString
        End If

    End Sub

    ''' <summary>
    ''' End terminates the whole application, not just this dialog.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        End
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        My.Computer.Clipboard.SetText(LinkLabel1.Text)
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        My.Computer.Clipboard.SetText(LinkLabel1.Text)
    End Sub
End Class
