<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_mail
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_sender = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_receiver = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_subjet = New System.Windows.Forms.TextBox()
        Me.txt_body = New System.Windows.Forms.TextBox()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 22)
        Me.Label1.Text = "From"
        '
        'txt_sender
        '
        Me.txt_sender.Location = New System.Drawing.Point(100, 12)
        Me.txt_sender.Name = "txt_sender"
        Me.txt_sender.Size = New System.Drawing.Size(348, 24)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 22)
        Me.Label2.Text = "To"
        '
        'txt_receiver
        '
        Me.txt_receiver.Location = New System.Drawing.Point(100, 44)
        Me.txt_receiver.Name = "txt_receiver"
        Me.txt_receiver.Size = New System.Drawing.Size(348, 24)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 22)
        Me.Label3.Text = "Subject"
        '
        'txt_subjet
        '
        Me.txt_subjet.Location = New System.Drawing.Point(100, 76)
        Me.txt_subjet.Name = "txt_subjet"
        Me.txt_subjet.Size = New System.Drawing.Size(348, 24)
        '
        'txt_body
        '
        Me.txt_body.Location = New System.Drawing.Point(12, 110)
        Me.txt_body.Name = "txt_body"
        Me.txt_body.Size = New System.Drawing.Size(436, 160)
        Me.txt_body.Multiline = True
        Me.txt_body.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(256, 278)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(90, 45)
        Me.btn_ok.Text = "Send"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(358, 278)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(90, 45)
        Me.btn_cancel.Text = "Cancel"
        '
        'frm_mail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 330)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_sender)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_receiver)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_subjet)
        Me.Controls.Add(Me.txt_body)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "frm_mail"
        Me.Text = "Send Mail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_sender As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_receiver As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_subjet As System.Windows.Forms.TextBox
    Friend WithEvents txt_body As System.Windows.Forms.TextBox
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
End Class
