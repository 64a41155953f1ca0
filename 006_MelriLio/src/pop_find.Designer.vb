<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pop_find
    Inherits myform

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_select = New System.Windows.Forms.Button()
        Me.rb = New System.Windows.Forms.RadioButton()
        Me.rm = New System.Windows.Forms.RadioButton()
        Me.re = New System.Windows.Forms.RadioButton()
        Me.TXTFIND = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_cancel
        '
        Me.btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel.BackColor = System.Drawing.SystemColors.Control
        Me.btn_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_cancel.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_cancel.FlatAppearance.BorderSize = 2
        Me.btn_cancel.ForeColor = System.Drawing.Color.Black
        Me.btn_cancel.Location = New System.Drawing.Point(13, 476)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(96, 32)
        Me.btn_cancel.TabIndex = 67
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_select
        '
        Me.btn_select.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_select.BackColor = System.Drawing.SystemColors.Control
        Me.btn_select.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_select.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btn_select.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_select.FlatAppearance.BorderSize = 2
        Me.btn_select.ForeColor = System.Drawing.Color.Black
        Me.btn_select.Location = New System.Drawing.Point(567, 476)
        Me.btn_select.Name = "btn_select"
        Me.btn_select.Size = New System.Drawing.Size(96, 32)
        Me.btn_select.TabIndex = 68
        Me.btn_select.Text = "Select"
        Me.btn_select.UseVisualStyleBackColor = True
        '
        'rb
        '
        Me.rb.Appearance = System.Windows.Forms.Appearance.Button
        Me.rb.BackColor = System.Drawing.SystemColors.Control
        Me.rb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rb.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.rb.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rb.ForeColor = System.Drawing.Color.Black
        Me.rb.Location = New System.Drawing.Point(3, 1)
        Me.rb.Name = "rb"
        Me.rb.Size = New System.Drawing.Size(80, 30)
        Me.rb.TabIndex = 0
        Me.rb.Text = "Begining"
        Me.rb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rb.UseVisualStyleBackColor = True
        '
        'rm
        '
        Me.rm.Appearance = System.Windows.Forms.Appearance.Button
        Me.rm.BackColor = System.Drawing.SystemColors.Control
        Me.rm.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rm.Checked = True
        Me.rm.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.rm.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.rm.ForeColor = System.Drawing.Color.Black
        Me.rm.Location = New System.Drawing.Point(89, 1)
        Me.rm.Name = "rm"
        Me.rm.Size = New System.Drawing.Size(80, 30)
        Me.rm.TabIndex = 1
        Me.rm.TabStop = True
        Me.rm.Text = "middle"
        Me.rm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rm.UseVisualStyleBackColor = True
        '
        're
        '
        Me.re.Appearance = System.Windows.Forms.Appearance.Button
        Me.re.BackColor = System.Drawing.SystemColors.Control
        Me.re.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.re.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.re.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.re.ForeColor = System.Drawing.Color.Black
        Me.re.Location = New System.Drawing.Point(175, 1)
        Me.re.Name = "re"
        Me.re.Size = New System.Drawing.Size(80, 30)
        Me.re.TabIndex = 2
        Me.re.Text = "End"
        Me.re.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.re.UseVisualStyleBackColor = True
        '
        'TXTFIND
        '
        Me.TXTFIND.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TXTFIND.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTFIND.Location = New System.Drawing.Point(7, 19)
        Me.TXTFIND.Name = "TXTFIND"
        Me.TXTFIND.Size = New System.Drawing.Size(202, 27)
        Me.TXTFIND.TabIndex = 62
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(8, 14)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 55
        Me.DataGridView1.RowTemplate.Height = 30
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(480, 371)
        Me.DataGridView1.TabIndex = 40
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(8, 19)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(148, 365)
        Me.FlowLayoutPanel1.TabIndex = 69
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.rb)
        Me.FlowLayoutPanel2.Controls.Add(Me.rm)
        Me.FlowLayoutPanel2.Controls.Add(Me.re)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.BottomUp
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 15)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(373, 34)
        Me.FlowLayoutPanel2.TabIndex = 70
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(165, 393)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search By :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Location = New System.Drawing.Point(175, 74)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(495, 393)
        Me.GroupBox2.TabIndex = 72
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.FlowLayoutPanel2)
        Me.GroupBox3.Location = New System.Drawing.Point(234, 11)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(436, 57)
        Me.GroupBox3.TabIndex = 73
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Location"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TXTFIND)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 11)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(216, 57)
        Me.GroupBox4.TabIndex = 71
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Looking For :"
        '
        'pop_find
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_cancel
        Me.ClientSize = New System.Drawing.Size(682, 515)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btn_select)
        Me.Controls.Add(Me.btn_cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "pop_find"
        Me.RightToLeftLayout = True
        Me.Text = "Search"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rb As System.Windows.Forms.RadioButton
    Friend WithEvents rm As System.Windows.Forms.RadioButton
    Friend WithEvents re As System.Windows.Forms.RadioButton
    Friend WithEvents TXTFIND As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_select As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
End Class
