<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_ask_customer_type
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
        Me.btn_member = New System.Windows.Forms.Button()
        Me.btn_normal = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn_member
        '
        Me.btn_member.Location = New System.Drawing.Point(12, 12)
        Me.btn_member.Name = "btn_member"
        Me.btn_member.Size = New System.Drawing.Size(150, 50)
        Me.btn_member.Text = "Member"
        '
        'btn_normal
        '
        Me.btn_normal.Location = New System.Drawing.Point(168, 12)
        Me.btn_normal.Name = "btn_normal"
        Me.btn_normal.Size = New System.Drawing.Size(150, 50)
        Me.btn_normal.Text = "Normal"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(228, 68)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(90, 35)
        Me.btn_cancel.Text = "Cancel"
        '
        'frm_ask_customer_type
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 110)
        Me.Controls.Add(Me.btn_member)
        Me.Controls.Add(Me.btn_normal)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "frm_ask_customer_type"
        Me.Text = "Customer Type"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents btn_member As System.Windows.Forms.Button
    Friend WithEvents btn_normal As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
End Class
