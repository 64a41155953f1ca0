<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_agreement
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.chk_accept = New System.Windows.Forms.CheckBox()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_next = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(20, 20)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(540, 250)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = "LICENCE AGREEMENT" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "This software is licensed, not sold. By installing it you accept the terms of the licence supplied with it. A licence is needed for each device that runs the software."
        '
        'chk_accept
        '
        Me.chk_accept.AutoSize = True
        Me.chk_accept.Location = New System.Drawing.Point(20, 285)
        Me.chk_accept.Name = "chk_accept"
        Me.chk_accept.Size = New System.Drawing.Size(300, 21)
        Me.chk_accept.TabIndex = 1
        Me.chk_accept.Text = "I accept the terms of the licence agreement"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(20, 320)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(120, 33)
        Me.btn_cancel.TabIndex = 3
        Me.btn_cancel.Text = "Back"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_next
        '
        Me.btn_next.Enabled = False
        Me.btn_next.Location = New System.Drawing.Point(440, 320)
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(120, 33)
        Me.btn_next.TabIndex = 2
        Me.btn_next.Text = "Next"
        Me.btn_next.UseVisualStyleBackColor = True
        '
        'frm_agreement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 370)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.chk_accept)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_next)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_agreement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licence Agreement"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents chk_accept As System.Windows.Forms.CheckBox
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_next As System.Windows.Forms.Button
End Class
