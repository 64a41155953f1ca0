<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pu_inv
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_find_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_post = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dg_po_details = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_upload_photo = New System.Windows.Forms.Button()
        Me.btn_edit_record = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_sub_add = New System.Windows.Forms.Button()
        Me.btn_sub_delete = New System.Windows.Forms.Button()
        Me.txt_total_qty = New MelriLio.STextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_total_buy_price = New MelriLio.STextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb_branch_master = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dt_doc_date = New System.Windows.Forms.DateTimePicker()
        Me.txt_doc_ref = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txt_description = New MelriLio.STextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbl_supp_type = New System.Windows.Forms.Label()
        Me.txt_rate = New MelriLio.STextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmb_currency = New System.Windows.Forms.ComboBox()
        Me.txt_supp_ref = New MelriLio.STextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmb_supplier = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btn_edit_payment = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btn_paycheque = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.dg_payment = New System.Windows.Forms.DataGridView()
        Me.txt_total_cash = New MelriLio.STextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_doc_discount = New MelriLio.STextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_balance = New MelriLio.STextBox()
        Me.txt_total_cheque = New MelriLio.STextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_po_details, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dg_payment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.toolstrip_background
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_clear_record, Me.btn_update_record, Me.btn_delete_record, Me.btn_find_record, Me.btn_post})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1003, 63)
        Me.ToolStrip1.TabIndex = 11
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
        Me.btn_delete_record.Text = "Cance&l"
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
        'btn_post
        '
        Me.btn_post.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.btn_post.Image = My.Resources.Resources.post_32
        Me.btn_post.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_post.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_post.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_post.Name = "btn_post"
        Me.btn_post.Size = New System.Drawing.Size(99, 60)
        Me.btn_post.Text = "Post To Account"
        Me.btn_post.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_post.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.dg_po_details)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 342)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(738, 242)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Document Details"
        '
        'dg_po_details
        '
        Me.dg_po_details.AllowUserToAddRows = False
        Me.dg_po_details.AllowUserToDeleteRows = False
        Me.dg_po_details.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_po_details.BackgroundColor = System.Drawing.Color.White
        Me.dg_po_details.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg_po_details.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_po_details.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg_po_details.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_po_details.Location = New System.Drawing.Point(3, 16)
        Me.dg_po_details.MultiSelect = False
        Me.dg_po_details.Name = "dg_po_details"
        Me.dg_po_details.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg_po_details.Size = New System.Drawing.Size(732, 189)
        Me.dg_po_details.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_upload_photo)
        Me.Panel1.Controls.Add(Me.btn_edit_record)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btn_sub_add)
        Me.Panel1.Controls.Add(Me.btn_sub_delete)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 205)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(732, 34)
        Me.Panel1.TabIndex = 1
        '
        'btn_upload_photo
        '
        Me.btn_upload_photo.Image = My.Resources.Resources.load_document16
        Me.btn_upload_photo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_upload_photo.Location = New System.Drawing.Point(424, 4)
        Me.btn_upload_photo.Name = "btn_upload_photo"
        Me.btn_upload_photo.Size = New System.Drawing.Size(126, 26)
        Me.btn_upload_photo.TabIndex = 6
        Me.btn_upload_photo.Text = "Upload Photo"
        Me.btn_upload_photo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_upload_photo.UseVisualStyleBackColor = True
        '
        'btn_edit_record
        '
        Me.btn_edit_record.Image = My.Resources.Resources.edit
        Me.btn_edit_record.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_edit_record.Location = New System.Drawing.Point(292, 4)
        Me.btn_edit_record.Name = "btn_edit_record"
        Me.btn_edit_record.Size = New System.Drawing.Size(126, 26)
        Me.btn_edit_record.TabIndex = 5
        Me.btn_edit_record.Text = "Edit Record"
        Me.btn_edit_record.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_edit_record.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Image = My.Resources.Resources.add
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(136, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 26)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "&From Purchase Request"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btn_sub_add
        '
        Me.btn_sub_add.Image = My.Resources.Resources.add
        Me.btn_sub_add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_add.Location = New System.Drawing.Point(4, 4)
        Me.btn_sub_add.Name = "btn_sub_add"
        Me.btn_sub_add.Size = New System.Drawing.Size(126, 26)
        Me.btn_sub_add.TabIndex = 3
        Me.btn_sub_add.Text = "&Add Item"
        Me.btn_sub_add.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_add.UseVisualStyleBackColor = True
        '
        'btn_sub_delete
        '
        Me.btn_sub_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_sub_delete.Image = My.Resources.Resources.delete
        Me.btn_sub_delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_delete.Location = New System.Drawing.Point(599, 4)
        Me.btn_sub_delete.Name = "btn_sub_delete"
        Me.btn_sub_delete.Size = New System.Drawing.Size(126, 26)
        Me.btn_sub_delete.TabIndex = 1
        Me.btn_sub_delete.Text = "&Remove Item"
        Me.btn_sub_delete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_delete.UseVisualStyleBackColor = True
        '
        'txt_total_qty
        '
        Me.txt_total_qty.Allow_Minus_Value = False
        Me.txt_total_qty.Location = New System.Drawing.Point(100, 19)
        Me.txt_total_qty.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_total_qty.Name = "txt_total_qty"
        Me.txt_total_qty.ReadOnly = True
        Me.txt_total_qty.Size = New System.Drawing.Size(123, 20)
        Me.txt_total_qty.TabIndex = 3
        Me.txt_total_qty.Text = "0"
        Me.txt_total_qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_total_qty.Value = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Sum. Qty"
        '
        'txt_total_buy_price
        '
        Me.txt_total_buy_price.Allow_Minus_Value = False
        Me.txt_total_buy_price.Location = New System.Drawing.Point(100, 45)
        Me.txt_total_buy_price.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_total_buy_price.Name = "txt_total_buy_price"
        Me.txt_total_buy_price.ReadOnly = True
        Me.txt_total_buy_price.Size = New System.Drawing.Size(123, 20)
        Me.txt_total_buy_price.TabIndex = 1
        Me.txt_total_buy_price.Text = "0"
        Me.txt_total_buy_price.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_total_buy_price.Value = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Total Buy Price"
        '
        'cmb_branch_master
        '
        Me.cmb_branch_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_branch_master.FormattingEnabled = True
        Me.cmb_branch_master.Location = New System.Drawing.Point(123, 76)
        Me.cmb_branch_master.Name = "cmb_branch_master"
        Me.cmb_branch_master.Size = New System.Drawing.Size(167, 21)
        Me.cmb_branch_master.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Branch"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Description"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(363, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Doc. Date"
        '
        'dt_doc_date
        '
        Me.dt_doc_date.Location = New System.Drawing.Point(440, 23)
        Me.dt_doc_date.Name = "dt_doc_date"
        Me.dt_doc_date.Size = New System.Drawing.Size(274, 20)
        Me.dt_doc_date.TabIndex = 2
        '
        'txt_doc_ref
        '
        Me.txt_doc_ref.Location = New System.Drawing.Point(123, 23)
        Me.txt_doc_ref.Name = "txt_doc_ref"
        Me.txt_doc_ref.ReadOnly = True
        Me.txt_doc_ref.Size = New System.Drawing.Size(167, 20)
        Me.txt_doc_ref.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Doc. Ref."
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 75)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(738, 261)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txt_description)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.lbl_supp_type)
        Me.TabPage1.Controls.Add(Me.txt_rate)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.cmb_currency)
        Me.TabPage1.Controls.Add(Me.txt_supp_ref)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.cmb_supplier)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.cmb_branch_master)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txt_doc_ref)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.dt_doc_date)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(730, 235)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Document Header"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txt_description
        '
        Me.txt_description.Location = New System.Drawing.Point(123, 165)
        Me.txt_description.Multiline = True
        Me.txt_description.Name = "txt_description"
        Me.txt_description.Size = New System.Drawing.Size(591, 52)
        Me.txt_description.TabIndex = 29
        Me.txt_description.Value = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(363, 81)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Supplier Type"
        '
        'lbl_supp_type
        '
        Me.lbl_supp_type.AutoSize = True
        Me.lbl_supp_type.Location = New System.Drawing.Point(462, 81)
        Me.lbl_supp_type.Name = "lbl_supp_type"
        Me.lbl_supp_type.Size = New System.Drawing.Size(32, 13)
        Me.lbl_supp_type.TabIndex = 27
        Me.lbl_supp_type.Text = "None"
        '
        'txt_rate
        '
        Me.txt_rate.Allow_Minus_Value = False
        Me.txt_rate.Location = New System.Drawing.Point(123, 137)
        Me.txt_rate.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_rate.Name = "txt_rate"
        Me.txt_rate.Size = New System.Drawing.Size(167, 20)
        Me.txt_rate.TabIndex = 26
        Me.txt_rate.Text = "0"
        Me.txt_rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_rate.Value = "0"
        '
        'Button7
        '
        Me.Button7.Image = My.Resources.Resources.add
        Me.Button7.Location = New System.Drawing.Point(291, 104)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(27, 24)
        Me.Button7.TabIndex = 24
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 141)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Currency Rate"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 110)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Currency"
        '
        'cmb_currency
        '
        Me.cmb_currency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_currency.FormattingEnabled = True
        Me.cmb_currency.Location = New System.Drawing.Point(123, 106)
        Me.cmb_currency.Name = "cmb_currency"
        Me.cmb_currency.Size = New System.Drawing.Size(167, 21)
        Me.cmb_currency.TabIndex = 23
        '
        'txt_supp_ref
        '
        Me.txt_supp_ref.Location = New System.Drawing.Point(123, 49)
        Me.txt_supp_ref.Name = "txt_supp_ref"
        Me.txt_supp_ref.Size = New System.Drawing.Size(167, 20)
        Me.txt_supp_ref.TabIndex = 21
        Me.txt_supp_ref.Value = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Supplier Ref."
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.find16
        Me.Button3.Location = New System.Drawing.Point(688, 47)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(26, 24)
        Me.Button3.TabIndex = 19
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.add
        Me.Button2.Location = New System.Drawing.Point(663, 47)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 24)
        Me.Button2.TabIndex = 18
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmb_supplier
        '
        Me.cmb_supplier.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmb_supplier.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_supplier.FormattingEnabled = True
        Me.cmb_supplier.Location = New System.Drawing.Point(440, 49)
        Me.cmb_supplier.Name = "cmb_supplier"
        Me.cmb_supplier.Size = New System.Drawing.Size(221, 21)
        Me.cmb_supplier.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(363, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Supplier"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btn_edit_payment)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.btn_paycheque)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.dg_payment)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(730, 235)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Payment"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btn_edit_payment
        '
        Me.btn_edit_payment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_edit_payment.Image = My.Resources.Resources.edit
        Me.btn_edit_payment.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_edit_payment.Location = New System.Drawing.Point(287, 202)
        Me.btn_edit_payment.Name = "btn_edit_payment"
        Me.btn_edit_payment.Size = New System.Drawing.Size(126, 26)
        Me.btn_edit_payment.TabIndex = 7
        Me.btn_edit_payment.Text = "Edit Record"
        Me.btn_edit_payment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_edit_payment.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Image = My.Resources.Resources.delete
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(598, 202)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(126, 26)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "Remove Record"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.UseVisualStyleBackColor = True
        '
        'btn_paycheque
        '
        Me.btn_paycheque.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_paycheque.Image = My.Resources.Resources.add
        Me.btn_paycheque.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_paycheque.Location = New System.Drawing.Point(140, 202)
        Me.btn_paycheque.Name = "btn_paycheque"
        Me.btn_paycheque.Size = New System.Drawing.Size(126, 26)
        Me.btn_paycheque.TabIndex = 5
        Me.btn_paycheque.Text = "Pay Cheque"
        Me.btn_paycheque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_paycheque.UseVisualStyleBackColor = True
        Me.btn_paycheque.Visible = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Image = My.Resources.Resources.add
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(8, 202)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(126, 26)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Pay Cash"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'dg_payment
        '
        Me.dg_payment.AllowUserToAddRows = False
        Me.dg_payment.AllowUserToDeleteRows = False
        Me.dg_payment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_payment.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_payment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_payment.Location = New System.Drawing.Point(8, 10)
        Me.dg_payment.Name = "dg_payment"
        Me.dg_payment.ReadOnly = True
        Me.dg_payment.Size = New System.Drawing.Size(716, 186)
        Me.dg_payment.TabIndex = 0
        '
        'txt_total_cash
        '
        Me.txt_total_cash.Allow_Minus_Value = False
        Me.txt_total_cash.Location = New System.Drawing.Point(100, 71)
        Me.txt_total_cash.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_total_cash.Name = "txt_total_cash"
        Me.txt_total_cash.ReadOnly = True
        Me.txt_total_cash.Size = New System.Drawing.Size(123, 20)
        Me.txt_total_cash.TabIndex = 7
        Me.txt_total_cash.Text = "0"
        Me.txt_total_cash.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_total_cash.Value = "0"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txt_doc_discount)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txt_total_qty)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_balance)
        Me.GroupBox1.Controls.Add(Me.txt_total_cheque)
        Me.GroupBox1.Controls.Add(Me.txt_total_buy_price)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt_total_cash)
        Me.GroupBox1.Location = New System.Drawing.Point(757, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(234, 498)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Total Payment"
        '
        'txt_doc_discount
        '
        Me.txt_doc_discount.Allow_Minus_Value = False
        Me.txt_doc_discount.Location = New System.Drawing.Point(100, 124)
        Me.txt_doc_discount.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_doc_discount.Name = "txt_doc_discount"
        Me.txt_doc_discount.Size = New System.Drawing.Size(123, 20)
        Me.txt_doc_discount.TabIndex = 28
        Me.txt_doc_discount.Text = "0"
        Me.txt_doc_discount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_doc_discount.Value = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Discount"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(15, 157)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(207, 4)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 171)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Balance Due"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Total Cheque"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Total Cash"
        '
        'txt_balance
        '
        Me.txt_balance.Allow_Minus_Value = False
        Me.txt_balance.Location = New System.Drawing.Point(100, 167)
        Me.txt_balance.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_balance.Name = "txt_balance"
        Me.txt_balance.ReadOnly = True
        Me.txt_balance.Size = New System.Drawing.Size(123, 20)
        Me.txt_balance.TabIndex = 9
        Me.txt_balance.Text = "0"
        Me.txt_balance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_balance.Value = "0"
        '
        'txt_total_cheque
        '
        Me.txt_total_cheque.Allow_Minus_Value = False
        Me.txt_total_cheque.Location = New System.Drawing.Point(100, 98)
        Me.txt_total_cheque.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_total_cheque.Name = "txt_total_cheque"
        Me.txt_total_cheque.ReadOnly = True
        Me.txt_total_cheque.Size = New System.Drawing.Size(123, 20)
        Me.txt_total_cheque.TabIndex = 8
        Me.txt_total_cheque.Text = "0"
        Me.txt_total_cheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_total_cheque.Value = "0"
        '
        'frm_pu_inv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1003, 593)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frm_pu_inv"
        Me.Text = "Purchase Invoice (PINV)"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg_po_details, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dg_payment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_clear_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_update_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_delete_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_find_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_sub_add As System.Windows.Forms.Button
    Friend WithEvents btn_sub_delete As System.Windows.Forms.Button
    Friend WithEvents dg_po_details As System.Windows.Forms.DataGridView
    Friend WithEvents txt_doc_ref As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents dt_doc_date As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmb_branch_master As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_total_buy_price As STextBox
    Friend WithEvents txt_total_qty As STextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents cmb_supplier As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Button6 As Button
    Friend WithEvents btn_paycheque As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents dg_payment As DataGridView
    Friend WithEvents txt_total_cash As STextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txt_balance As STextBox
    Friend WithEvents txt_total_cheque As STextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txt_supp_ref As STextBox
    Friend WithEvents btn_edit_payment As Button
    Friend WithEvents txt_rate As STextBox
    Friend WithEvents Button7 As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents cmb_currency As ComboBox
    Friend WithEvents btn_post As ToolStripButton
    Friend WithEvents Label15 As Label
    Friend WithEvents lbl_supp_type As Label
    Friend WithEvents txt_description As STextBox
    Friend WithEvents btn_edit_record As System.Windows.Forms.Button
    Friend WithEvents btn_upload_photo As System.Windows.Forms.Button
    Friend WithEvents txt_doc_discount As STextBox
    Friend WithEvents Label14 As Label
End Class
