<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_retrive_orders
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_retrive_orders))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_desktop = New System.Windows.Forms.Button()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.Usr_functions1 = New MelriLio.usr_functions()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dg_orders = New System.Windows.Forms.DataGridView()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.btn_counter = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Usr_bill1 = New MelriLio.usr_bill()
        Me.grp_customer = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_branch = New System.Windows.Forms.TextBox()
        Me.lbl_road = New System.Windows.Forms.Label()
        Me.txt_road = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_phone = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_mobile = New System.Windows.Forms.TextBox()
        Me.lbl_flat = New System.Windows.Forms.Label()
        Me.txt_flat = New System.Windows.Forms.TextBox()
        Me.lbl_building = New System.Windows.Forms.Label()
        Me.txt_building = New System.Windows.Forms.TextBox()
        Me.lbl_block = New System.Windows.Forms.Label()
        Me.txt_block = New System.Windows.Forms.TextBox()
        Me.lbl_city = New System.Windows.Forms.Label()
        Me.txt_city = New System.Windows.Forms.TextBox()
        Me.lbl_cust_name = New System.Windows.Forms.Label()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btn_order_status = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btn_multi_collect = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_retrieve = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dg_orders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.grp_customer.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1400, 98)
        Me.Panel1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel5.BackgroundImage = My.Resources.Resources.light
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.btn_desktop)
        Me.Panel5.Controls.Add(Me.btn_exit)
        Me.Panel5.Controls.Add(Me.Usr_functions1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1398, 98)
        Me.Panel5.TabIndex = 35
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
        Me.btn_desktop.Location = New System.Drawing.Point(1260, 4)
        Me.btn_desktop.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_desktop.Name = "btn_desktop"
        Me.btn_desktop.Size = New System.Drawing.Size(68, 63)
        Me.btn_desktop.TabIndex = 36
        Me.btn_desktop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_desktop.UseVisualStyleBackColor = False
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
        Me.btn_exit.Location = New System.Drawing.Point(1328, 4)
        Me.btn_exit.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(68, 63)
        Me.btn_exit.TabIndex = 35
        Me.btn_exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_exit.UseVisualStyleBackColor = False
        '
        'Usr_functions1
        '
        Me.Usr_functions1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_functions1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_functions1.Margin = New System.Windows.Forms.Padding(5)
        Me.Usr_functions1.Name = "Usr_functions1"
        Me.Usr_functions1.Size = New System.Drawing.Size(1238, 96)
        Me.Usr_functions1.TabIndex = 34
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dg_orders)
        Me.Panel2.Controls.Add(Me.Panel7)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 98)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(484, 477)
        Me.Panel2.TabIndex = 1
        '
        'dg_orders
        '
        Me.dg_orders.AllowUserToAddRows = False
        Me.dg_orders.AllowUserToDeleteRows = False
        Me.dg_orders.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_orders.ColumnHeadersHeight = 35
        Me.dg_orders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_orders.Location = New System.Drawing.Point(0, 0)
        Me.dg_orders.Margin = New System.Windows.Forms.Padding(4)
        Me.dg_orders.MultiSelect = False
        Me.dg_orders.Name = "dg_orders"
        Me.dg_orders.ReadOnly = True
        Me.dg_orders.RowHeadersVisible = False
        Me.dg_orders.RowTemplate.Height = 45
        Me.dg_orders.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_orders.ShowCellErrors = False
        Me.dg_orders.ShowCellToolTips = False
        Me.dg_orders.ShowEditingIcon = False
        Me.dg_orders.Size = New System.Drawing.Size(404, 477)
        Me.dg_orders.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btn_counter)
        Me.Panel7.Controls.Add(Me.Button7)
        Me.Panel7.Controls.Add(Me.Button10)
        Me.Panel7.Controls.Add(Me.Button9)
        Me.Panel7.Controls.Add(Me.Button8)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(404, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(80, 477)
        Me.Panel7.TabIndex = 1
        '
        'btn_counter
        '
        Me.btn_counter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_counter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_counter.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_counter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_counter.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_counter.Location = New System.Drawing.Point(4, 7)
        Me.btn_counter.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_counter.Name = "btn_counter"
        Me.btn_counter.Size = New System.Drawing.Size(85, 82)
        Me.btn_counter.TabIndex = 8
        Me.btn_counter.Text = "50"
        Me.btn_counter.UseCompatibleTextRendering = True
        Me.btn_counter.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button7.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(-4, 110)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(85, 82)
        Me.Button7.TabIndex = 4
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button10.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(-4, 294)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(85, 82)
        Me.Button10.TabIndex = 7
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(-4, 386)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(85, 82)
        Me.Button9.TabIndex = 6
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button8.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(-4, 202)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(85, 82)
        Me.Button8.TabIndex = 5
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(484, 98)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(916, 477)
        Me.Panel3.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Usr_bill1)
        Me.Panel4.Controls.Add(Me.grp_customer)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(916, 477)
        Me.Panel4.TabIndex = 0
        '
        'Usr_bill1
        '
        Me.Usr_bill1.Count_Of_Guest = 0
        Me.Usr_bill1.Discount = 0.0R
        Me.Usr_bill1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_bill1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_bill1.Margin = New System.Windows.Forms.Padding(5)
        Me.Usr_bill1.Name = "Usr_bill1"
        Me.Usr_bill1.NetAmount = 0.0R
        Me.Usr_bill1.ServiceCharge = 0.0R
        Me.Usr_bill1.Show_Alias = True
        Me.Usr_bill1.Size = New System.Drawing.Size(916, 334)
        Me.Usr_bill1.TabIndex = 1
        Me.Usr_bill1.TotalBill = 0.0R
        '
        'grp_customer
        '
        Me.grp_customer.Controls.Add(Me.Label9)
        Me.grp_customer.Controls.Add(Me.txt_branch)
        Me.grp_customer.Controls.Add(Me.lbl_road)
        Me.grp_customer.Controls.Add(Me.txt_road)
        Me.grp_customer.Controls.Add(Me.Label7)
        Me.grp_customer.Controls.Add(Me.txt_phone)
        Me.grp_customer.Controls.Add(Me.Label6)
        Me.grp_customer.Controls.Add(Me.txt_mobile)
        Me.grp_customer.Controls.Add(Me.lbl_flat)
        Me.grp_customer.Controls.Add(Me.txt_flat)
        Me.grp_customer.Controls.Add(Me.lbl_building)
        Me.grp_customer.Controls.Add(Me.txt_building)
        Me.grp_customer.Controls.Add(Me.lbl_block)
        Me.grp_customer.Controls.Add(Me.txt_block)
        Me.grp_customer.Controls.Add(Me.lbl_city)
        Me.grp_customer.Controls.Add(Me.txt_city)
        Me.grp_customer.Controls.Add(Me.lbl_cust_name)
        Me.grp_customer.Controls.Add(Me.txt_name)
        Me.grp_customer.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grp_customer.Location = New System.Drawing.Point(0, 334)
        Me.grp_customer.Margin = New System.Windows.Forms.Padding(4)
        Me.grp_customer.Name = "grp_customer"
        Me.grp_customer.Padding = New System.Windows.Forms.Padding(4)
        Me.grp_customer.Size = New System.Drawing.Size(916, 143)
        Me.grp_customer.TabIndex = 18
        Me.grp_customer.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 155)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 17)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Branch"
        '
        'txt_branch
        '
        Me.txt_branch.Location = New System.Drawing.Point(137, 151)
        Me.txt_branch.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_branch.Name = "txt_branch"
        Me.txt_branch.ReadOnly = True
        Me.txt_branch.Size = New System.Drawing.Size(163, 22)
        Me.txt_branch.TabIndex = 18
        '
        'lbl_road
        '
        Me.lbl_road.AutoSize = True
        Me.lbl_road.Location = New System.Drawing.Point(335, 126)
        Me.lbl_road.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_road.Name = "lbl_road"
        Me.lbl_road.Size = New System.Drawing.Size(42, 17)
        Me.lbl_road.TabIndex = 17
        Me.lbl_road.Text = "Road"
        '
        'txt_road
        '
        Me.txt_road.Location = New System.Drawing.Point(400, 121)
        Me.txt_road.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_road.Name = "txt_road"
        Me.txt_road.ReadOnly = True
        Me.txt_road.Size = New System.Drawing.Size(163, 22)
        Me.txt_road.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(335, 25)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 17)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Phone"
        '
        'txt_phone
        '
        Me.txt_phone.BackColor = System.Drawing.Color.Lime
        Me.txt_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_phone.Location = New System.Drawing.Point(400, 14)
        Me.txt_phone.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.ReadOnly = True
        Me.txt_phone.Size = New System.Drawing.Size(163, 30)
        Me.txt_phone.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 25)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Cust. Mobile"
        '
        'txt_mobile
        '
        Me.txt_mobile.BackColor = System.Drawing.Color.Lime
        Me.txt_mobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mobile.Location = New System.Drawing.Point(137, 14)
        Me.txt_mobile.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_mobile.Name = "txt_mobile"
        Me.txt_mobile.ReadOnly = True
        Me.txt_mobile.Size = New System.Drawing.Size(163, 30)
        Me.txt_mobile.TabIndex = 12
        '
        'lbl_flat
        '
        Me.lbl_flat.AutoSize = True
        Me.lbl_flat.Location = New System.Drawing.Point(335, 62)
        Me.lbl_flat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_flat.Name = "lbl_flat"
        Me.lbl_flat.Size = New System.Drawing.Size(31, 17)
        Me.lbl_flat.TabIndex = 11
        Me.lbl_flat.Text = "Flat"
        '
        'txt_flat
        '
        Me.txt_flat.Location = New System.Drawing.Point(400, 57)
        Me.txt_flat.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_flat.Name = "txt_flat"
        Me.txt_flat.ReadOnly = True
        Me.txt_flat.Size = New System.Drawing.Size(163, 22)
        Me.txt_flat.TabIndex = 10
        '
        'lbl_building
        '
        Me.lbl_building.AutoSize = True
        Me.lbl_building.Location = New System.Drawing.Point(335, 94)
        Me.lbl_building.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_building.Name = "lbl_building"
        Me.lbl_building.Size = New System.Drawing.Size(58, 17)
        Me.lbl_building.TabIndex = 9
        Me.lbl_building.Text = "Building"
        '
        'txt_building
        '
        Me.txt_building.Location = New System.Drawing.Point(400, 89)
        Me.txt_building.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_building.Name = "txt_building"
        Me.txt_building.ReadOnly = True
        Me.txt_building.Size = New System.Drawing.Size(163, 22)
        Me.txt_building.TabIndex = 8
        '
        'lbl_block
        '
        Me.lbl_block.AutoSize = True
        Me.lbl_block.Location = New System.Drawing.Point(8, 126)
        Me.lbl_block.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_block.Name = "lbl_block"
        Me.lbl_block.Size = New System.Drawing.Size(42, 17)
        Me.lbl_block.TabIndex = 7
        Me.lbl_block.Text = "Block"
        '
        'txt_block
        '
        Me.txt_block.Location = New System.Drawing.Point(137, 121)
        Me.txt_block.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_block.Name = "txt_block"
        Me.txt_block.ReadOnly = True
        Me.txt_block.Size = New System.Drawing.Size(163, 22)
        Me.txt_block.TabIndex = 6
        '
        'lbl_city
        '
        Me.lbl_city.AutoSize = True
        Me.lbl_city.Location = New System.Drawing.Point(8, 94)
        Me.lbl_city.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_city.Name = "lbl_city"
        Me.lbl_city.Size = New System.Drawing.Size(31, 17)
        Me.lbl_city.TabIndex = 5
        Me.lbl_city.Text = "City"
        '
        'txt_city
        '
        Me.txt_city.Location = New System.Drawing.Point(137, 89)
        Me.txt_city.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_city.Name = "txt_city"
        Me.txt_city.ReadOnly = True
        Me.txt_city.Size = New System.Drawing.Size(163, 22)
        Me.txt_city.TabIndex = 4
        '
        'lbl_cust_name
        '
        Me.lbl_cust_name.AutoSize = True
        Me.lbl_cust_name.Location = New System.Drawing.Point(8, 62)
        Me.lbl_cust_name.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_cust_name.Name = "lbl_cust_name"
        Me.lbl_cust_name.Size = New System.Drawing.Size(109, 17)
        Me.lbl_cust_name.TabIndex = 3
        Me.lbl_cust_name.Text = "Customer Name"
        '
        'txt_name
        '
        Me.txt_name.Location = New System.Drawing.Point(137, 57)
        Me.txt_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.ReadOnly = True
        Me.txt_name.Size = New System.Drawing.Size(163, 22)
        Me.txt_name.TabIndex = 2
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button11)
        Me.Panel6.Controls.Add(Me.Button6)
        Me.Panel6.Controls.Add(Me.btn_order_status)
        Me.Panel6.Controls.Add(Me.Button4)
        Me.Panel6.Controls.Add(Me.Button3)
        Me.Panel6.Controls.Add(Me.btn_multi_collect)
        Me.Panel6.Controls.Add(Me.Button2)
        Me.Panel6.Controls.Add(Me.Button1)
        Me.Panel6.Controls.Add(Me.btn_retrieve)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 575)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1400, 65)
        Me.Panel6.TabIndex = 3
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button11.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Image = My.Resources.Resources.clear_copmonents
        Me.Button11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button11.Location = New System.Drawing.Point(1023, 4)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(145, 57)
        Me.Button11.TabIndex = 9
        Me.Button11.Text = "Summary Report"
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.Location = New System.Drawing.Point(877, 4)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(145, 57)
        Me.Button6.TabIndex = 8
        Me.Button6.Text = "Split Order"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.UseVisualStyleBackColor = False
        '
        'btn_order_status
        '
        Me.btn_order_status.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_order_status.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_order_status.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_order_status.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_order_status.Image = My.Resources.Resources.customer_history
        Me.btn_order_status.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_order_status.Location = New System.Drawing.Point(732, 4)
        Me.btn_order_status.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_order_status.Name = "btn_order_status"
        Me.btn_order_status.Size = New System.Drawing.Size(145, 57)
        Me.btn_order_status.TabIndex = 7
        Me.btn_order_status.Text = "Order Status"
        Me.btn_order_status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_order_status.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = My.Resources.Resources.add_record
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(587, 4)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(145, 57)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Copy Order"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Image = My.Resources.Resources.sendmail
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(441, 4)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(145, 57)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Send Mail"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btn_multi_collect
        '
        Me.btn_multi_collect.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_multi_collect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_multi_collect.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_multi_collect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_multi_collect.Image = My.Resources.Resources.moneybag32
        Me.btn_multi_collect.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_multi_collect.Location = New System.Drawing.Point(296, 4)
        Me.btn_multi_collect.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_multi_collect.Name = "btn_multi_collect"
        Me.btn_multi_collect.Size = New System.Drawing.Size(145, 57)
        Me.btn_multi_collect.TabIndex = 4
        Me.btn_multi_collect.Text = "Multi Collect"
        Me.btn_multi_collect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_multi_collect.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = My.Resources.Resources.print32
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(151, 4)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(145, 57)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Print"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(5, 4)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(145, 57)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Modify"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btn_retrieve
        '
        Me.btn_retrieve.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_retrieve.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_retrieve.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_retrieve.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn_retrieve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_retrieve.Image = CType(resources.GetObject("btn_retrieve.Image"), System.Drawing.Image)
        Me.btn_retrieve.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_retrieve.Location = New System.Drawing.Point(1251, 4)
        Me.btn_retrieve.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_retrieve.Name = "btn_retrieve"
        Me.btn_retrieve.Size = New System.Drawing.Size(145, 57)
        Me.btn_retrieve.TabIndex = 2
        Me.btn_retrieve.Text = "Retrive"
        Me.btn_retrieve.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_retrieve.UseVisualStyleBackColor = False
        '
        'frm_retrive_orders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(222, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1400, 640)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "frm_retrive_orders"
        Me.Text = "Find Job Order"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dg_orders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.grp_customer.ResumeLayout(False)
        Me.grp_customer.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents dg_orders As DataGridView
    Friend WithEvents Panel6 As Panel
    Friend WithEvents btn_retrieve As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Button10 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Usr_bill1 As usr_bill
    Friend WithEvents lbl_building As Label
    Friend WithEvents txt_building As TextBox
    Friend WithEvents lbl_block As Label
    Friend WithEvents txt_block As TextBox
    Friend WithEvents lbl_city As Label
    Friend WithEvents txt_city As TextBox
    Friend WithEvents lbl_cust_name As Label
    Friend WithEvents txt_name As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_phone As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_mobile As TextBox
    Friend WithEvents lbl_flat As Label
    Friend WithEvents txt_flat As TextBox
    Friend WithEvents lbl_road As Label
    Friend WithEvents txt_road As TextBox
    Friend WithEvents grp_customer As GroupBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents txt_branch As TextBox
    Friend WithEvents btn_order_status As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents btn_counter As Button
    Friend WithEvents Usr_functions1 As usr_functions
    Friend WithEvents Panel5 As Panel
    Friend WithEvents btn_desktop As Button
    Friend WithEvents btn_exit As Button
    Friend WithEvents btn_multi_collect As Button
End Class
