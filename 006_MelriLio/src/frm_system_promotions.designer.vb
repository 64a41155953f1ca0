<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_system_promotions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_system_promotions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.dg_modes = New System.Windows.Forms.DataGridView()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.dt_totime = New System.Windows.Forms.DateTimePicker()
        Me.dt_fromtime = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_perc = New System.Windows.Forms.TextBox()
        Me.txt_doc_ref = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnl_day = New System.Windows.Forms.Panel()
        Me.chk_Thursday = New System.Windows.Forms.CheckBox()
        Me.chk_Wednesday = New System.Windows.Forms.CheckBox()
        Me.chk_Tuesday = New System.Windows.Forms.CheckBox()
        Me.chk_Friday = New System.Windows.Forms.CheckBox()
        Me.chk_Saturday = New System.Windows.Forms.CheckBox()
        Me.chk_monday = New System.Windows.Forms.CheckBox()
        Me.chk_sunday = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dt_todate = New System.Windows.Forms.DateTimePicker()
        Me.dt_fromdate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.dg_items = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmb_promotion = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_company = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_branches = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_find_record = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dg_modes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_day.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dg_items, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.dg_modes)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.dt_totime)
        Me.GroupBox1.Controls.Add(Me.dt_fromtime)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_perc)
        Me.GroupBox1.Controls.Add(Me.txt_doc_ref)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.pnl_day)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.dt_todate)
        Me.GroupBox1.Controls.Add(Me.dt_fromdate)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.cmb_promotion)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_company)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_branches)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(872, 399)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(748, 5)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox2.TabIndex = 36
        Me.CheckBox2.Text = "All Days"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'dg_modes
        '
        Me.dg_modes.AllowUserToAddRows = False
        Me.dg_modes.AllowUserToDeleteRows = False
        Me.dg_modes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_modes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_modes.Location = New System.Drawing.Point(454, 32)
        Me.dg_modes.Name = "dg_modes"
        Me.dg_modes.RowHeadersVisible = False
        Me.dg_modes.Size = New System.Drawing.Size(200, 163)
        Me.dg_modes.TabIndex = 46
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(454, 14)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox1.TabIndex = 45
        Me.CheckBox1.Text = "All Modes"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'dt_totime
        '
        Me.dt_totime.CustomFormat = "HH:mm"
        Me.dt_totime.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_totime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_totime.Location = New System.Drawing.Point(323, 106)
        Me.dt_totime.Name = "dt_totime"
        Me.dt_totime.ShowUpDown = True
        Me.dt_totime.Size = New System.Drawing.Size(87, 30)
        Me.dt_totime.TabIndex = 43
        '
        'dt_fromtime
        '
        Me.dt_fromtime.CustomFormat = "HH:mm"
        Me.dt_fromtime.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_fromtime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_fromtime.Location = New System.Drawing.Point(323, 70)
        Me.dt_fromtime.Name = "dt_fromtime"
        Me.dt_fromtime.ShowUpDown = True
        Me.dt_fromtime.Size = New System.Drawing.Size(87, 30)
        Me.dt_fromtime.TabIndex = 42
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Discount"
        '
        'txt_perc
        '
        Me.txt_perc.Location = New System.Drawing.Point(94, 169)
        Me.txt_perc.Name = "txt_perc"
        Me.txt_perc.Size = New System.Drawing.Size(154, 20)
        Me.txt_perc.TabIndex = 40
        '
        'txt_doc_ref
        '
        Me.txt_doc_ref.Location = New System.Drawing.Point(94, 17)
        Me.txt_doc_ref.Name = "txt_doc_ref"
        Me.txt_doc_ref.ReadOnly = True
        Me.txt_doc_ref.Size = New System.Drawing.Size(154, 20)
        Me.txt_doc_ref.TabIndex = 39
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Doc Ref."
        '
        'pnl_day
        '
        Me.pnl_day.Controls.Add(Me.chk_Thursday)
        Me.pnl_day.Controls.Add(Me.chk_Wednesday)
        Me.pnl_day.Controls.Add(Me.chk_Tuesday)
        Me.pnl_day.Controls.Add(Me.chk_Friday)
        Me.pnl_day.Controls.Add(Me.chk_Saturday)
        Me.pnl_day.Controls.Add(Me.chk_monday)
        Me.pnl_day.Controls.Add(Me.chk_sunday)
        Me.pnl_day.Location = New System.Drawing.Point(755, 17)
        Me.pnl_day.Name = "pnl_day"
        Me.pnl_day.Size = New System.Drawing.Size(111, 181)
        Me.pnl_day.TabIndex = 37
        '
        'chk_Thursday
        '
        Me.chk_Thursday.AutoSize = True
        Me.chk_Thursday.Checked = True
        Me.chk_Thursday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Thursday.Location = New System.Drawing.Point(11, 134)
        Me.chk_Thursday.Name = "chk_Thursday"
        Me.chk_Thursday.Size = New System.Drawing.Size(70, 17)
        Me.chk_Thursday.TabIndex = 5
        Me.chk_Thursday.Text = "Thursday"
        Me.chk_Thursday.UseVisualStyleBackColor = True
        '
        'chk_Wednesday
        '
        Me.chk_Wednesday.AutoSize = True
        Me.chk_Wednesday.Checked = True
        Me.chk_Wednesday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Wednesday.Location = New System.Drawing.Point(11, 109)
        Me.chk_Wednesday.Name = "chk_Wednesday"
        Me.chk_Wednesday.Size = New System.Drawing.Size(83, 17)
        Me.chk_Wednesday.TabIndex = 4
        Me.chk_Wednesday.Text = "Wednesday"
        Me.chk_Wednesday.UseVisualStyleBackColor = True
        '
        'chk_Tuesday
        '
        Me.chk_Tuesday.AutoSize = True
        Me.chk_Tuesday.Checked = True
        Me.chk_Tuesday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Tuesday.Location = New System.Drawing.Point(11, 86)
        Me.chk_Tuesday.Name = "chk_Tuesday"
        Me.chk_Tuesday.Size = New System.Drawing.Size(67, 17)
        Me.chk_Tuesday.TabIndex = 3
        Me.chk_Tuesday.Text = "Tuesday"
        Me.chk_Tuesday.UseVisualStyleBackColor = True
        '
        'chk_Friday
        '
        Me.chk_Friday.AutoSize = True
        Me.chk_Friday.Checked = True
        Me.chk_Friday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Friday.Location = New System.Drawing.Point(11, 159)
        Me.chk_Friday.Name = "chk_Friday"
        Me.chk_Friday.Size = New System.Drawing.Size(54, 17)
        Me.chk_Friday.TabIndex = 6
        Me.chk_Friday.Text = "Friday"
        Me.chk_Friday.UseVisualStyleBackColor = True
        '
        'chk_Saturday
        '
        Me.chk_Saturday.AutoSize = True
        Me.chk_Saturday.Checked = True
        Me.chk_Saturday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_Saturday.Location = New System.Drawing.Point(11, 11)
        Me.chk_Saturday.Name = "chk_Saturday"
        Me.chk_Saturday.Size = New System.Drawing.Size(68, 17)
        Me.chk_Saturday.TabIndex = 0
        Me.chk_Saturday.Text = "Saturday"
        Me.chk_Saturday.UseVisualStyleBackColor = True
        '
        'chk_monday
        '
        Me.chk_monday.AutoSize = True
        Me.chk_monday.Checked = True
        Me.chk_monday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_monday.Location = New System.Drawing.Point(11, 61)
        Me.chk_monday.Name = "chk_monday"
        Me.chk_monday.Size = New System.Drawing.Size(64, 17)
        Me.chk_monday.TabIndex = 2
        Me.chk_monday.Text = "Monday"
        Me.chk_monday.UseVisualStyleBackColor = True
        '
        'chk_sunday
        '
        Me.chk_sunday.AutoSize = True
        Me.chk_sunday.Checked = True
        Me.chk_sunday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_sunday.Location = New System.Drawing.Point(11, 36)
        Me.chk_sunday.Name = "chk_sunday"
        Me.chk_sunday.Size = New System.Drawing.Size(62, 17)
        Me.chk_sunday.TabIndex = 1
        Me.chk_sunday.Text = "Sunday"
        Me.chk_sunday.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "To Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "From Date"
        '
        'dt_todate
        '
        Me.dt_todate.CustomFormat = "dd/MMMM/yyyy"
        Me.dt_todate.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_todate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_todate.Location = New System.Drawing.Point(93, 106)
        Me.dt_todate.Name = "dt_todate"
        Me.dt_todate.Size = New System.Drawing.Size(224, 30)
        Me.dt_todate.TabIndex = 28
        '
        'dt_fromdate
        '
        Me.dt_fromdate.CustomFormat = "dd/MMMM/yyyy"
        Me.dt_fromdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_fromdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_fromdate.Location = New System.Drawing.Point(93, 70)
        Me.dt_fromdate.Name = "dt_fromdate"
        Me.dt_fromdate.Size = New System.Drawing.Size(224, 30)
        Me.dt_fromdate.TabIndex = 27
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.dg_items)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 195)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(857, 198)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "POS Items"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Image = My.Resources.Resources.delete
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(745, 170)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 26)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "Remove"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'dg_items
        '
        Me.dg_items.AllowUserToAddRows = False
        Me.dg_items.AllowUserToDeleteRows = False
        Me.dg_items.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_items.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_items.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_items.Location = New System.Drawing.Point(7, 20)
        Me.dg_items.Name = "dg_items"
        Me.dg_items.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_items.Size = New System.Drawing.Size(844, 146)
        Me.dg_items.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(7, 170)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 26)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Add Items"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmb_promotion
        '
        Me.cmb_promotion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_promotion.FormattingEnabled = True
        Me.cmb_promotion.Items.AddRange(New Object() {"Auto Percentage Discount %"})
        Me.cmb_promotion.Location = New System.Drawing.Point(94, 142)
        Me.cmb_promotion.Name = "cmb_promotion"
        Me.cmb_promotion.Size = New System.Drawing.Size(154, 21)
        Me.cmb_promotion.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Promotion"
        '
        'cmb_company
        '
        Me.cmb_company.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_company.FormattingEnabled = True
        Me.cmb_company.Location = New System.Drawing.Point(93, 43)
        Me.cmb_company.Name = "cmb_company"
        Me.cmb_company.Size = New System.Drawing.Size(224, 21)
        Me.cmb_company.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Company"
        '
        'cmb_branches
        '
        Me.cmb_branches.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_branches.FormattingEnabled = True
        Me.cmb_branches.Location = New System.Drawing.Point(323, 14)
        Me.cmb_branches.Name = "cmb_branches"
        Me.cmb_branches.Size = New System.Drawing.Size(87, 21)
        Me.cmb_branches.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(270, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Branch"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_clear_record, Me.btn_update_record, Me.btn_delete_record, Me.btn_find_record, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(896, 63)
        Me.ToolStrip1.TabIndex = 23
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 63)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.Image = My.Resources.Resources.exit_1
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(80, 60)
        Me.ToolStripButton2.Text = "Close"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'frm_system_promotions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 479)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_system_promotions"
        Me.Text = "System Promotions"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dg_modes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_day.ResumeLayout(False)
        Me.pnl_day.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dg_items, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmb_company As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_branches As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_promotion As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dg_items As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dt_todate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dt_fromdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents chk_Saturday As CheckBox
    Friend WithEvents chk_sunday As CheckBox
    Friend WithEvents chk_monday As CheckBox
    Friend WithEvents chk_Tuesday As CheckBox
    Friend WithEvents chk_Wednesday As CheckBox
    Friend WithEvents chk_Thursday As CheckBox
    Friend WithEvents chk_Friday As CheckBox
    Friend WithEvents pnl_day As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btn_clear_record As ToolStripButton
    Friend WithEvents btn_update_record As ToolStripButton
    Friend WithEvents btn_delete_record As ToolStripButton
    Friend WithEvents btn_find_record As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents txt_doc_ref As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_perc As TextBox
    Friend WithEvents dt_totime As DateTimePicker
    Friend WithEvents dt_fromtime As DateTimePicker
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents dg_modes As DataGridView
End Class
