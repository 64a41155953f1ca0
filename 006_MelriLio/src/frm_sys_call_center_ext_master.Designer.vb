<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sys_call_center_ext_master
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_sys_call_center_ext_master))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_find_record = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lable = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_force = New System.Windows.Forms.CheckBox()
        Me.txt_user_name = New MelriLio.STextBox()
        Me.txt_display_name = New MelriLio.STextBox()
        Me.txt_ext_name = New MelriLio.STextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_register_name = New MelriLio.STextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_register_pass = New MelriLio.STextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_domain = New MelriLio.STextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_domain_port = New MelriLio.STextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_call_code = New MelriLio.STextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_clear_record, Me.btn_update_record, Me.btn_delete_record, Me.btn_find_record})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(637, 63)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_clear_record
        '
        Me.btn_clear_record.AutoSize = False
        Me.btn_clear_record.Image = CType(resources.GetObject("btn_clear_record.Image"), System.Drawing.Image)
        Me.btn_clear_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_clear_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_clear_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_clear_record.Name = "btn_clear_record"
        Me.btn_clear_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_clear_record.Text = "&Clear"
        Me.btn_clear_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_clear_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_update_record
        '
        Me.btn_update_record.AutoSize = False
        Me.btn_update_record.Image = CType(resources.GetObject("btn_update_record.Image"), System.Drawing.Image)
        Me.btn_update_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_update_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_update_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_update_record.Name = "btn_update_record"
        Me.btn_update_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_update_record.Text = "&Save"
        Me.btn_update_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_update_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_delete_record
        '
        Me.btn_delete_record.AutoSize = False
        Me.btn_delete_record.Image = CType(resources.GetObject("btn_delete_record.Image"), System.Drawing.Image)
        Me.btn_delete_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_delete_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_delete_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_delete_record.Name = "btn_delete_record"
        Me.btn_delete_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_delete_record.Text = "&Delete"
        Me.btn_delete_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_delete_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_find_record
        '
        Me.btn_find_record.AutoSize = False
        Me.btn_find_record.Image = CType(resources.GetObject("btn_find_record.Image"), System.Drawing.Image)
        Me.btn_find_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_find_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_find_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_find_record.Name = "btn_find_record"
        Me.btn_find_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_find_record.Text = "&Find"
        Me.btn_find_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_find_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ext. Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Display Name"
        '
        'lable
        '
        Me.lable.AutoSize = True
        Me.lable.Location = New System.Drawing.Point(14, 79)
        Me.lable.Name = "lable"
        Me.lable.Size = New System.Drawing.Size(60, 13)
        Me.lable.TabIndex = 5
        Me.lable.Text = "User Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chk_force)
        Me.GroupBox1.Controls.Add(Me.txt_call_code)
        Me.GroupBox1.Controls.Add(Me.txt_domain_port)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txt_domain)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txt_register_pass)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_register_name)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt_user_name)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lable)
        Me.GroupBox1.Controls.Add(Me.txt_display_name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_ext_name)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 73)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(613, 170)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Extention Details"
        '
        'chk_force
        '
        Me.chk_force.AutoSize = True
        Me.chk_force.Location = New System.Drawing.Point(460, 104)
        Me.chk_force.Name = "chk_force"
        Me.chk_force.Size = New System.Drawing.Size(15, 14)
        Me.chk_force.TabIndex = 5
        Me.chk_force.UseVisualStyleBackColor = True
        '
        'txt_user_name
        '
        Me.txt_user_name.Location = New System.Drawing.Point(157, 75)
        Me.txt_user_name.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_user_name.Name = "txt_user_name"
        Me.txt_user_name.Size = New System.Drawing.Size(124, 20)
        Me.txt_user_name.TabIndex = 4
        Me.txt_user_name.Text = "0"
        Me.txt_user_name.Value = "0"
        '
        'txt_display_name
        '
        Me.txt_display_name.Location = New System.Drawing.Point(157, 49)
        Me.txt_display_name.Name = "txt_display_name"
        Me.txt_display_name.Size = New System.Drawing.Size(124, 20)
        Me.txt_display_name.TabIndex = 3
        Me.txt_display_name.Value = ""
        '
        'txt_ext_name
        '
        Me.txt_ext_name.Location = New System.Drawing.Point(157, 23)
        Me.txt_ext_name.Name = "txt_ext_name"
        Me.txt_ext_name.Size = New System.Drawing.Size(124, 20)
        Me.txt_ext_name.TabIndex = 2
        Me.txt_ext_name.Value = ""
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(7, 18)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(598, 155)
        Me.DataGridView1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 249)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(613, 182)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "All City Master"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(357, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Tag = ""
        Me.Label3.Text = "Force Register"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Register Name"
        '
        'txt_register_name
        '
        Me.txt_register_name.Location = New System.Drawing.Point(157, 101)
        Me.txt_register_name.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_register_name.Name = "txt_register_name"
        Me.txt_register_name.Size = New System.Drawing.Size(124, 20)
        Me.txt_register_name.TabIndex = 4
        Me.txt_register_name.Text = "0"
        Me.txt_register_name.Value = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Register Password"
        '
        'txt_register_pass
        '
        Me.txt_register_pass.Location = New System.Drawing.Point(157, 127)
        Me.txt_register_pass.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_register_pass.Name = "txt_register_pass"
        Me.txt_register_pass.Size = New System.Drawing.Size(124, 20)
        Me.txt_register_pass.TabIndex = 4
        Me.txt_register_pass.Text = "0"
        Me.txt_register_pass.Value = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(357, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Domain"
        '
        'txt_domain
        '
        Me.txt_domain.Location = New System.Drawing.Point(460, 23)
        Me.txt_domain.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_domain.Name = "txt_domain"
        Me.txt_domain.Size = New System.Drawing.Size(124, 20)
        Me.txt_domain.TabIndex = 4
        Me.txt_domain.Text = "0"
        Me.txt_domain.Value = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(357, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Port No."
        '
        'txt_domain_port
        '
        Me.txt_domain_port.Location = New System.Drawing.Point(460, 49)
        Me.txt_domain_port.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_domain_port.Name = "txt_domain_port"
        Me.txt_domain_port.Size = New System.Drawing.Size(124, 20)
        Me.txt_domain_port.TabIndex = 4
        Me.txt_domain_port.Text = "0"
        Me.txt_domain_port.Value = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(357, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Call Code"
        '
        'txt_call_code
        '
        Me.txt_call_code.Location = New System.Drawing.Point(460, 75)
        Me.txt_call_code.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_call_code.Name = "txt_call_code"
        Me.txt_call_code.Size = New System.Drawing.Size(124, 20)
        Me.txt_call_code.TabIndex = 4
        Me.txt_call_code.Text = "0"
        Me.txt_call_code.Value = "0"
        '
        'frm_sys_call_center_ext_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 437)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frm_sys_call_center_ext_master"
        Me.Text = "Call Center Extentions"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents btn_find_record As System.Windows.Forms.ToolStripButton
  Friend WithEvents btn_clear_record As System.Windows.Forms.ToolStripButton
  Friend WithEvents btn_update_record As System.Windows.Forms.ToolStripButton
  Friend WithEvents btn_delete_record As System.Windows.Forms.ToolStripButton
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txt_ext_name As MelriLio.STextBox
    Friend WithEvents txt_display_name As MelriLio.STextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_user_name As MelriLio.STextBox
    Friend WithEvents lable As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_force As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_call_code As STextBox
    Friend WithEvents txt_domain_port As STextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_domain As STextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_register_pass As STextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_register_name As STextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
End Class
