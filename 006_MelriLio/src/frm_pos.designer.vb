Partial Class frm_pos
    Inherits myform

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_pos))
        Me.dg_order_details = New System.Windows.Forms.DataGridView()
        Me.img_items = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_delete_item = New System.Windows.Forms.Button()
        Me.btn_add_qty = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_vat = New System.Windows.Forms.Button()
        Me.lbl_vat = New System.Windows.Forms.Label()
        Me.btn_price = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btn_service_charge = New System.Windows.Forms.Button()
        Me.btn_qty = New System.Windows.Forms.Button()
        Me.txt_total_bill = New System.Windows.Forms.Label()
        Me.btn_discount = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnl_comment = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_comment = New System.Windows.Forms.Label()
        Me.pnl_alias = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_alias = New System.Windows.Forms.Label()
        Me.pnl_customer = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbl_customer = New System.Windows.Forms.Label()
        Me.pnl_waiter = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl_waiter_name = New System.Windows.Forms.Label()
        Me.pnl_dine_in = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbl_table_no = New System.Windows.Forms.Label()
        Me.btn_job_order_mode = New System.Windows.Forms.Button()
        Me.pnl_item_goups = New System.Windows.Forms.Panel()
        Me.Usr_menu1 = New MelriLio.usr_menu()
        Me.Usr_menu_groups = New MelriLio.usr_menu()
        Me.Usr_selected_item_modifier1 = New MelriLio.usr_selected_item_modifier()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btn_line_discount = New System.Windows.Forms.Button()
        Me.txt_barcode = New System.Windows.Forms.TextBox()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnl_header = New System.Windows.Forms.Panel()
        Me.lbl_caller_id_status = New System.Windows.Forms.Label()
        Me.btn_desktop = New System.Windows.Forms.Button()
        Me.lbl_shift_info = New System.Windows.Forms.Label()
        Me.Usr_functions1 = New MelriLio.usr_functions()
        CType(Me.dg_order_details, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.pnl_comment.SuspendLayout()
        Me.pnl_alias.SuspendLayout()
        Me.pnl_customer.SuspendLayout()
        Me.pnl_waiter.SuspendLayout()
        Me.pnl_dine_in.SuspendLayout()
        Me.pnl_item_goups.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.pnl_header.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg_order_details
        '
        Me.dg_order_details.AllowUserToAddRows = False
        Me.dg_order_details.AllowUserToDeleteRows = False
        Me.dg_order_details.AllowUserToOrderColumns = True
        Me.dg_order_details.AllowUserToResizeColumns = False
        Me.dg_order_details.AllowUserToResizeRows = False
        Me.dg_order_details.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg_order_details.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_order_details.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dg_order_details.BackgroundColor = System.Drawing.Color.White
        Me.dg_order_details.ColumnHeadersHeight = 22
        Me.dg_order_details.Location = New System.Drawing.Point(3, 63)
        Me.dg_order_details.MultiSelect = False
        Me.dg_order_details.Name = "dg_order_details"
        Me.dg_order_details.ReadOnly = True
        Me.dg_order_details.RowHeadersVisible = False
        Me.dg_order_details.RowTemplate.Height = 40
        Me.dg_order_details.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg_order_details.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_order_details.Size = New System.Drawing.Size(324, 379)
        Me.dg_order_details.TabIndex = 4
        '
        'img_items
        '
        Me.img_items.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.img_items.ImageSize = New System.Drawing.Size(56, 56)
        Me.img_items.TransparentColor = System.Drawing.Color.Transparent
        '
        'btn_delete_item
        '
        Me.btn_delete_item.BackgroundImage = CType(resources.GetObject("btn_delete_item.BackgroundImage"), System.Drawing.Image)
        Me.btn_delete_item.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_delete_item.FlatAppearance.BorderSize = 0
        Me.btn_delete_item.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_delete_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_delete_item.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_delete_item.Image = My.Resources.Resources.delete32
        Me.btn_delete_item.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_delete_item.Location = New System.Drawing.Point(3, 141)
        Me.btn_delete_item.Name = "btn_delete_item"
        Me.btn_delete_item.Size = New System.Drawing.Size(55, 63)
        Me.btn_delete_item.TabIndex = 0
        Me.btn_delete_item.Text = "Remove"
        Me.btn_delete_item.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_delete_item.UseVisualStyleBackColor = False
        '
        'btn_add_qty
        '
        Me.btn_add_qty.BackgroundImage = CType(resources.GetObject("btn_add_qty.BackgroundImage"), System.Drawing.Image)
        Me.btn_add_qty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_add_qty.FlatAppearance.BorderSize = 0
        Me.btn_add_qty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add_qty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_add_qty.Image = My.Resources.Resources.addmore
        Me.btn_add_qty.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_add_qty.Location = New System.Drawing.Point(3, 3)
        Me.btn_add_qty.Name = "btn_add_qty"
        Me.btn_add_qty.Size = New System.Drawing.Size(55, 63)
        Me.btn_add_qty.TabIndex = 1
        Me.btn_add_qty.Text = "More"
        Me.btn_add_qty.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_add_qty.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.Location = New System.Drawing.Point(3, 72)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(55, 63)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Less"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btn_exit
        '
        Me.btn_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_exit.BackColor = System.Drawing.Color.Transparent
        Me.btn_exit.BackgroundImage = My.Resources.Resources.icons8_cancel_48__3_
        Me.btn_exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_exit.FlatAppearance.BorderSize = 0
        Me.btn_exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_exit.ForeColor = System.Drawing.Color.Black
        Me.btn_exit.Location = New System.Drawing.Point(955, 5)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(51, 51)
        Me.btn_exit.TabIndex = 11
        Me.btn_exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_exit.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(14, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Qty \ Price"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(19, 320)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 24)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Discount"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(14, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 24)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Total Bill"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BackgroundImage = My.Resources.res_patterns.noisy
        Me.Panel1.Controls.Add(Me.btn_vat)
        Me.Panel1.Controls.Add(Me.lbl_vat)
        Me.Panel1.Controls.Add(Me.btn_price)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btn_service_charge)
        Me.Panel1.Controls.Add(Me.btn_qty)
        Me.Panel1.Controls.Add(Me.txt_total_bill)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 484)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(388, 187)
        Me.Panel1.TabIndex = 12
        '
        'btn_vat
        '
        Me.btn_vat.BackColor = System.Drawing.Color.Transparent
        Me.btn_vat.BackgroundImage = CType(resources.GetObject("btn_vat.BackgroundImage"), System.Drawing.Image)
        Me.btn_vat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_vat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_vat.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_vat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btn_vat.Location = New System.Drawing.Point(153, 94)
        Me.btn_vat.Name = "btn_vat"
        Me.btn_vat.Size = New System.Drawing.Size(219, 29)
        Me.btn_vat.TabIndex = 23
        Me.btn_vat.Text = "0.000"
        Me.btn_vat.UseVisualStyleBackColor = False
        '
        'lbl_vat
        '
        Me.lbl_vat.AutoSize = True
        Me.lbl_vat.BackColor = System.Drawing.Color.Transparent
        Me.lbl_vat.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_vat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_vat.Location = New System.Drawing.Point(14, 99)
        Me.lbl_vat.Name = "lbl_vat"
        Me.lbl_vat.Size = New System.Drawing.Size(46, 24)
        Me.lbl_vat.TabIndex = 22
        Me.lbl_vat.Text = "VAT"
        '
        'btn_price
        '
        Me.btn_price.BackColor = System.Drawing.Color.Transparent
        Me.btn_price.BackgroundImage = CType(resources.GetObject("btn_price.BackgroundImage"), System.Drawing.Image)
        Me.btn_price.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_price.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_price.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_price.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btn_price.Location = New System.Drawing.Point(264, 6)
        Me.btn_price.Name = "btn_price"
        Me.btn_price.Size = New System.Drawing.Size(108, 40)
        Me.btn_price.TabIndex = 21
        Me.btn_price.Text = "0.000"
        Me.btn_price.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(14, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 24)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Service Charge"
        '
        'btn_service_charge
        '
        Me.btn_service_charge.BackColor = System.Drawing.Color.Transparent
        Me.btn_service_charge.BackgroundImage = CType(resources.GetObject("btn_service_charge.BackgroundImage"), System.Drawing.Image)
        Me.btn_service_charge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_service_charge.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_service_charge.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_service_charge.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btn_service_charge.Location = New System.Drawing.Point(153, 50)
        Me.btn_service_charge.Name = "btn_service_charge"
        Me.btn_service_charge.Size = New System.Drawing.Size(219, 40)
        Me.btn_service_charge.TabIndex = 19
        Me.btn_service_charge.Text = "0.000"
        Me.btn_service_charge.UseVisualStyleBackColor = False
        '
        'btn_qty
        '
        Me.btn_qty.BackColor = System.Drawing.Color.Transparent
        Me.btn_qty.BackgroundImage = CType(resources.GetObject("btn_qty.BackgroundImage"), System.Drawing.Image)
        Me.btn_qty.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_qty.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_qty.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_qty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btn_qty.Location = New System.Drawing.Point(153, 6)
        Me.btn_qty.Name = "btn_qty"
        Me.btn_qty.Size = New System.Drawing.Size(108, 40)
        Me.btn_qty.TabIndex = 18
        Me.btn_qty.Text = "0.000"
        Me.btn_qty.UseVisualStyleBackColor = False
        '
        'txt_total_bill
        '
        Me.txt_total_bill.BackColor = System.Drawing.Color.Transparent
        Me.txt_total_bill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_total_bill.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_total_bill.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_total_bill.Location = New System.Drawing.Point(152, 127)
        Me.txt_total_bill.Name = "txt_total_bill"
        Me.txt_total_bill.Size = New System.Drawing.Size(218, 50)
        Me.txt_total_bill.TabIndex = 15
        Me.txt_total_bill.Text = "0.000"
        Me.txt_total_bill.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_discount
        '
        Me.btn_discount.BackColor = System.Drawing.Color.Transparent
        Me.btn_discount.BackgroundImage = My.Resources.Resources.buttoneff75x60
        Me.btn_discount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_discount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_discount.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_discount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btn_discount.Location = New System.Drawing.Point(104, 315)
        Me.btn_discount.Name = "btn_discount"
        Me.btn_discount.Size = New System.Drawing.Size(219, 29)
        Me.btn_discount.TabIndex = 17
        Me.btn_discount.Text = "0.000"
        Me.btn_discount.UseVisualStyleBackColor = False
        Me.btn_discount.Visible = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel3)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnl_comment)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnl_alias)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnl_customer)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnl_waiter)
        Me.FlowLayoutPanel2.Controls.Add(Me.pnl_dine_in)
        Me.FlowLayoutPanel2.ForeColor = System.Drawing.Color.Black
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(148, 25)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(678, 32)
        Me.FlowLayoutPanel2.TabIndex = 17
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(0, 31)
        Me.Panel3.TabIndex = 17
        '
        'pnl_comment
        '
        Me.pnl_comment.AutoSize = True
        Me.pnl_comment.BackColor = System.Drawing.Color.Transparent
        Me.pnl_comment.Controls.Add(Me.Label7)
        Me.pnl_comment.Controls.Add(Me.lbl_comment)
        Me.pnl_comment.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_comment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnl_comment.Location = New System.Drawing.Point(0, 0)
        Me.pnl_comment.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_comment.Name = "pnl_comment"
        Me.pnl_comment.Size = New System.Drawing.Size(151, 31)
        Me.pnl_comment.TabIndex = 19
        Me.pnl_comment.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(4, 8)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 18)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Comment"
        '
        'lbl_comment
        '
        Me.lbl_comment.BackColor = System.Drawing.Color.Transparent
        Me.lbl_comment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_comment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_comment.ForeColor = System.Drawing.Color.Blue
        Me.lbl_comment.Location = New System.Drawing.Point(67, 3)
        Me.lbl_comment.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_comment.Name = "lbl_comment"
        Me.lbl_comment.Size = New System.Drawing.Size(84, 28)
        Me.lbl_comment.TabIndex = 16
        Me.lbl_comment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl_alias
        '
        Me.pnl_alias.BackColor = System.Drawing.Color.Transparent
        Me.pnl_alias.Controls.Add(Me.Label9)
        Me.pnl_alias.Controls.Add(Me.lbl_alias)
        Me.pnl_alias.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_alias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnl_alias.Location = New System.Drawing.Point(151, 0)
        Me.pnl_alias.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_alias.Name = "pnl_alias"
        Me.pnl_alias.Size = New System.Drawing.Size(186, 31)
        Me.pnl_alias.TabIndex = 20
        Me.pnl_alias.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label9.Location = New System.Drawing.Point(4, 8)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 18)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Alias"
        '
        'lbl_alias
        '
        Me.lbl_alias.BackColor = System.Drawing.Color.Transparent
        Me.lbl_alias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_alias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_alias.ForeColor = System.Drawing.Color.Blue
        Me.lbl_alias.Location = New System.Drawing.Point(67, 2)
        Me.lbl_alias.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_alias.Name = "lbl_alias"
        Me.lbl_alias.Size = New System.Drawing.Size(116, 28)
        Me.lbl_alias.TabIndex = 16
        Me.lbl_alias.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl_customer
        '
        Me.pnl_customer.AutoSize = True
        Me.pnl_customer.BackColor = System.Drawing.Color.Transparent
        Me.pnl_customer.Controls.Add(Me.Label10)
        Me.pnl_customer.Controls.Add(Me.lbl_customer)
        Me.pnl_customer.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_customer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnl_customer.Location = New System.Drawing.Point(337, 0)
        Me.pnl_customer.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_customer.Name = "pnl_customer"
        Me.pnl_customer.Size = New System.Drawing.Size(81, 31)
        Me.pnl_customer.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(4, 8)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 18)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Customer"
        '
        'lbl_customer
        '
        Me.lbl_customer.AutoSize = True
        Me.lbl_customer.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lbl_customer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_customer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_customer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl_customer.Location = New System.Drawing.Point(73, 7)
        Me.lbl_customer.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_customer.Name = "lbl_customer"
        Me.lbl_customer.Size = New System.Drawing.Size(2, 22)
        Me.lbl_customer.TabIndex = 16
        Me.lbl_customer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl_waiter
        '
        Me.pnl_waiter.AutoSize = True
        Me.pnl_waiter.BackColor = System.Drawing.Color.Transparent
        Me.pnl_waiter.Controls.Add(Me.Label12)
        Me.pnl_waiter.Controls.Add(Me.lbl_waiter_name)
        Me.pnl_waiter.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_waiter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnl_waiter.Location = New System.Drawing.Point(418, 0)
        Me.pnl_waiter.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_waiter.Name = "pnl_waiter"
        Me.pnl_waiter.Size = New System.Drawing.Size(75, 31)
        Me.pnl_waiter.TabIndex = 22
        Me.pnl_waiter.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(4, 8)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 18)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Waiter"
        '
        'lbl_waiter_name
        '
        Me.lbl_waiter_name.AutoSize = True
        Me.lbl_waiter_name.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lbl_waiter_name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_waiter_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_waiter_name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl_waiter_name.Location = New System.Drawing.Point(73, 6)
        Me.lbl_waiter_name.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_waiter_name.Name = "lbl_waiter_name"
        Me.lbl_waiter_name.Size = New System.Drawing.Size(2, 22)
        Me.lbl_waiter_name.TabIndex = 16
        Me.lbl_waiter_name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnl_dine_in
        '
        Me.pnl_dine_in.AutoSize = True
        Me.pnl_dine_in.BackColor = System.Drawing.Color.Transparent
        Me.pnl_dine_in.Controls.Add(Me.Label13)
        Me.pnl_dine_in.Controls.Add(Me.lbl_table_no)
        Me.pnl_dine_in.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_dine_in.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pnl_dine_in.Location = New System.Drawing.Point(493, 0)
        Me.pnl_dine_in.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl_dine_in.Name = "pnl_dine_in"
        Me.pnl_dine_in.Size = New System.Drawing.Size(151, 31)
        Me.pnl_dine_in.TabIndex = 24
        Me.pnl_dine_in.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(4, 8)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 18)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Table"
        '
        'lbl_table_no
        '
        Me.lbl_table_no.BackColor = System.Drawing.Color.Transparent
        Me.lbl_table_no.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_table_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_table_no.ForeColor = System.Drawing.Color.Blue
        Me.lbl_table_no.Location = New System.Drawing.Point(67, 2)
        Me.lbl_table_no.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_table_no.Name = "lbl_table_no"
        Me.lbl_table_no.Size = New System.Drawing.Size(84, 28)
        Me.lbl_table_no.TabIndex = 16
        Me.lbl_table_no.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_job_order_mode
        '
        Me.btn_job_order_mode.BackColor = System.Drawing.Color.Transparent
        Me.btn_job_order_mode.BackgroundImage = My.Resources.Resources.groupbottun
        Me.btn_job_order_mode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_job_order_mode.FlatAppearance.BorderSize = 0
        Me.btn_job_order_mode.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_job_order_mode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_job_order_mode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_job_order_mode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btn_job_order_mode.Location = New System.Drawing.Point(2, 2)
        Me.btn_job_order_mode.Name = "btn_job_order_mode"
        Me.btn_job_order_mode.Size = New System.Drawing.Size(145, 57)
        Me.btn_job_order_mode.TabIndex = 14
        Me.btn_job_order_mode.Text = "Mode"
        Me.btn_job_order_mode.UseVisualStyleBackColor = False
        '
        'pnl_item_goups
        '
        Me.pnl_item_goups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_item_goups.BackColor = System.Drawing.Color.Transparent
        Me.pnl_item_goups.Controls.Add(Me.Usr_menu1)
        Me.pnl_item_goups.Controls.Add(Me.Usr_menu_groups)
        Me.pnl_item_goups.Controls.Add(Me.Usr_selected_item_modifier1)
        Me.pnl_item_goups.Location = New System.Drawing.Point(393, 63)
        Me.pnl_item_goups.Name = "pnl_item_goups"
        Me.pnl_item_goups.Size = New System.Drawing.Size(614, 509)
        Me.pnl_item_goups.TabIndex = 15
        '
        'Usr_menu1
        '
        Me.Usr_menu1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_menu1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_menu1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Usr_menu1.Name = "Usr_menu1"
        Me.Usr_menu1.Size = New System.Drawing.Size(462, 509)
        Me.Usr_menu1.TabIndex = 17
        '
        'Usr_menu_groups
        '
        Me.Usr_menu_groups.Dock = System.Windows.Forms.DockStyle.Right
        Me.Usr_menu_groups.Location = New System.Drawing.Point(462, 0)
        Me.Usr_menu_groups.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Usr_menu_groups.Name = "Usr_menu_groups"
        Me.Usr_menu_groups.Size = New System.Drawing.Size(152, 509)
        Me.Usr_menu_groups.TabIndex = 18
        '
        'Usr_selected_item_modifier1
        '
        Me.Usr_selected_item_modifier1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_selected_item_modifier1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_selected_item_modifier1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usr_selected_item_modifier1.Location = New System.Drawing.Point(3, 3)
        Me.Usr_selected_item_modifier1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Usr_selected_item_modifier1.Name = "Usr_selected_item_modifier1"
        Me.Usr_selected_item_modifier1.Size = New System.Drawing.Size(526, 278)
        Me.Usr_selected_item_modifier1.TabIndex = 16
        Me.Usr_selected_item_modifier1.Visible = False
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.FlowLayoutPanel3.Controls.Add(Me.btn_add_qty)
        Me.FlowLayoutPanel3.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel3.Controls.Add(Me.btn_delete_item)
        Me.FlowLayoutPanel3.Controls.Add(Me.Button9)
        Me.FlowLayoutPanel3.Controls.Add(Me.btn_line_discount)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(329, 63)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(62, 418)
        Me.FlowLayoutPanel3.TabIndex = 17
        '
        'Button9
        '
        Me.Button9.BackgroundImage = CType(resources.GetObject("Button9.BackgroundImage"), System.Drawing.Image)
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button9.Location = New System.Drawing.Point(3, 210)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(55, 63)
        Me.Button9.TabIndex = 17
        Me.Button9.Text = "Note"
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button9.UseVisualStyleBackColor = False
        '
        'btn_line_discount
        '
        Me.btn_line_discount.BackgroundImage = CType(resources.GetObject("btn_line_discount.BackgroundImage"), System.Drawing.Image)
        Me.btn_line_discount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_line_discount.FlatAppearance.BorderSize = 0
        Me.btn_line_discount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_line_discount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_line_discount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_line_discount.Image = My.Resources.Resources.dollar
        Me.btn_line_discount.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_line_discount.Location = New System.Drawing.Point(3, 279)
        Me.btn_line_discount.Name = "btn_line_discount"
        Me.btn_line_discount.Size = New System.Drawing.Size(55, 63)
        Me.btn_line_discount.TabIndex = 20
        Me.btn_line_discount.Text = "Discount"
        Me.btn_line_discount.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_line_discount.UseVisualStyleBackColor = False
        '
        'txt_barcode
        '
        Me.txt_barcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_barcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_barcode.Location = New System.Drawing.Point(4, 447)
        Me.txt_barcode.Name = "txt_barcode"
        Me.txt_barcode.Size = New System.Drawing.Size(269, 41)
        Me.txt_barcode.TabIndex = 18
        '
        'Button26
        '
        Me.Button26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button26.Image = My.Resources.Resources.accept
        Me.Button26.Location = New System.Drawing.Point(275, 445)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(51, 38)
        Me.Button26.TabIndex = 19
        Me.Button26.UseVisualStyleBackColor = True
        '
        'pnl_header
        '
        Me.pnl_header.BackColor = System.Drawing.Color.White
        Me.pnl_header.BackgroundImage = My.Resources.Resources.light
        Me.pnl_header.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnl_header.Controls.Add(Me.lbl_caller_id_status)
        Me.pnl_header.Controls.Add(Me.btn_desktop)
        Me.pnl_header.Controls.Add(Me.btn_job_order_mode)
        Me.pnl_header.Controls.Add(Me.FlowLayoutPanel2)
        Me.pnl_header.Controls.Add(Me.btn_exit)
        Me.pnl_header.Controls.Add(Me.lbl_shift_info)
        Me.pnl_header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_header.Location = New System.Drawing.Point(0, 0)
        Me.pnl_header.Name = "pnl_header"
        Me.pnl_header.Size = New System.Drawing.Size(1011, 65)
        Me.pnl_header.TabIndex = 20
        '
        'lbl_caller_id_status
        '
        Me.lbl_caller_id_status.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_caller_id_status.BackColor = System.Drawing.Color.Transparent
        Me.lbl_caller_id_status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_caller_id_status.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_caller_id_status.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_caller_id_status.Image = My.Resources.Resources.calleridoff_32
        Me.lbl_caller_id_status.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lbl_caller_id_status.Location = New System.Drawing.Point(831, 5)
        Me.lbl_caller_id_status.Name = "lbl_caller_id_status"
        Me.lbl_caller_id_status.Size = New System.Drawing.Size(64, 51)
        Me.lbl_caller_id_status.TabIndex = 19
        Me.lbl_caller_id_status.Text = "Caller ID"
        Me.lbl_caller_id_status.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_desktop
        '
        Me.btn_desktop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_desktop.BackColor = System.Drawing.Color.Transparent
        Me.btn_desktop.BackgroundImage = My.Resources.Resources.icons8_minimize_window_48
        Me.btn_desktop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_desktop.FlatAppearance.BorderSize = 0
        Me.btn_desktop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_desktop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_desktop.ForeColor = System.Drawing.Color.Black
        Me.btn_desktop.Location = New System.Drawing.Point(904, 5)
        Me.btn_desktop.Name = "btn_desktop"
        Me.btn_desktop.Size = New System.Drawing.Size(51, 51)
        Me.btn_desktop.TabIndex = 18
        Me.btn_desktop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_desktop.UseVisualStyleBackColor = False
        '
        'lbl_shift_info
        '
        Me.lbl_shift_info.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_shift_info.BackColor = System.Drawing.Color.Transparent
        Me.lbl_shift_info.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_shift_info.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_shift_info.Location = New System.Drawing.Point(148, 3)
        Me.lbl_shift_info.Name = "lbl_shift_info"
        Me.lbl_shift_info.Size = New System.Drawing.Size(675, 21)
        Me.lbl_shift_info.TabIndex = 0
        Me.lbl_shift_info.Text = ".."
        Me.lbl_shift_info.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Usr_functions1
        '
        Me.Usr_functions1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_functions1.Location = New System.Drawing.Point(392, 571)
        Me.Usr_functions1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Usr_functions1.Name = "Usr_functions1"
        Me.Usr_functions1.Size = New System.Drawing.Size(614, 104)
        Me.Usr_functions1.TabIndex = 33
        '
        'frm_pos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1011, 678)
        Me.Controls.Add(Me.btn_discount)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.txt_barcode)
        Me.Controls.Add(Me.Usr_functions1)
        Me.Controls.Add(Me.pnl_item_goups)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.FlowLayoutPanel3)
        Me.Controls.Add(Me.dg_order_details)
        Me.Controls.Add(Me.pnl_header)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frm_pos"
        Me.Text = "POS System"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dg_order_details, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.pnl_comment.ResumeLayout(False)
        Me.pnl_comment.PerformLayout()
        Me.pnl_alias.ResumeLayout(False)
        Me.pnl_alias.PerformLayout()
        Me.pnl_customer.ResumeLayout(False)
        Me.pnl_customer.PerformLayout()
        Me.pnl_waiter.ResumeLayout(False)
        Me.pnl_waiter.PerformLayout()
        Me.pnl_dine_in.ResumeLayout(False)
        Me.pnl_dine_in.PerformLayout()
        Me.pnl_item_goups.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.pnl_header.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
