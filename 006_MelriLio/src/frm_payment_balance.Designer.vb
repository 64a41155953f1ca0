<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_payment_balance
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_total_bill = New System.Windows.Forms.TextBox()
        Me.txt_paid = New System.Windows.Forms.TextBox()
        Me.txt_balance_due = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Total Bill"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 31)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Paid"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 230)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(169, 31)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Balance Due"
        '
        'txt_total_bill
        '
        Me.txt_total_bill.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_total_bill.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_total_bill.Location = New System.Drawing.Point(245, 36)
        Me.txt_total_bill.Name = "txt_total_bill"
        Me.txt_total_bill.ReadOnly = True
        Me.txt_total_bill.Size = New System.Drawing.Size(249, 31)
        Me.txt_total_bill.TabIndex = 1
        Me.txt_total_bill.TabStop = False
        '
        'txt_paid
        '
        Me.txt_paid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_paid.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_paid.Location = New System.Drawing.Point(245, 117)
        Me.txt_paid.Name = "txt_paid"
        Me.txt_paid.ReadOnly = True
        Me.txt_paid.Size = New System.Drawing.Size(249, 31)
        Me.txt_paid.TabIndex = 2
        Me.txt_paid.TabStop = False
        '
        'txt_balance_due
        '
        Me.txt_balance_due.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_balance_due.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_balance_due.Location = New System.Drawing.Point(245, 226)
        Me.txt_balance_due.Name = "txt_balance_due"
        Me.txt_balance_due.ReadOnly = True
        Me.txt_balance_due.Size = New System.Drawing.Size(249, 31)
        Me.txt_balance_due.TabIndex = 3
        Me.txt_balance_due.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(13, 183)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(513, 4)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 50000
        '
        'frm_payment_balance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 337)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txt_balance_due)
        Me.Controls.Add(Me.txt_paid)
        Me.Controls.Add(Me.txt_total_bill)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_payment_balance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Balance"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_total_bill As TextBox
    Friend WithEvents txt_paid As TextBox
    Friend WithEvents txt_balance_due As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Timer1 As Timer
End Class
