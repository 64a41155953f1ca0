<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_items_master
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_items_master))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_tax_group = New System.Windows.Forms.Label()
        Me.btn_edit_tax_group = New System.Windows.Forms.Button()
        Me.cmb_tax_group = New System.Windows.Forms.ComboBox()
        Me.lbl_combo = New System.Windows.Forms.Label()
        Me.btn_combo = New System.Windows.Forms.Button()
        Me.cmb_combo = New System.Windows.Forms.ComboBox()
        Me.lbl_modifires = New System.Windows.Forms.Label()
        Me.btn_modofires = New System.Windows.Forms.Button()
        Me.cmb_modifires_template = New System.Windows.Forms.ComboBox()
        Me.lbl_category = New System.Windows.Forms.Label()
        Me.btn_categories = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rd_vat_inclued = New System.Windows.Forms.RadioButton()
        Me.rd_autovat = New System.Windows.Forms.RadioButton()
        Me.rd_no_vat = New System.Windows.Forms.RadioButton()
        Me.cmb_categories = New System.Windows.Forms.ComboBox()
        Me.chk_active = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_item_id = New MelriLio.STextBox()
        Me.txt_other_name = New MelriLio.STextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_item_name = New MelriLio.STextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_on_hand = New System.Windows.Forms.Label()
        Me.txt_on_hand = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_find_record = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_first_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_prvious = New System.Windows.Forms.ToolStripButton()
        Me.btn_next = New System.Windows.Forms.ToolStripButton()
        Me.btn_last = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.btn_close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.dg_printers = New System.Windows.Forms.DataGridView()
        Me.dg_price_list = New System.Windows.Forms.DataGridView()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.chk_Saturday = New System.Windows.Forms.CheckBox()
        Me.chk_sunday = New System.Windows.Forms.CheckBox()
        Me.chk_monday = New System.Windows.Forms.CheckBox()
        Me.chk_Tuesday = New System.Windows.Forms.CheckBox()
        Me.chk_Wednesday = New System.Windows.Forms.CheckBox()
        Me.chk_Friday = New System.Windows.Forms.CheckBox()
        Me.chk_Thursday = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnl_days = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pic_photo = New System.Windows.Forms.PictureBox()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.btn_open_foto = New System.Windows.Forms.Button()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.grp_printers = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btn_generate_barcode = New System.Windows.Forms.Button()
        Me.lbl_daily_market = New System.Windows.Forms.Label()
        Me.chk_daily_market = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dg_printers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg_price_list, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnl_days.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.pic_photo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_printers.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_tax_group)
        Me.GroupBox1.Controls.Add(Me.btn_edit_tax_group)
        Me.GroupBox1.Controls.Add(Me.cmb_tax_group)
        Me.GroupBox1.Controls.Add(Me.lbl_combo)
        Me.GroupBox1.Controls.Add(Me.btn_combo)
        Me.GroupBox1.Controls.Add(Me.cmb_combo)
        Me.GroupBox1.Controls.Add(Me.lbl_modifires)
        Me.GroupBox1.Controls.Add(Me.btn_modofires)
        Me.GroupBox1.Controls.Add(Me.cmb_modifires_template)
        Me.GroupBox1.Controls.Add(Me.lbl_category)
        Me.GroupBox1.Controls.Add(Me.btn_categories)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.cmb_categories)
        Me.GroupBox1.Controls.Add(Me.chk_active)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txt_item_id)
        Me.GroupBox1.Controls.Add(Me.txt_other_name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_item_name)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 83)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(497, 324)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Main Item Details"
        '
        'lbl_tax_group
        '
        Me.lbl_tax_group.AutoSize = True
        Me.lbl_tax_group.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tax_group.Location = New System.Drawing.Point(18, 203)
        Me.lbl_tax_group.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_tax_group.Name = "lbl_tax_group"
        Me.lbl_tax_group.Size = New System.Drawing.Size(78, 18)
        Me.lbl_tax_group.TabIndex = 33
        Me.lbl_tax_group.Text = "Tax Group"
        '
        'btn_edit_tax_group
        '
        Me.btn_edit_tax_group.Image = CType(resources.GetObject("btn_edit_tax_group.Image"), System.Drawing.Image)
        Me.btn_edit_tax_group.Location = New System.Drawing.Point(454, 195)
        Me.btn_edit_tax_group.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_edit_tax_group.Name = "btn_edit_tax_group"
        Me.btn_edit_tax_group.Size = New System.Drawing.Size(29, 30)
        Me.btn_edit_tax_group.TabIndex = 32
        Me.btn_edit_tax_group.UseVisualStyleBackColor = True
        '
        'cmb_tax_group
        '
        Me.cmb_tax_group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_tax_group.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_tax_group.FormattingEnabled = True
        Me.cmb_tax_group.Location = New System.Drawing.Point(128, 196)
        Me.cmb_tax_group.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_tax_group.Name = "cmb_tax_group"
        Me.cmb_tax_group.Size = New System.Drawing.Size(326, 33)
        Me.cmb_tax_group.TabIndex = 31
        '
        'lbl_combo
        '
        Me.lbl_combo.AutoSize = True
        Me.lbl_combo.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_combo.Location = New System.Drawing.Point(18, 276)
        Me.lbl_combo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_combo.Name = "lbl_combo"
        Me.lbl_combo.Size = New System.Drawing.Size(54, 18)
        Me.lbl_combo.TabIndex = 30
        Me.lbl_combo.Text = "Combo"
        '
        'btn_combo
        '
        Me.btn_combo.Image = CType(resources.GetObject("btn_combo.Image"), System.Drawing.Image)
        Me.btn_combo.Location = New System.Drawing.Point(454, 268)
        Me.btn_combo.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_combo.Name = "btn_combo"
        Me.btn_combo.Size = New System.Drawing.Size(29, 30)
        Me.btn_combo.TabIndex = 29
        Me.btn_combo.UseVisualStyleBackColor = True
        '
        'cmb_combo
        '
        Me.cmb_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_combo.FormattingEnabled = True
        Me.cmb_combo.Location = New System.Drawing.Point(128, 269)
        Me.cmb_combo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_combo.Name = "cmb_combo"
        Me.cmb_combo.Size = New System.Drawing.Size(326, 33)
        Me.cmb_combo.TabIndex = 28
        '
        'lbl_modifires
        '
        Me.lbl_modifires.AutoSize = True
        Me.lbl_modifires.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_modifires.Location = New System.Drawing.Point(18, 240)
        Me.lbl_modifires.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_modifires.Name = "lbl_modifires"
        Me.lbl_modifires.Size = New System.Drawing.Size(65, 18)
        Me.lbl_modifires.TabIndex = 27
        Me.lbl_modifires.Text = "Modifires"
        '
        'btn_modofires
        '
        Me.btn_modofires.Image = CType(resources.GetObject("btn_modofires.Image"), System.Drawing.Image)
        Me.btn_modofires.Location = New System.Drawing.Point(454, 232)
        Me.btn_modofires.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_modofires.Name = "btn_modofires"
        Me.btn_modofires.Size = New System.Drawing.Size(29, 30)
        Me.btn_modofires.TabIndex = 26
        Me.btn_modofires.UseVisualStyleBackColor = True
        '
        'cmb_modifires_template
        '
        Me.cmb_modifires_template.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_modifires_template.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_modifires_template.FormattingEnabled = True
        Me.cmb_modifires_template.Location = New System.Drawing.Point(128, 233)
        Me.cmb_modifires_template.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_modifires_template.Name = "cmb_modifires_template"
        Me.cmb_modifires_template.Size = New System.Drawing.Size(326, 33)
        Me.cmb_modifires_template.TabIndex = 25
        '
        'lbl_category
        '
        Me.lbl_category.AutoSize = True
        Me.lbl_category.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_category.Location = New System.Drawing.Point(18, 58)
        Me.lbl_category.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_category.Name = "lbl_category"
        Me.lbl_category.Size = New System.Drawing.Size(67, 18)
        Me.lbl_category.TabIndex = 23
        Me.lbl_category.Text = "Category"
        '
        'btn_categories
        '
        Me.btn_categories.Image = CType(resources.GetObject("btn_categories.Image"), System.Drawing.Image)
        Me.btn_categories.Location = New System.Drawing.Point(454, 50)
        Me.btn_categories.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_categories.Name = "btn_categories"
        Me.btn_categories.Size = New System.Drawing.Size(29, 30)
        Me.btn_categories.TabIndex = 19
        Me.btn_categories.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rd_vat_inclued)
        Me.GroupBox5.Controls.Add(Me.rd_autovat)
        Me.GroupBox5.Controls.Add(Me.rd_no_vat)
        Me.GroupBox5.Location = New System.Drawing.Point(128, 149)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(354, 40)
        Me.GroupBox5.TabIndex = 22
        Me.GroupBox5.TabStop = False
        '
        'rd_vat_inclued
        '
        Me.rd_vat_inclued.AutoSize = True
        Me.rd_vat_inclued.Location = New System.Drawing.Point(245, 13)
        Me.rd_vat_inclued.Margin = New System.Windows.Forms.Padding(4)
        Me.rd_vat_inclued.Name = "rd_vat_inclued"
        Me.rd_vat_inclued.Size = New System.Drawing.Size(114, 22)
        Me.rd_vat_inclued.TabIndex = 2
        Me.rd_vat_inclued.Text = "VAT  Inclued"
        Me.rd_vat_inclued.UseVisualStyleBackColor = True
        '
        'rd_autovat
        '
        Me.rd_autovat.AutoSize = True
        Me.rd_autovat.Location = New System.Drawing.Point(116, 14)
        Me.rd_autovat.Margin = New System.Windows.Forms.Padding(4)
        Me.rd_autovat.Name = "rd_autovat"
        Me.rd_autovat.Size = New System.Drawing.Size(111, 22)
        Me.rd_autovat.TabIndex = 1
        Me.rd_autovat.Text = "VAT Exclude"
        Me.rd_autovat.UseVisualStyleBackColor = True
        '
        'rd_no_vat
        '
        Me.rd_no_vat.AutoSize = True
        Me.rd_no_vat.Checked = True
        Me.rd_no_vat.Location = New System.Drawing.Point(7, 13)
        Me.rd_no_vat.Margin = New System.Windows.Forms.Padding(4)
        Me.rd_no_vat.Name = "rd_no_vat"
        Me.rd_no_vat.Size = New System.Drawing.Size(88, 22)
        Me.rd_no_vat.TabIndex = 0
        Me.rd_no_vat.TabStop = True
        Me.rd_no_vat.Text = "Non VAT"
        Me.rd_no_vat.UseVisualStyleBackColor = True
        '
        'cmb_categories
        '
        Me.cmb_categories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_categories.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_categories.FormattingEnabled = True
        Me.cmb_categories.Location = New System.Drawing.Point(128, 51)
        Me.cmb_categories.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_categories.Name = "cmb_categories"
        Me.cmb_categories.Size = New System.Drawing.Size(326, 33)
        Me.cmb_categories.TabIndex = 18
        '
        'chk_active
        '
        Me.chk_active.AutoSize = True
        Me.chk_active.Location = New System.Drawing.Point(283, 21)
        Me.chk_active.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_active.Name = "chk_active"
        Me.chk_active.Size = New System.Drawing.Size(69, 22)
        Me.chk_active.TabIndex = 7
        Me.chk_active.Text = "Active"
        Me.chk_active.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 162)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 18)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Vat Option"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 23)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 18)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "ID"
        '
        'txt_item_id
        '
        Me.txt_item_id.Allow_Minus_Value = False
        Me.txt_item_id.Location = New System.Drawing.Point(128, 19)
        Me.txt_item_id.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_item_id.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_item_id.Name = "txt_item_id"
        Me.txt_item_id.Size = New System.Drawing.Size(148, 25)
        Me.txt_item_id.TabIndex = 16
        Me.txt_item_id.Text = "0"
        Me.txt_item_id.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_item_id.Value = "0"
        '
        'txt_other_name
        '
        Me.txt_other_name.Allow_Minus_Value = False
        Me.txt_other_name.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_other_name.Location = New System.Drawing.Point(128, 122)
        Me.txt_other_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_other_name.Name = "txt_other_name"
        Me.txt_other_name.Size = New System.Drawing.Size(355, 32)
        Me.txt_other_name.TabIndex = 4
        Me.txt_other_name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_other_name.Value = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 127)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ar. Name"
        '
        'txt_item_name
        '
        Me.txt_item_name.Allow_Minus_Value = False
        Me.txt_item_name.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_item_name.Location = New System.Drawing.Point(128, 87)
        Me.txt_item_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_item_name.Name = "txt_item_name"
        Me.txt_item_name.Size = New System.Drawing.Size(355, 32)
        Me.txt_item_name.TabIndex = 2
        Me.txt_item_name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_item_name.Value = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 92)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "En. Name"
        '
        'lbl_on_hand
        '
        Me.lbl_on_hand.AutoSize = True
        Me.lbl_on_hand.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_on_hand.Location = New System.Drawing.Point(526, 363)
        Me.lbl_on_hand.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_on_hand.Name = "lbl_on_hand"
        Me.lbl_on_hand.Size = New System.Drawing.Size(106, 18)
        Me.lbl_on_hand.TabIndex = 24
        Me.lbl_on_hand.Text = "Stock On Hand"
        '
        'txt_on_hand
        '
        Me.txt_on_hand.Location = New System.Drawing.Point(636, 359)
        Me.txt_on_hand.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_on_hand.Name = "txt_on_hand"
        Me.txt_on_hand.Size = New System.Drawing.Size(60, 28)
        Me.txt_on_hand.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.light
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.btn_clear_record, Me.btn_update_record, Me.btn_delete_record, Me.btn_find_record, Me.ToolStripSeparator1, Me.btn_first_record, Me.btn_prvious, Me.btn_next, Me.btn_last, Me.ToolStripButton1, Me.ToolStripButton3, Me.btn_close, Me.ToolStripButton4, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1077, 70)
        Me.ToolStrip1.TabIndex = 10
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.light
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(2, 0, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(78, 68)
        Me.ToolStripLabel1.Text = "Menu"
        '
        'btn_clear_record
        '
        Me.btn_clear_record.AutoSize = False
        Me.btn_clear_record.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_clear_record.Image = My.Resources.Resources.icons8_broom_32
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
        Me.btn_update_record.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_update_record.Image = My.Resources.Resources.icons8_save_as_32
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
        Me.btn_delete_record.Image = My.Resources.Resources.icons8_delete_file_32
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
        Me.btn_find_record.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_find_record.Image = My.Resources.Resources.icons8_binoculars_32
        Me.btn_find_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_find_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_find_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_find_record.Name = "btn_find_record"
        Me.btn_find_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_find_record.Text = "&Find"
        Me.btn_find_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_find_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        'btn_first_record
        '
        Me.btn_first_record.AutoSize = False
        Me.btn_first_record.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_first_record.Image = My.Resources.Resources.icons8_first_32
        Me.btn_first_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_first_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_first_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_first_record.Name = "btn_first_record"
        Me.btn_first_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_first_record.Text = "First"
        Me.btn_first_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_first_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_prvious
        '
        Me.btn_prvious.AutoSize = False
        Me.btn_prvious.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_prvious.Image = My.Resources.Resources.icons8_previous_32
        Me.btn_prvious.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_prvious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_prvious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_prvious.Name = "btn_prvious"
        Me.btn_prvious.Size = New System.Drawing.Size(80, 60)
        Me.btn_prvious.Text = "Previous"
        Me.btn_prvious.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_prvious.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_next
        '
        Me.btn_next.AutoSize = False
        Me.btn_next.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_next.Image = My.Resources.Resources.icons8_next_32
        Me.btn_next.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_next.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_next.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(80, 60)
        Me.btn_next.Text = "Next"
        Me.btn_next.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_next.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_last
        '
        Me.btn_last.AutoSize = False
        Me.btn_last.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_last.Image = My.Resources.Resources.icons8_last_32
        Me.btn_last.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_last.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_last.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_last.Name = "btn_last"
        Me.btn_last.Size = New System.Drawing.Size(80, 60)
        Me.btn_last.Text = "Last"
        Me.btn_last.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_last.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton1.Image = My.Resources.Resources.icons8_import_32
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(80, 60)
        Me.ToolStripButton1.Text = "&Import"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.AutoSize = False
        Me.ToolStripButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton3.Image = My.Resources.Resources.icons8_purchase_order_48
        Me.ToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(80, 60)
        Me.ToolStripButton3.Text = "Export Menu"
        Me.ToolStripButton3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_close
        '
        Me.btn_close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_close.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_close.Image = My.Resources.Resources.icons8_cancel_48__3_
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_close.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(52, 67)
        Me.btn_close.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_close.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton4.Image = My.Resources.Resources.icons8_minimize_window_48
        Me.ToolStripButton4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton2.Image = My.Resources.Resources.icons8_keyboard_48
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'dg_printers
        '
        Me.dg_printers.AllowDrop = True
        Me.dg_printers.AllowUserToAddRows = False
        Me.dg_printers.AllowUserToDeleteRows = False
        Me.dg_printers.AllowUserToOrderColumns = True
        Me.dg_printers.AllowUserToResizeColumns = False
        Me.dg_printers.AllowUserToResizeRows = False
        Me.dg_printers.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_printers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_printers.ColumnHeadersVisible = False
        Me.dg_printers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_printers.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dg_printers.Location = New System.Drawing.Point(3, 21)
        Me.dg_printers.Margin = New System.Windows.Forms.Padding(4)
        Me.dg_printers.MultiSelect = False
        Me.dg_printers.Name = "dg_printers"
        Me.dg_printers.RowHeadersVisible = False
        Me.dg_printers.RowTemplate.Height = 35
        Me.dg_printers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg_printers.Size = New System.Drawing.Size(455, 283)
        Me.dg_printers.TabIndex = 2
        '
        'dg_price_list
        '
        Me.dg_price_list.AllowUserToOrderColumns = True
        Me.dg_price_list.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_price_list.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_price_list.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_price_list.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dg_price_list.Location = New System.Drawing.Point(3, 18)
        Me.dg_price_list.Margin = New System.Windows.Forms.Padding(4)
        Me.dg_price_list.Name = "dg_price_list"
        Me.dg_price_list.RowHeadersVisible = False
        Me.dg_price_list.RowTemplate.Height = 35
        Me.dg_price_list.Size = New System.Drawing.Size(491, 240)
        Me.dg_price_list.TabIndex = 3
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button8.Location = New System.Drawing.Point(3, 262)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(185, 42)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "Delete Price"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'chk_Saturday
        '
        Me.chk_Saturday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Saturday.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Saturday.Checked = True
        Me.chk_Saturday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Saturday.FlatAppearance.BorderSize = 2
        Me.chk_Saturday.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightGreen
        Me.chk_Saturday.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chk_Saturday.Location = New System.Drawing.Point(4, 4)
        Me.chk_Saturday.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Saturday.Name = "chk_Saturday"
        Me.chk_Saturday.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chk_Saturday.Size = New System.Drawing.Size(140, 35)
        Me.chk_Saturday.TabIndex = 6
        Me.chk_Saturday.Text = "Saturday"
        Me.chk_Saturday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_Saturday.UseVisualStyleBackColor = False
        '
        'chk_sunday
        '
        Me.chk_sunday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_sunday.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_sunday.Checked = True
        Me.chk_sunday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_sunday.FlatAppearance.BorderSize = 2
        Me.chk_sunday.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightGreen
        Me.chk_sunday.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chk_sunday.Location = New System.Drawing.Point(4, 39)
        Me.chk_sunday.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_sunday.Name = "chk_sunday"
        Me.chk_sunday.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chk_sunday.Size = New System.Drawing.Size(140, 35)
        Me.chk_sunday.TabIndex = 5
        Me.chk_sunday.Text = "Sunday"
        Me.chk_sunday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_sunday.UseVisualStyleBackColor = False
        '
        'chk_monday
        '
        Me.chk_monday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_monday.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_monday.Checked = True
        Me.chk_monday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_monday.FlatAppearance.BorderSize = 2
        Me.chk_monday.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightGreen
        Me.chk_monday.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chk_monday.Location = New System.Drawing.Point(4, 74)
        Me.chk_monday.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_monday.Name = "chk_monday"
        Me.chk_monday.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chk_monday.Size = New System.Drawing.Size(140, 35)
        Me.chk_monday.TabIndex = 4
        Me.chk_monday.Text = "Monday"
        Me.chk_monday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_monday.UseVisualStyleBackColor = False
        '
        'chk_Tuesday
        '
        Me.chk_Tuesday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Tuesday.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Tuesday.Checked = True
        Me.chk_Tuesday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Tuesday.FlatAppearance.BorderSize = 2
        Me.chk_Tuesday.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightGreen
        Me.chk_Tuesday.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chk_Tuesday.Location = New System.Drawing.Point(4, 109)
        Me.chk_Tuesday.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Tuesday.Name = "chk_Tuesday"
        Me.chk_Tuesday.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chk_Tuesday.Size = New System.Drawing.Size(140, 35)
        Me.chk_Tuesday.TabIndex = 3
        Me.chk_Tuesday.Text = "Tuesday"
        Me.chk_Tuesday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_Tuesday.UseVisualStyleBackColor = False
        '
        'chk_Wednesday
        '
        Me.chk_Wednesday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Wednesday.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Wednesday.Checked = True
        Me.chk_Wednesday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Wednesday.FlatAppearance.BorderSize = 2
        Me.chk_Wednesday.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightGreen
        Me.chk_Wednesday.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chk_Wednesday.Location = New System.Drawing.Point(4, 144)
        Me.chk_Wednesday.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Wednesday.Name = "chk_Wednesday"
        Me.chk_Wednesday.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chk_Wednesday.Size = New System.Drawing.Size(140, 35)
        Me.chk_Wednesday.TabIndex = 2
        Me.chk_Wednesday.Text = "Wednesday"
        Me.chk_Wednesday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_Wednesday.UseVisualStyleBackColor = False
        '
        'chk_Friday
        '
        Me.chk_Friday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Friday.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Friday.Checked = True
        Me.chk_Friday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Friday.FlatAppearance.BorderSize = 2
        Me.chk_Friday.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightGreen
        Me.chk_Friday.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chk_Friday.Location = New System.Drawing.Point(4, 214)
        Me.chk_Friday.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Friday.Name = "chk_Friday"
        Me.chk_Friday.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chk_Friday.Size = New System.Drawing.Size(140, 35)
        Me.chk_Friday.TabIndex = 0
        Me.chk_Friday.Text = "Friday"
        Me.chk_Friday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_Friday.UseVisualStyleBackColor = False
        '
        'chk_Thursday
        '
        Me.chk_Thursday.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_Thursday.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_Thursday.Checked = True
        Me.chk_Thursday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Thursday.FlatAppearance.BorderSize = 2
        Me.chk_Thursday.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightGreen
        Me.chk_Thursday.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chk_Thursday.Location = New System.Drawing.Point(4, 179)
        Me.chk_Thursday.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_Thursday.Name = "chk_Thursday"
        Me.chk_Thursday.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chk_Thursday.Size = New System.Drawing.Size(140, 35)
        Me.chk_Thursday.TabIndex = 1
        Me.chk_Thursday.Text = "Thursday"
        Me.chk_Thursday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_Thursday.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBox1.FlatAppearance.BorderSize = 2
        Me.CheckBox1.FlatAppearance.CheckedBackColor = System.Drawing.Color.LightGreen
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBox1.Location = New System.Drawing.Point(0, 0)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.CheckBox1.Size = New System.Drawing.Size(148, 31)
        Me.CheckBox1.TabIndex = 16
        Me.CheckBox1.Text = "All Days"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.pnl_days)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Location = New System.Drawing.Point(915, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(150, 282)
        Me.Panel1.TabIndex = 17
        '
        'pnl_days
        '
        Me.pnl_days.Controls.Add(Me.chk_Saturday)
        Me.pnl_days.Controls.Add(Me.chk_sunday)
        Me.pnl_days.Controls.Add(Me.chk_Thursday)
        Me.pnl_days.Controls.Add(Me.chk_monday)
        Me.pnl_days.Controls.Add(Me.chk_Friday)
        Me.pnl_days.Controls.Add(Me.chk_Tuesday)
        Me.pnl_days.Controls.Add(Me.chk_Wednesday)
        Me.pnl_days.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_days.Location = New System.Drawing.Point(0, 31)
        Me.pnl_days.Name = "pnl_days"
        Me.pnl_days.Size = New System.Drawing.Size(148, 249)
        Me.pnl_days.TabIndex = 86
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.pic_photo)
        Me.GroupBox3.Controls.Add(Me.btn_clear)
        Me.GroupBox3.Controls.Add(Me.btn_open_foto)
        Me.GroupBox3.Location = New System.Drawing.Point(512, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(302, 261)
        Me.GroupBox3.TabIndex = 85
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Photo"
        '
        'pic_photo
        '
        Me.pic_photo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic_photo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_photo.Location = New System.Drawing.Point(8, 21)
        Me.pic_photo.Name = "pic_photo"
        Me.pic_photo.Size = New System.Drawing.Size(288, 203)
        Me.pic_photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_photo.TabIndex = 0
        Me.pic_photo.TabStop = False
        '
        'btn_clear
        '
        Me.btn_clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_clear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_clear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_clear.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn_clear.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.ControlDark
        Me.btn_clear.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_clear.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDark
        Me.btn_clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_clear.Location = New System.Drawing.Point(6, 231)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(75, 26)
        Me.btn_clear.TabIndex = 27
        Me.btn_clear.Text = "Clear"
        Me.btn_clear.UseVisualStyleBackColor = True
        '
        'btn_open_foto
        '
        Me.btn_open_foto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_open_foto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_open_foto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_open_foto.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn_open_foto.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.ControlDark
        Me.btn_open_foto.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_open_foto.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDark
        Me.btn_open_foto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_open_foto.Location = New System.Drawing.Point(221, 231)
        Me.btn_open_foto.Name = "btn_open_foto"
        Me.btn_open_foto.Size = New System.Drawing.Size(75, 26)
        Me.btn_open_foto.TabIndex = 26
        Me.btn_open_foto.Text = "Browse"
        Me.btn_open_foto.UseVisualStyleBackColor = True
        '
        'grp_printers
        '
        Me.grp_printers.Controls.Add(Me.dg_printers)
        Me.grp_printers.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grp_printers.Location = New System.Drawing.Point(509, 414)
        Me.grp_printers.Name = "grp_printers"
        Me.grp_printers.Size = New System.Drawing.Size(461, 307)
        Me.grp_printers.TabIndex = 13
        Me.grp_printers.TabStop = False
        Me.grp_printers.Text = "Kitchen Printers"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.btn_generate_barcode)
        Me.GroupBox6.Controls.Add(Me.Button8)
        Me.GroupBox6.Controls.Add(Me.dg_price_list)
        Me.GroupBox6.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(8, 414)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(497, 307)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Item Price List"
        '
        'btn_generate_barcode
        '
        Me.btn_generate_barcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_generate_barcode.Image = My.Resources.Resources.barcodeimg
        Me.btn_generate_barcode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_generate_barcode.Location = New System.Drawing.Point(309, 262)
        Me.btn_generate_barcode.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_generate_barcode.Name = "btn_generate_barcode"
        Me.btn_generate_barcode.Size = New System.Drawing.Size(185, 42)
        Me.btn_generate_barcode.TabIndex = 4
        Me.btn_generate_barcode.Text = "Generate Barcode"
        Me.btn_generate_barcode.UseVisualStyleBackColor = True
        '
        'lbl_daily_market
        '
        Me.lbl_daily_market.AutoSize = True
        Me.lbl_daily_market.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_daily_market.Location = New System.Drawing.Point(526, 393)
        Me.lbl_daily_market.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_daily_market.Name = "lbl_daily_market"
        Me.lbl_daily_market.Size = New System.Drawing.Size(172, 18)
        Me.lbl_daily_market.TabIndex = 86
        Me.lbl_daily_market.Text = "Show In Daily Market List"
        '
        'chk_daily_market
        '
        Me.chk_daily_market.AutoSize = True
        Me.chk_daily_market.Location = New System.Drawing.Point(700, 393)
        Me.chk_daily_market.Name = "chk_daily_market"
        Me.chk_daily_market.Size = New System.Drawing.Size(18, 17)
        Me.chk_daily_market.TabIndex = 87
        Me.chk_daily_market.UseVisualStyleBackColor = True
        '
        'frm_items_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1077, 733)
        Me.Controls.Add(Me.chk_daily_market)
        Me.Controls.Add(Me.lbl_daily_market)
        Me.Controls.Add(Me.grp_printers)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_on_hand)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txt_on_hand)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frm_items_master"
        Me.Text = "Items Master"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dg_printers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg_price_list, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnl_days.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.pic_photo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_printers.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_active As System.Windows.Forms.CheckBox
    Friend WithEvents txt_other_name As MelriLio.STextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_item_name As MelriLio.STextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_clear_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_update_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_delete_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_find_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents dg_price_list As System.Windows.Forms.DataGridView
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_item_id As MelriLio.STextBox
    Friend WithEvents dg_printers As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_first_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_prvious As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_next As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_last As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_close As System.Windows.Forms.ToolStripButton
    Friend WithEvents txt_on_hand As System.Windows.Forms.TextBox
    Friend WithEvents chk_Saturday As System.Windows.Forms.CheckBox
    Friend WithEvents chk_sunday As System.Windows.Forms.CheckBox
    Friend WithEvents chk_monday As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Tuesday As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Wednesday As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Thursday As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Friday As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rd_vat_inclued As System.Windows.Forms.RadioButton
    Friend WithEvents rd_autovat As System.Windows.Forms.RadioButton
    Friend WithEvents rd_no_vat As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_category As Label
    Friend WithEvents btn_categories As Button
    Friend WithEvents cmb_categories As ComboBox
    Friend WithEvents lbl_on_hand As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents pic_photo As PictureBox
    Friend WithEvents btn_clear As Button
    Friend WithEvents btn_open_foto As Button
    Friend WithEvents OpenFileDialog3 As OpenFileDialog
    Friend WithEvents pnl_days As Panel
    Friend WithEvents grp_printers As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents lbl_combo As Label
    Friend WithEvents btn_combo As Button
    Friend WithEvents cmb_combo As ComboBox
    Friend WithEvents lbl_modifires As Label
    Friend WithEvents btn_modofires As Button
    Friend WithEvents cmb_modifires_template As ComboBox
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents lbl_daily_market As Label
    Friend WithEvents chk_daily_market As CheckBox
    Friend WithEvents btn_generate_barcode As Button
    Friend WithEvents lbl_tax_group As Label
    Friend WithEvents btn_edit_tax_group As Button
    Friend WithEvents cmb_tax_group As ComboBox
    Friend WithEvents ToolStripButton3 As ToolStripButton
End Class
