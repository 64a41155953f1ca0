<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_summary_report
    Inherits MelriLio.myform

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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btn_current_shift_only = New System.Windows.Forms.Button()
        Me.btn_all_pos = New System.Windows.Forms.Button()
        Me.btn_current = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(8, 668)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(171, 46)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(8, 417)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(171, 46)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Print"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.btn_current_shift_only)
        Me.Panel1.Controls.Add(Me.btn_all_pos)
        Me.Panel1.Controls.Add(Me.btn_current)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(770, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(185, 729)
        Me.Panel1.TabIndex = 6
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(14, 24)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(171, 46)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Current Shift"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'btn_current_shift_only
        '
        Me.btn_current_shift_only.Location = New System.Drawing.Point(14, 100)
        Me.btn_current_shift_only.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_current_shift_only.Name = "btn_current_shift_only"
        Me.btn_current_shift_only.Size = New System.Drawing.Size(171, 46)
        Me.btn_current_shift_only.TabIndex = 5
        Me.btn_current_shift_only.Text = "Summary Rerpot"
        Me.btn_current_shift_only.UseVisualStyleBackColor = True
        Me.btn_current_shift_only.Visible = False
        '
        'btn_all_pos
        '
        Me.btn_all_pos.Location = New System.Drawing.Point(10, 309)
        Me.btn_all_pos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_all_pos.Name = "btn_all_pos"
        Me.btn_all_pos.Size = New System.Drawing.Size(171, 46)
        Me.btn_all_pos.TabIndex = 4
        Me.btn_all_pos.Text = "All POS"
        Me.btn_all_pos.UseVisualStyleBackColor = True
        '
        'btn_current
        '
        Me.btn_current.Location = New System.Drawing.Point(20, 154)
        Me.btn_current.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_current.Name = "btn_current"
        Me.btn_current.Size = New System.Drawing.Size(171, 46)
        Me.btn_current.TabIndex = 3
        Me.btn_current.Text = "Current POS Only"
        Me.btn_current.UseVisualStyleBackColor = True
        Me.btn_current.Visible = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(770, 729)
        Me.WebBrowser1.TabIndex = 7
        '
        'frm_summary_report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(955, 729)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = "frm_summary_report"
        Me.Text = "Summary Report"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_all_pos As System.Windows.Forms.Button
    Friend WithEvents btn_current As System.Windows.Forms.Button
    Friend WithEvents btn_current_shift_only As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
