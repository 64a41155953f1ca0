<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_item_master_recipe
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_factor = New MelriLio.STextBox()
        Me.cmb_barcode = New System.Windows.Forms.ComboBox()
        Me.txt_item_name = New MelriLio.STextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_units_master = New System.Windows.Forms.ComboBox()
        Me.chk_active = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_item_code = New MelriLio.STextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_find_record = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_sub_edit = New System.Windows.Forms.Button()
        Me.btn_sub_add = New System.Windows.Forms.Button()
        Me.btn_sub_delete = New System.Windows.Forms.Button()
        Me.dg_recipe_list = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txt_cost = New MelriLio.STextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_item_count = New MelriLio.STextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_net_price = New MelriLio.STextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_sales_price = New MelriLio.STextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dg_recipe_list, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt_factor)
        Me.GroupBox1.Controls.Add(Me.cmb_barcode)
        Me.GroupBox1.Controls.Add(Me.txt_item_name)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmb_units_master)
        Me.GroupBox1.Controls.Add(Me.chk_active)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_item_code)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 73)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(795, 114)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Main Item Details"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(544, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Factor"
        '
        'txt_factor
        '
        Me.txt_factor.Location = New System.Drawing.Point(677, 19)
        Me.txt_factor.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_factor.Name = "txt_factor"
        Me.txt_factor.ReadOnly = True
        Me.txt_factor.Size = New System.Drawing.Size(108, 20)
        Me.txt_factor.TabIndex = 14
        Me.txt_factor.Text = "1"
        Me.txt_factor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_factor.Value = "1"
        '
        'cmb_barcode
        '
        Me.cmb_barcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_barcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_barcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_barcode.FormattingEnabled = True
        Me.cmb_barcode.Location = New System.Drawing.Point(157, 77)
        Me.cmb_barcode.Name = "cmb_barcode"
        Me.cmb_barcode.Size = New System.Drawing.Size(117, 21)
        Me.cmb_barcode.TabIndex = 13
        '
        'txt_item_name
        '
        Me.txt_item_name.Location = New System.Drawing.Point(157, 22)
        Me.txt_item_name.Name = "txt_item_name"
        Me.txt_item_name.ReadOnly = True
        Me.txt_item_name.Size = New System.Drawing.Size(305, 20)
        Me.txt_item_name.TabIndex = 12
        Me.txt_item_name.Value = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Item Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(544, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Measurement Unit"
        '
        'cmb_units_master
        '
        Me.cmb_units_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_units_master.Enabled = False
        Me.cmb_units_master.FormattingEnabled = True
        Me.cmb_units_master.Location = New System.Drawing.Point(668, 77)
        Me.cmb_units_master.Name = "cmb_units_master"
        Me.cmb_units_master.Size = New System.Drawing.Size(117, 21)
        Me.cmb_units_master.TabIndex = 8
        '
        'chk_active
        '
        Me.chk_active.AutoSize = True
        Me.chk_active.Enabled = False
        Me.chk_active.Location = New System.Drawing.Point(677, 49)
        Me.chk_active.Name = "chk_active"
        Me.chk_active.Size = New System.Drawing.Size(56, 17)
        Me.chk_active.TabIndex = 7
        Me.chk_active.Text = "Active"
        Me.chk_active.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Barcode"
        '
        'txt_item_code
        '
        Me.txt_item_code.Location = New System.Drawing.Point(157, 51)
        Me.txt_item_code.Name = "txt_item_code"
        Me.txt_item_code.ReadOnly = True
        Me.txt_item_code.Size = New System.Drawing.Size(305, 20)
        Me.txt_item_code.TabIndex = 2
        Me.txt_item_code.Value = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Item Code"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.toolstrip_background
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_clear_record, Me.btn_update_record, Me.btn_delete_record, Me.btn_find_record, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(820, 63)
        Me.ToolStrip1.TabIndex = 10
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_clear_record
        '
        Me.btn_clear_record.AutoSize = False
        Me.btn_clear_record.Image = My.Resources.Resources.clear_copmonents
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
        Me.btn_delete_record.Image = My.Resources.Resources.delete_record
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
        Me.btn_find_record.Image = My.Resources.Resources.find_record
        Me.btn_find_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_find_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_find_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_find_record.Name = "btn_find_record"
        Me.btn_find_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_find_record.Text = "&Find"
        Me.btn_find_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_find_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Image = My.Resources.Resources.print32
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(80, 60)
        Me.ToolStripButton1.Text = "Report"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btn_sub_edit)
        Me.Panel1.Controls.Add(Me.btn_sub_add)
        Me.Panel1.Controls.Add(Me.btn_sub_delete)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 332)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(796, 32)
        Me.Panel1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.load_document16
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(343, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 26)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Copy From Other"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btn_sub_edit
        '
        Me.btn_sub_edit.Image = My.Resources.Resources.edit
        Me.btn_sub_edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_edit.Location = New System.Drawing.Point(138, 3)
        Me.btn_sub_edit.Name = "btn_sub_edit"
        Me.btn_sub_edit.Size = New System.Drawing.Size(117, 26)
        Me.btn_sub_edit.TabIndex = 4
        Me.btn_sub_edit.Text = "Edit Recipe"
        Me.btn_sub_edit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_edit.UseVisualStyleBackColor = True
        '
        'btn_sub_add
        '
        Me.btn_sub_add.Image = My.Resources.Resources.add
        Me.btn_sub_add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_add.Location = New System.Drawing.Point(3, 3)
        Me.btn_sub_add.Name = "btn_sub_add"
        Me.btn_sub_add.Size = New System.Drawing.Size(117, 26)
        Me.btn_sub_add.TabIndex = 3
        Me.btn_sub_add.Text = "Add Recipe"
        Me.btn_sub_add.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_add.UseVisualStyleBackColor = True
        '
        'btn_sub_delete
        '
        Me.btn_sub_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_sub_delete.Image = My.Resources.Resources.delete
        Me.btn_sub_delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_delete.Location = New System.Drawing.Point(678, 3)
        Me.btn_sub_delete.Name = "btn_sub_delete"
        Me.btn_sub_delete.Size = New System.Drawing.Size(117, 26)
        Me.btn_sub_delete.TabIndex = 1
        Me.btn_sub_delete.Text = "Remove Recipe"
        Me.btn_sub_delete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_delete.UseVisualStyleBackColor = True
        '
        'dg_recipe_list
        '
        Me.dg_recipe_list.AllowUserToAddRows = False
        Me.dg_recipe_list.AllowUserToDeleteRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.dg_recipe_list.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.dg_recipe_list.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_recipe_list.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_recipe_list.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_recipe_list.DefaultCellStyle = DataGridViewCellStyle20
        Me.dg_recipe_list.Location = New System.Drawing.Point(11, 19)
        Me.dg_recipe_list.Name = "dg_recipe_list"
        Me.dg_recipe_list.RowTemplate.Height = 25
        Me.dg_recipe_list.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg_recipe_list.Size = New System.Drawing.Size(781, 304)
        Me.dg_recipe_list.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.dg_recipe_list)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 193)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(802, 399)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Item Recipe List"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txt_cost)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txt_item_count)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txt_net_price)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txt_sales_price)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 364)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(796, 32)
        Me.Panel2.TabIndex = 3
        '
        'txt_cost
        '
        Me.txt_cost.Location = New System.Drawing.Point(684, 7)
        Me.txt_cost.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_cost.Name = "txt_cost"
        Me.txt_cost.ReadOnly = True
        Me.txt_cost.Size = New System.Drawing.Size(101, 20)
        Me.txt_cost.TabIndex = 5
        Me.txt_cost.Text = "0"
        Me.txt_cost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_cost.Value = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(612, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Total Cost"
        '
        'txt_item_count
        '
        Me.txt_item_count.Location = New System.Drawing.Point(87, 7)
        Me.txt_item_count.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_item_count.Name = "txt_item_count"
        Me.txt_item_count.ReadOnly = True
        Me.txt_item_count.Size = New System.Drawing.Size(101, 20)
        Me.txt_item_count.TabIndex = 7
        Me.txt_item_count.Text = "0"
        Me.txt_item_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_item_count.Value = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Item Count"
        '
        'txt_net_price
        '
        Me.txt_net_price.Location = New System.Drawing.Point(488, 7)
        Me.txt_net_price.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_net_price.Name = "txt_net_price"
        Me.txt_net_price.ReadOnly = True
        Me.txt_net_price.Size = New System.Drawing.Size(101, 20)
        Me.txt_net_price.TabIndex = 3
        Me.txt_net_price.Text = "0"
        Me.txt_net_price.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_net_price.Value = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(420, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Net Price"
        '
        'txt_sales_price
        '
        Me.txt_sales_price.Location = New System.Drawing.Point(288, 7)
        Me.txt_sales_price.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_sales_price.Name = "txt_sales_price"
        Me.txt_sales_price.ReadOnly = True
        Me.txt_sales_price.Size = New System.Drawing.Size(101, 20)
        Me.txt_sales_price.TabIndex = 1
        Me.txt_sales_price.Text = "0"
        Me.txt_sales_price.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_sales_price.Value = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(214, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Sales Price"
        '
        'frm_item_master_recipe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 601)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frm_item_master_recipe"
        Me.Text = "Item Recipe"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dg_recipe_list, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_active As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_item_code As MelriLio.STextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_clear_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_update_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_delete_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_find_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_units_master As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dg_recipe_list As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_sub_add As System.Windows.Forms.Button
    Friend WithEvents btn_sub_delete As System.Windows.Forms.Button
    Friend WithEvents txt_item_name As MelriLio.STextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_barcode As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_factor As MelriLio.STextBox
    Friend WithEvents txt_cost As MelriLio.STextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_net_price As MelriLio.STextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_sales_price As MelriLio.STextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_item_count As MelriLio.STextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btn_sub_edit As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
