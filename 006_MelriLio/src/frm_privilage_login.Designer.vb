<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_privilage_login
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
        Me.txt_pass = New System.Windows.Forms.TextBox()
        Me.MyKeys1 = New MelriLio.MyKeys()
        Me.SuspendLayout()
        '
        'txt_pass
        '
        Me.txt_pass.Location = New System.Drawing.Point(16, 16)
        Me.txt_pass.Name = "txt_pass"
        Me.txt_pass.Size = New System.Drawing.Size(228, 30)
        Me.txt_pass.PasswordChar = "*"c
        Me.txt_pass.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!)
        Me.txt_pass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MyKeys1
        '
        Me.MyKeys1.Location = New System.Drawing.Point(16, 60)
        Me.MyKeys1.Name = "MyKeys1"
        Me.MyKeys1.Size = New System.Drawing.Size(228, 256)
        Me.MyKeys1.show_clear_button = True
        Me.MyKeys1.show_close_button = True
        Me.MyKeys1.show_ok_button = True
        Me.MyKeys1.show_point_button = False
        '
        'frm_privilage_login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 330)
        Me.Controls.Add(Me.txt_pass)
        Me.Controls.Add(Me.MyKeys1)
        Me.Name = "frm_privilage_login"
        Me.Text = "Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txt_pass As System.Windows.Forms.TextBox
    Friend WithEvents MyKeys1 As MelriLio.MyKeys
End Class
