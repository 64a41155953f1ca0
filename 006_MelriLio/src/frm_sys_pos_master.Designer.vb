<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sys_pos_master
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete_record = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btn_find_record = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_inventory = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmb_price_list = New System.Windows.Forms.ComboBox()
        Me.lbl_price_list = New System.Windows.Forms.Label()
        Me.cmb_inventory = New System.Windows.Forms.ComboBox()
        Me.cmb_branch_master = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_company_master = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_pos_name = New MelriLio.STextBox()
        Me.txt_pos_id = New MelriLio.STextBox()
        Me.cmb_call_center = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btn_edit = New System.Windows.Forms.Button()
        Me.grb_parameter = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_sticker_printer = New System.Windows.Forms.TextBox()
        Me.chk_keyboard_mode = New System.Windows.Forms.CheckBox()
        Me.lbl_auto_keyboard = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btn_printer_settings = New System.Windows.Forms.Button()
        Me.chk_caller_id = New System.Windows.Forms.CheckBox()
        Me.lbl_caller_id = New System.Windows.Forms.Label()
        Me.chk_logout_each_hold = New System.Windows.Forms.CheckBox()
        Me.lbl_log_out_after_hold = New System.Windows.Forms.Label()
        Me.cmb_system_language = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_pole_display = New MelriLio.STextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmb_order_mode = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.nm_splash = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chk_print_to_kitchen = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chk_print_after_don = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_cashier_printer = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dg_functions = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chk_all_function = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lbl_column_count = New System.Windows.Forms.Label()
        Me.nm_rows = New System.Windows.Forms.NumericUpDown()
        Me.nm_columns = New System.Windows.Forms.NumericUpDown()
        Me.lbl_row_count = New System.Windows.Forms.Label()
        Me.chk_auto_print_sticker = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.grb_parameter.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nm_splash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dg_functions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.nm_rows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nm_columns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.light
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_clear_record, Me.btn_update_record, Me.btn_delete_record, Me.ToolStripButton1, Me.btn_find_record})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1403, 63)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_clear_record
        '
        Me.btn_clear_record.AutoSize = False
        Me.btn_clear_record.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_clear_record.Image = My.Resources.Resources.clear_copmonents
        Me.btn_clear_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_clear_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_clear_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_clear_record.Name = "btn_clear_record"
        Me.btn_clear_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_clear_record.Text = "&Clear"
        Me.btn_clear_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_clear_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btn_clear_record.Visible = False
        '
        'btn_update_record
        '
        Me.btn_update_record.AutoSize = False
        Me.btn_update_record.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_update_record.Image = My.Resources.Resources.save_record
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
        Me.btn_delete_record.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_delete_record.Image = My.Resources.Resources.delete_record
        Me.btn_delete_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_delete_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_delete_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_delete_record.Name = "btn_delete_record"
        Me.btn_delete_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_delete_record.Text = "&Delete"
        Me.btn_delete_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_delete_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btn_delete_record.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton1.Image = My.Resources.Resources.find_record
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(80, 60)
        Me.ToolStripButton1.Text = "&Find"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.ToolStripButton1.Visible = False
        '
        'btn_find_record
        '
        Me.btn_find_record.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_find_record.AutoSize = False
        Me.btn_find_record.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_find_record.Image = My.Resources.Resources.icons8_cancel_48__3_
        Me.btn_find_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_find_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_find_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_find_record.Name = "btn_find_record"
        Me.btn_find_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_find_record.Text = "Close"
        Me.btn_find_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_find_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 65)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Pos ID"
        '
        'lbl_inventory
        '
        Me.lbl_inventory.AutoSize = True
        Me.lbl_inventory.Location = New System.Drawing.Point(563, 66)
        Me.lbl_inventory.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_inventory.Name = "lbl_inventory"
        Me.lbl_inventory.Size = New System.Drawing.Size(66, 17)
        Me.lbl_inventory.TabIndex = 3
        Me.lbl_inventory.Text = "Inventory"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmb_price_list)
        Me.GroupBox1.Controls.Add(Me.lbl_price_list)
        Me.GroupBox1.Controls.Add(Me.cmb_inventory)
        Me.GroupBox1.Controls.Add(Me.cmb_branch_master)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmb_company_master)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_pos_name)
        Me.GroupBox1.Controls.Add(Me.lbl_inventory)
        Me.GroupBox1.Controls.Add(Me.txt_pos_id)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1089, 133)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Branch Details"
        '
        'cmb_price_list
        '
        Me.cmb_price_list.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_price_list.FormattingEnabled = True
        Me.cmb_price_list.Location = New System.Drawing.Point(753, 95)
        Me.cmb_price_list.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_price_list.Name = "cmb_price_list"
        Me.cmb_price_list.Size = New System.Drawing.Size(319, 24)
        Me.cmb_price_list.TabIndex = 31
        '
        'lbl_price_list
        '
        Me.lbl_price_list.AutoSize = True
        Me.lbl_price_list.Location = New System.Drawing.Point(563, 100)
        Me.lbl_price_list.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_price_list.Name = "lbl_price_list"
        Me.lbl_price_list.Size = New System.Drawing.Size(66, 17)
        Me.lbl_price_list.TabIndex = 30
        Me.lbl_price_list.Text = "Price List"
        '
        'cmb_inventory
        '
        Me.cmb_inventory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_inventory.FormattingEnabled = True
        Me.cmb_inventory.Location = New System.Drawing.Point(753, 62)
        Me.cmb_inventory.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_inventory.Name = "cmb_inventory"
        Me.cmb_inventory.Size = New System.Drawing.Size(319, 24)
        Me.cmb_inventory.TabIndex = 29
        '
        'cmb_branch_master
        '
        Me.cmb_branch_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_branch_master.FormattingEnabled = True
        Me.cmb_branch_master.Location = New System.Drawing.Point(753, 27)
        Me.cmb_branch_master.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_branch_master.Name = "cmb_branch_master"
        Me.cmb_branch_master.Size = New System.Drawing.Size(319, 24)
        Me.cmb_branch_master.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(563, 32)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 17)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Branch"
        '
        'cmb_company_master
        '
        Me.cmb_company_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_company_master.FormattingEnabled = True
        Me.cmb_company_master.Location = New System.Drawing.Point(209, 27)
        Me.cmb_company_master.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_company_master.Name = "cmb_company_master"
        Me.cmb_company_master.Size = New System.Drawing.Size(319, 24)
        Me.cmb_company_master.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 32)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Company"
        '
        'txt_pos_name
        '
        Me.txt_pos_name.Location = New System.Drawing.Point(344, 60)
        Me.txt_pos_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_pos_name.Name = "txt_pos_name"
        Me.txt_pos_name.Size = New System.Drawing.Size(184, 22)
        Me.txt_pos_name.TabIndex = 4
        Me.txt_pos_name.Value = ""
        '
        'txt_pos_id
        '
        Me.txt_pos_id.Location = New System.Drawing.Point(209, 60)
        Me.txt_pos_id.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_pos_id.Name = "txt_pos_id"
        Me.txt_pos_id.ReadOnly = True
        Me.txt_pos_id.Size = New System.Drawing.Size(125, 22)
        Me.txt_pos_id.TabIndex = 2
        Me.txt_pos_id.Value = ""
        '
        'cmb_call_center
        '
        Me.cmb_call_center.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_call_center.FormattingEnabled = True
        Me.cmb_call_center.Location = New System.Drawing.Point(209, 17)
        Me.cmb_call_center.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_call_center.Name = "cmb_call_center"
        Me.cmb_call_center.Size = New System.Drawing.Size(267, 24)
        Me.cmb_call_center.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 22)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 17)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Call Center Extention"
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
        Me.DataGridView1.Location = New System.Drawing.Point(9, 22)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 35
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(259, 522)
        Me.DataGridView1.TabIndex = 10
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox2.Location = New System.Drawing.Point(1124, 63)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(279, 555)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pos List"
        '
        'btn_edit
        '
        Me.btn_edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_edit.Image = My.Resources.Resources.edit
        Me.btn_edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_edit.Location = New System.Drawing.Point(25, 574)
        Me.btn_edit.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(229, 37)
        Me.btn_edit.TabIndex = 12
        Me.btn_edit.Text = "Edit Pos Parameters"
        Me.btn_edit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_edit.UseVisualStyleBackColor = True
        Me.btn_edit.Visible = False
        '
        'grb_parameter
        '
        Me.grb_parameter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grb_parameter.Controls.Add(Me.chk_auto_print_sticker)
        Me.grb_parameter.Controls.Add(Me.Label12)
        Me.grb_parameter.Controls.Add(Me.Button2)
        Me.grb_parameter.Controls.Add(Me.Label2)
        Me.grb_parameter.Controls.Add(Me.txt_sticker_printer)
        Me.grb_parameter.Controls.Add(Me.chk_keyboard_mode)
        Me.grb_parameter.Controls.Add(Me.lbl_auto_keyboard)
        Me.grb_parameter.Controls.Add(Me.Label28)
        Me.grb_parameter.Controls.Add(Me.btn_printer_settings)
        Me.grb_parameter.Controls.Add(Me.chk_caller_id)
        Me.grb_parameter.Controls.Add(Me.lbl_caller_id)
        Me.grb_parameter.Controls.Add(Me.chk_logout_each_hold)
        Me.grb_parameter.Controls.Add(Me.lbl_log_out_after_hold)
        Me.grb_parameter.Controls.Add(Me.cmb_system_language)
        Me.grb_parameter.Controls.Add(Me.Label16)
        Me.grb_parameter.Controls.Add(Me.txt_pole_display)
        Me.grb_parameter.Controls.Add(Me.Label11)
        Me.grb_parameter.Controls.Add(Me.cmb_order_mode)
        Me.grb_parameter.Controls.Add(Me.PictureBox1)
        Me.grb_parameter.Controls.Add(Me.nm_splash)
        Me.grb_parameter.Controls.Add(Me.Label10)
        Me.grb_parameter.Controls.Add(Me.Label9)
        Me.grb_parameter.Controls.Add(Me.chk_print_to_kitchen)
        Me.grb_parameter.Controls.Add(Me.Label8)
        Me.grb_parameter.Controls.Add(Me.chk_print_after_don)
        Me.grb_parameter.Controls.Add(Me.Button1)
        Me.grb_parameter.Controls.Add(Me.Label7)
        Me.grb_parameter.Controls.Add(Me.Label5)
        Me.grb_parameter.Controls.Add(Me.txt_cashier_printer)
        Me.grb_parameter.Controls.Add(Me.Label4)
        Me.grb_parameter.Controls.Add(Me.cmb_call_center)
        Me.grb_parameter.Location = New System.Drawing.Point(12, 143)
        Me.grb_parameter.Margin = New System.Windows.Forms.Padding(4)
        Me.grb_parameter.Name = "grb_parameter"
        Me.grb_parameter.Padding = New System.Windows.Forms.Padding(4)
        Me.grb_parameter.Size = New System.Drawing.Size(1089, 316)
        Me.grb_parameter.TabIndex = 31
        Me.grb_parameter.TabStop = False
        Me.grb_parameter.Text = "Pos Parameters"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(479, 114)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.TabIndex = 58
        Me.Button2.Text = "Select"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 120)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "Sticker Printer"
        '
        'txt_sticker_printer
        '
        Me.txt_sticker_printer.Location = New System.Drawing.Point(209, 117)
        Me.txt_sticker_printer.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_sticker_printer.Name = "txt_sticker_printer"
        Me.txt_sticker_printer.Size = New System.Drawing.Size(267, 22)
        Me.txt_sticker_printer.TabIndex = 56
        Me.txt_sticker_printer.Tag = "17"
        '
        'chk_keyboard_mode
        '
        Me.chk_keyboard_mode.AutoSize = True
        Me.chk_keyboard_mode.Location = New System.Drawing.Point(859, 177)
        Me.chk_keyboard_mode.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_keyboard_mode.Name = "chk_keyboard_mode"
        Me.chk_keyboard_mode.Size = New System.Drawing.Size(18, 17)
        Me.chk_keyboard_mode.TabIndex = 55
        Me.chk_keyboard_mode.Tag = ""
        Me.chk_keyboard_mode.UseVisualStyleBackColor = True
        '
        'lbl_auto_keyboard
        '
        Me.lbl_auto_keyboard.AutoSize = True
        Me.lbl_auto_keyboard.Location = New System.Drawing.Point(600, 178)
        Me.lbl_auto_keyboard.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_auto_keyboard.Name = "lbl_auto_keyboard"
        Me.lbl_auto_keyboard.Size = New System.Drawing.Size(196, 17)
        Me.lbl_auto_keyboard.TabIndex = 54
        Me.lbl_auto_keyboard.Text = "Auto KeyBoard Mode (Touch)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(21, 87)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(96, 17)
        Me.Label28.TabIndex = 53
        Me.Label28.Tag = ""
        Me.Label28.Text = "Receipt Width"
        '
        'btn_printer_settings
        '
        Me.btn_printer_settings.Location = New System.Drawing.Point(209, 81)
        Me.btn_printer_settings.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_printer_settings.Name = "btn_printer_settings"
        Me.btn_printer_settings.Size = New System.Drawing.Size(370, 28)
        Me.btn_printer_settings.TabIndex = 52
        Me.btn_printer_settings.Tag = "50"
        Me.btn_printer_settings.Text = "?"
        Me.btn_printer_settings.UseVisualStyleBackColor = True
        '
        'chk_caller_id
        '
        Me.chk_caller_id.AutoSize = True
        Me.chk_caller_id.Location = New System.Drawing.Point(859, 153)
        Me.chk_caller_id.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_caller_id.Name = "chk_caller_id"
        Me.chk_caller_id.Size = New System.Drawing.Size(18, 17)
        Me.chk_caller_id.TabIndex = 51
        Me.chk_caller_id.Tag = ""
        Me.chk_caller_id.UseVisualStyleBackColor = True
        '
        'lbl_caller_id
        '
        Me.lbl_caller_id.AutoSize = True
        Me.lbl_caller_id.Location = New System.Drawing.Point(600, 154)
        Me.lbl_caller_id.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_caller_id.Name = "lbl_caller_id"
        Me.lbl_caller_id.Size = New System.Drawing.Size(133, 17)
        Me.lbl_caller_id.TabIndex = 50
        Me.lbl_caller_id.Text = "Connected Caller ID"
        '
        'chk_logout_each_hold
        '
        Me.chk_logout_each_hold.AutoSize = True
        Me.chk_logout_each_hold.Location = New System.Drawing.Point(209, 244)
        Me.chk_logout_each_hold.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_logout_each_hold.Name = "chk_logout_each_hold"
        Me.chk_logout_each_hold.Size = New System.Drawing.Size(18, 17)
        Me.chk_logout_each_hold.TabIndex = 49
        Me.chk_logout_each_hold.Tag = ""
        Me.chk_logout_each_hold.UseVisualStyleBackColor = True
        '
        'lbl_log_out_after_hold
        '
        Me.lbl_log_out_after_hold.AutoSize = True
        Me.lbl_log_out_after_hold.Location = New System.Drawing.Point(19, 245)
        Me.lbl_log_out_after_hold.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_log_out_after_hold.Name = "lbl_log_out_after_hold"
        Me.lbl_log_out_after_hold.Size = New System.Drawing.Size(121, 17)
        Me.lbl_log_out_after_hold.TabIndex = 48
        Me.lbl_log_out_after_hold.Text = "Logout Each Hold"
        '
        'cmb_system_language
        '
        Me.cmb_system_language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_system_language.FormattingEnabled = True
        Me.cmb_system_language.Items.AddRange(New Object() {"English", "Arabic"})
        Me.cmb_system_language.Location = New System.Drawing.Point(859, 116)
        Me.cmb_system_language.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_system_language.Name = "cmb_system_language"
        Me.cmb_system_language.Size = New System.Drawing.Size(213, 24)
        Me.cmb_system_language.TabIndex = 46
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(600, 121)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 17)
        Me.Label16.TabIndex = 47
        Me.Label16.Text = "Design"
        '
        'txt_pole_display
        '
        Me.txt_pole_display.Location = New System.Drawing.Point(859, 84)
        Me.txt_pole_display.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_pole_display.Name = "txt_pole_display"
        Me.txt_pole_display.Size = New System.Drawing.Size(213, 22)
        Me.txt_pole_display.TabIndex = 45
        Me.txt_pole_display.Tag = "46"
        Me.txt_pole_display.Value = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(600, 89)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 17)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Pole Display Port"
        '
        'cmb_order_mode
        '
        Me.cmb_order_mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_order_mode.FormattingEnabled = True
        Me.cmb_order_mode.Location = New System.Drawing.Point(859, 18)
        Me.cmb_order_mode.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_order_mode.Name = "cmb_order_mode"
        Me.cmb_order_mode.Size = New System.Drawing.Size(213, 24)
        Me.cmb_order_mode.TabIndex = 43
        Me.cmb_order_mode.Tag = "27"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(585, 12)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(5, 142)
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'nm_splash
        '
        Me.nm_splash.Location = New System.Drawing.Point(859, 52)
        Me.nm_splash.Margin = New System.Windows.Forms.Padding(4)
        Me.nm_splash.Name = "nm_splash"
        Me.nm_splash.Size = New System.Drawing.Size(215, 22)
        Me.nm_splash.TabIndex = 40
        Me.nm_splash.Tag = ""
        Me.nm_splash.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(600, 57)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(188, 17)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Splash Screen (Per Second)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(600, 23)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(215, 17)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "Default Order Mode (New Order)"
        '
        'chk_print_to_kitchen
        '
        Me.chk_print_to_kitchen.AutoSize = True
        Me.chk_print_to_kitchen.Location = New System.Drawing.Point(209, 212)
        Me.chk_print_to_kitchen.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_print_to_kitchen.Name = "chk_print_to_kitchen"
        Me.chk_print_to_kitchen.Size = New System.Drawing.Size(18, 17)
        Me.chk_print_to_kitchen.TabIndex = 36
        Me.chk_print_to_kitchen.Tag = "21"
        Me.chk_print_to_kitchen.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 213)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 17)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Print To Kitchen"
        '
        'chk_print_after_don
        '
        Me.chk_print_after_don.AutoSize = True
        Me.chk_print_after_don.Location = New System.Drawing.Point(209, 180)
        Me.chk_print_after_don.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_print_after_don.Name = "chk_print_after_don"
        Me.chk_print_after_don.Size = New System.Drawing.Size(18, 17)
        Me.chk_print_after_don.TabIndex = 34
        Me.chk_print_after_don.Tag = "20"
        Me.chk_print_after_don.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(479, 50)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "Select"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 180)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 17)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Print After Done Process"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 57)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 17)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Cashier Printer"
        '
        'txt_cashier_printer
        '
        Me.txt_cashier_printer.Location = New System.Drawing.Point(209, 52)
        Me.txt_cashier_printer.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_cashier_printer.Name = "txt_cashier_printer"
        Me.txt_cashier_printer.Size = New System.Drawing.Size(267, 22)
        Me.txt_cashier_printer.TabIndex = 31
        Me.txt_cashier_printer.Tag = "17"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 63)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1124, 555)
        Me.TabControl1.TabIndex = 32
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grb_parameter)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1116, 526)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "POS Info."
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dg_functions)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1116, 526)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "POS Functions"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dg_functions
        '
        Me.dg_functions.AllowUserToAddRows = False
        Me.dg_functions.AllowUserToDeleteRows = False
        Me.dg_functions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_functions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_functions.Location = New System.Drawing.Point(4, 4)
        Me.dg_functions.Margin = New System.Windows.Forms.Padding(4)
        Me.dg_functions.Name = "dg_functions"
        Me.dg_functions.RowTemplate.Height = 30
        Me.dg_functions.Size = New System.Drawing.Size(1108, 480)
        Me.dg_functions.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chk_all_function)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.lbl_column_count)
        Me.Panel1.Controls.Add(Me.nm_rows)
        Me.Panel1.Controls.Add(Me.nm_columns)
        Me.Panel1.Controls.Add(Me.lbl_row_count)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 484)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1108, 38)
        Me.Panel1.TabIndex = 10
        '
        'chk_all_function
        '
        Me.chk_all_function.AutoSize = True
        Me.chk_all_function.Location = New System.Drawing.Point(27, 9)
        Me.chk_all_function.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_all_function.Name = "chk_all_function"
        Me.chk_all_function.Size = New System.Drawing.Size(103, 21)
        Me.chk_all_function.TabIndex = 3
        Me.chk_all_function.Text = "All Function"
        Me.chk_all_function.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(748, 4)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(137, 30)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Apply To All"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'lbl_column_count
        '
        Me.lbl_column_count.AutoSize = True
        Me.lbl_column_count.Location = New System.Drawing.Point(196, 11)
        Me.lbl_column_count.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_column_count.Name = "lbl_column_count"
        Me.lbl_column_count.Size = New System.Drawing.Size(62, 17)
        Me.lbl_column_count.TabIndex = 7
        Me.lbl_column_count.Text = "Columns"
        '
        'nm_rows
        '
        Me.nm_rows.Location = New System.Drawing.Point(616, 6)
        Me.nm_rows.Margin = New System.Windows.Forms.Padding(4)
        Me.nm_rows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nm_rows.Name = "nm_rows"
        Me.nm_rows.Size = New System.Drawing.Size(100, 22)
        Me.nm_rows.TabIndex = 6
        Me.nm_rows.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nm_rows.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nm_columns
        '
        Me.nm_columns.Location = New System.Drawing.Point(292, 6)
        Me.nm_columns.Margin = New System.Windows.Forms.Padding(4)
        Me.nm_columns.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nm_columns.Name = "nm_columns"
        Me.nm_columns.Size = New System.Drawing.Size(100, 22)
        Me.nm_columns.TabIndex = 5
        Me.nm_columns.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nm_columns.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'lbl_row_count
        '
        Me.lbl_row_count.AutoSize = True
        Me.lbl_row_count.Location = New System.Drawing.Point(520, 11)
        Me.lbl_row_count.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_row_count.Name = "lbl_row_count"
        Me.lbl_row_count.Size = New System.Drawing.Size(42, 17)
        Me.lbl_row_count.TabIndex = 8
        Me.lbl_row_count.Text = "Rows"
        '
        'chk_auto_print_sticker
        '
        Me.chk_auto_print_sticker.AutoSize = True
        Me.chk_auto_print_sticker.Location = New System.Drawing.Point(209, 152)
        Me.chk_auto_print_sticker.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_auto_print_sticker.Name = "chk_auto_print_sticker"
        Me.chk_auto_print_sticker.Size = New System.Drawing.Size(18, 17)
        Me.chk_auto_print_sticker.TabIndex = 60
        Me.chk_auto_print_sticker.Tag = "20"
        Me.chk_auto_print_sticker.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(21, 152)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 17)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "Auto Print Sticker"
        '
        'frm_sys_pos_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1403, 618)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btn_edit)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "frm_sys_pos_master"
        Me.Text = "Pos Master"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.grb_parameter.ResumeLayout(False)
        Me.grb_parameter.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nm_splash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dg_functions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nm_rows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nm_columns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_find_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_clear_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_update_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_delete_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_pos_id As MelriLio.STextBox
    Friend WithEvents txt_pos_name As MelriLio.STextBox
    Friend WithEvents lbl_inventory As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_company_master As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_branch_master As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btn_edit As System.Windows.Forms.Button
    Friend WithEvents cmb_call_center As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grb_parameter As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_cashier_printer As System.Windows.Forms.TextBox
    Friend WithEvents chk_print_after_don As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chk_print_to_kitchen As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nm_splash As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmb_order_mode As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txt_pole_display As MelriLio.STextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmb_system_language As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dg_functions As System.Windows.Forms.DataGridView
    Friend WithEvents chk_all_function As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents lbl_column_count As System.Windows.Forms.Label
    Friend WithEvents nm_rows As System.Windows.Forms.NumericUpDown
    Friend WithEvents nm_columns As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_row_count As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents cmb_inventory As ComboBox
    Friend WithEvents cmb_price_list As ComboBox
    Friend WithEvents lbl_price_list As Label
    Friend WithEvents chk_logout_each_hold As CheckBox
    Friend WithEvents lbl_log_out_after_hold As Label
    Friend WithEvents chk_caller_id As CheckBox
    Friend WithEvents lbl_caller_id As Label
    Friend WithEvents btn_printer_settings As Button
    Friend WithEvents Label28 As Label
    Friend WithEvents chk_keyboard_mode As CheckBox
    Friend WithEvents lbl_auto_keyboard As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_sticker_printer As TextBox
    Friend WithEvents chk_auto_print_sticker As CheckBox
    Friend WithEvents Label12 As Label
End Class
