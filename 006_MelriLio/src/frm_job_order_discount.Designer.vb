<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_job_order_discount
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
        Me.txt_amount = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_amt_disc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_perc_disc = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_max_disc = New System.Windows.Forms.TextBox()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 22)
        Me.Label1.Text = "Order Amount"
        '
        'txt_amount
        '
        Me.txt_amount.Location = New System.Drawing.Point(140, 12)
        Me.txt_amount.Name = "txt_amount"
        Me.txt_amount.Size = New System.Drawing.Size(178, 24)
        Me.txt_amount.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 22)
        Me.Label2.Text = "Discount Amount"
        '
        'txt_amt_disc
        '
        Me.txt_amt_disc.Location = New System.Drawing.Point(140, 44)
        Me.txt_amt_disc.Name = "txt_amt_disc"
        Me.txt_amt_disc.Size = New System.Drawing.Size(178, 24)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 22)
        Me.Label3.Text = "Discount %"
        '
        'txt_perc_disc
        '
        Me.txt_perc_disc.Location = New System.Drawing.Point(140, 76)
        Me.txt_perc_disc.Name = "txt_perc_disc"
        Me.txt_perc_disc.Size = New System.Drawing.Size(178, 24)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 22)
        Me.Label4.Text = "Max Discount %"
        '
        'txt_max_disc
        '
        Me.txt_max_disc.Location = New System.Drawing.Point(140, 108)
        Me.txt_max_disc.Name = "txt_max_disc"
        Me.txt_max_disc.Size = New System.Drawing.Size(178, 24)
        Me.txt_max_disc.ReadOnly = True
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(126, 170)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(90, 45)
        Me.btn_ok.Text = "OK"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(228, 170)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(90, 45)
        Me.btn_cancel.Text = "Cancel"
        '
        'frm_job_order_discount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 230)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_amount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_amt_disc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_perc_disc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_max_disc)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "frm_job_order_discount"
        Me.Text = "Order Discount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_amount As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_amt_disc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_perc_disc As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_max_disc As System.Windows.Forms.TextBox
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
End Class
