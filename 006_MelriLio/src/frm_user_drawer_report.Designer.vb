<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_user_drawer_report
    Inherits myform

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_employee_id = New System.Windows.Forms.TextBox()
        Me.txt_employee_name = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txt_drawer_id = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.dt_from = New System.Windows.Forms.DateTimePicker()
        Me.dt_to = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "From Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "To Date"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Employee"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Drawer ID"
        '
        'txt_employee_id
        '
        Me.txt_employee_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_employee_id.Location = New System.Drawing.Point(126, 123)
        Me.txt_employee_id.Name = "txt_employee_id"
        Me.txt_employee_id.ReadOnly = True
        Me.txt_employee_id.Size = New System.Drawing.Size(59, 30)
        Me.txt_employee_id.TabIndex = 14
        '
        'txt_employee_name
        '
        Me.txt_employee_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_employee_name.Location = New System.Drawing.Point(186, 123)
        Me.txt_employee_name.Name = "txt_employee_name"
        Me.txt_employee_name.ReadOnly = True
        Me.txt_employee_name.Size = New System.Drawing.Size(243, 30)
        Me.txt_employee_name.TabIndex = 13
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.find16
        Me.Button3.Location = New System.Drawing.Point(430, 122)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(46, 32)
        Me.Button3.TabIndex = 12
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txt_drawer_id
        '
        Me.txt_drawer_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_drawer_id.Location = New System.Drawing.Point(126, 170)
        Me.txt_drawer_id.Name = "txt_drawer_id"
        Me.txt_drawer_id.ReadOnly = True
        Me.txt_drawer_id.Size = New System.Drawing.Size(303, 30)
        Me.txt_drawer_id.TabIndex = 17
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.find16
        Me.Button4.Location = New System.Drawing.Point(430, 169)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(46, 32)
        Me.Button4.TabIndex = 15
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.Image = My.Resources.Resources.exit_1
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(12, 243)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(139, 42)
        Me.Button5.TabIndex = 19
        Me.Button5.Text = "Close"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Image = My.Resources.Resources.accept
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(337, 243)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(139, 42)
        Me.Button6.TabIndex = 18
        Me.Button6.Text = "Preview"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.UseVisualStyleBackColor = True
        '
        'dt_from
        '
        Me.dt_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_from.Location = New System.Drawing.Point(126, 29)
        Me.dt_from.Name = "dt_from"
        Me.dt_from.Size = New System.Drawing.Size(350, 30)
        Me.dt_from.TabIndex = 20
        '
        'dt_to
        '
        Me.dt_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_to.Location = New System.Drawing.Point(126, 73)
        Me.dt_to.Name = "dt_to"
        Me.dt_to.Size = New System.Drawing.Size(350, 30)
        Me.dt_to.TabIndex = 21
        '
        'frm_user_drawer_report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 298)
        Me.Controls.Add(Me.dt_to)
        Me.Controls.Add(Me.dt_from)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.txt_drawer_id)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.txt_employee_id)
        Me.Controls.Add(Me.txt_employee_name)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_user_drawer_report"
        Me.Text = "x report"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_employee_id As System.Windows.Forms.TextBox
    Friend WithEvents txt_employee_name As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txt_drawer_id As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents dt_from As System.Windows.Forms.DateTimePicker
    Friend WithEvents dt_to As System.Windows.Forms.DateTimePicker
End Class
