<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pos_customer_master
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_pos_customer_master))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_address = New System.Windows.Forms.Label()
        Me.cmb_full_address = New System.Windows.Forms.ComboBox()
        Me.txt_cpr = New MelriLio.STextBox()
        Me.lbl_cpr = New System.Windows.Forms.Label()
        Me.cmb_member = New System.Windows.Forms.ComboBox()
        Me.lbl_member = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txt_mobile = New System.Windows.Forms.TextBox()
        Me.txt_phone = New MelriLio.STextBox()
        Me.txt_customer_name = New MelriLio.STextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_email = New MelriLio.STextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_other_name = New MelriLio.STextBox()
        Me.txt_website = New MelriLio.STextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_fax = New MelriLio.STextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_other = New MelriLio.STextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnl_duration = New System.Windows.Forms.GroupBox()
        Me.pnl_days = New System.Windows.Forms.Panel()
        Me.chk_thu = New System.Windows.Forms.CheckBox()
        Me.chk_wed = New System.Windows.Forms.CheckBox()
        Me.chk_tue = New System.Windows.Forms.CheckBox()
        Me.chk_mon = New System.Windows.Forms.CheckBox()
        Me.chk_sun = New System.Windows.Forms.CheckBox()
        Me.chk_sat = New System.Windows.Forms.CheckBox()
        Me.chk_fri = New System.Windows.Forms.CheckBox()
        Me.ch_all = New System.Windows.Forms.CheckBox()
        Me.lbl_package = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.txt_branch = New MelriLio.STextBox()
        Me.txt_flat = New MelriLio.STextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_building = New MelriLio.STextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmb_city = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_road = New MelriLio.STextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_block = New MelriLio.STextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmb_area = New System.Windows.Forms.ComboBox()
        Me.btn_pickup = New System.Windows.Forms.Button()
        Me.btn_delivery = New System.Windows.Forms.Button()
        Me.cmb_menu = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_keyboard = New System.Windows.Forms.Button()
        Me.btn_delete_cust = New System.Windows.Forms.Button()
        Me.btn_clear_cust = New System.Windows.Forms.Button()
        Me.btn_find_cust = New System.Windows.Forms.Button()
        Me.lbl_custom_info = New System.Windows.Forms.Label()
        Me.btn_desktop = New System.Windows.Forms.Button()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.pnl_duration.SuspendLayout()
        Me.pnl_days.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 143)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Customer Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 218)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Other Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_address)
        Me.GroupBox1.Controls.Add(Me.cmb_full_address)
        Me.GroupBox1.Controls.Add(Me.txt_cpr)
        Me.GroupBox1.Controls.Add(Me.lbl_cpr)
        Me.GroupBox1.Controls.Add(Me.cmb_member)
        Me.GroupBox1.Controls.Add(Me.lbl_member)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.txt_mobile)
        Me.GroupBox1.Controls.Add(Me.txt_phone)
        Me.GroupBox1.Controls.Add(Me.txt_customer_name)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_email)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 111)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(944, 194)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Customer Details"
        '
        'lbl_address
        '
        Me.lbl_address.AutoSize = True
        Me.lbl_address.Location = New System.Drawing.Point(28, 91)
        Me.lbl_address.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_address.Name = "lbl_address"
        Me.lbl_address.Size = New System.Drawing.Size(60, 17)
        Me.lbl_address.TabIndex = 29
        Me.lbl_address.Text = "Address"
        '
        'cmb_full_address
        '
        Me.cmb_full_address.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_full_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_full_address.FormattingEnabled = True
        Me.cmb_full_address.Location = New System.Drawing.Point(148, 76)
        Me.cmb_full_address.Name = "cmb_full_address"
        Me.cmb_full_address.Size = New System.Drawing.Size(726, 46)
        Me.cmb_full_address.TabIndex = 28
        '
        'txt_cpr
        '
        Me.txt_cpr.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_cpr.Location = New System.Drawing.Point(1113, 121)
        Me.txt_cpr.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_cpr.Name = "txt_cpr"
        Me.txt_cpr.Size = New System.Drawing.Size(259, 36)
        Me.txt_cpr.TabIndex = 1
        Me.txt_cpr.Value = ""
        Me.txt_cpr.Visible = False
        '
        'lbl_cpr
        '
        Me.lbl_cpr.AutoSize = True
        Me.lbl_cpr.Location = New System.Drawing.Point(1049, 132)
        Me.lbl_cpr.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_cpr.Name = "lbl_cpr"
        Me.lbl_cpr.Size = New System.Drawing.Size(36, 17)
        Me.lbl_cpr.TabIndex = 27
        Me.lbl_cpr.Text = "CPR"
        Me.lbl_cpr.Visible = False
        '
        'cmb_member
        '
        Me.cmb_member.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_member.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_member.FormattingEnabled = True
        Me.cmb_member.Location = New System.Drawing.Point(656, 137)
        Me.cmb_member.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_member.Name = "cmb_member"
        Me.cmb_member.Size = New System.Drawing.Size(259, 37)
        Me.cmb_member.TabIndex = 24
        Me.cmb_member.TabStop = False
        '
        'lbl_member
        '
        Me.lbl_member.AutoSize = True
        Me.lbl_member.Location = New System.Drawing.Point(581, 149)
        Me.lbl_member.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_member.Name = "lbl_member"
        Me.lbl_member.Size = New System.Drawing.Size(59, 17)
        Me.lbl_member.TabIndex = 25
        Me.lbl_member.Text = "Member"
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.find_record
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.Location = New System.Drawing.Point(419, 18)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(139, 50)
        Me.Button4.TabIndex = 23
        Me.Button4.TabStop = False
        Me.Button4.Text = "Find"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources.customer_history
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.Location = New System.Drawing.Point(419, 132)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(139, 50)
        Me.Button5.TabIndex = 4
        Me.Button5.TabStop = False
        Me.Button5.Text = "History"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txt_mobile
        '
        Me.txt_mobile.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.txt_mobile.Location = New System.Drawing.Point(151, 25)
        Me.txt_mobile.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_mobile.Name = "txt_mobile"
        Me.txt_mobile.Size = New System.Drawing.Size(259, 36)
        Me.txt_mobile.TabIndex = 0
        '
        'txt_phone
        '
        Me.txt_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_phone.Location = New System.Drawing.Point(1113, 76)
        Me.txt_phone.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(259, 36)
        Me.txt_phone.TabIndex = 2
        Me.txt_phone.Value = ""
        Me.txt_phone.Visible = False
        '
        'txt_customer_name
        '
        Me.txt_customer_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_customer_name.Location = New System.Drawing.Point(148, 132)
        Me.txt_customer_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_customer_name.Name = "txt_customer_name"
        Me.txt_customer_name.Size = New System.Drawing.Size(260, 36)
        Me.txt_customer_name.TabIndex = 1
        Me.txt_customer_name.Value = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(1038, 87)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 17)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Phone"
        Me.Label9.Visible = False
        '
        'txt_email
        '
        Me.txt_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_email.Location = New System.Drawing.Point(1113, 25)
        Me.txt_email.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(259, 36)
        Me.txt_email.TabIndex = 3
        Me.txt_email.Value = ""
        Me.txt_email.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(25, 36)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 17)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Mobile"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(1038, 36)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Email"
        Me.Label8.Visible = False
        '
        'txt_other_name
        '
        Me.txt_other_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_other_name.Location = New System.Drawing.Point(125, 207)
        Me.txt_other_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_other_name.Name = "txt_other_name"
        Me.txt_other_name.Size = New System.Drawing.Size(241, 36)
        Me.txt_other_name.TabIndex = 1
        Me.txt_other_name.Value = ""
        '
        'txt_website
        '
        Me.txt_website.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_website.Location = New System.Drawing.Point(108, 71)
        Me.txt_website.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_website.Name = "txt_website"
        Me.txt_website.Size = New System.Drawing.Size(259, 36)
        Me.txt_website.TabIndex = 1
        Me.txt_website.Value = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 82)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 17)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Website"
        '
        'txt_fax
        '
        Me.txt_fax.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_fax.Location = New System.Drawing.Point(108, 162)
        Me.txt_fax.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_fax.Name = "txt_fax"
        Me.txt_fax.Size = New System.Drawing.Size(259, 36)
        Me.txt_fax.TabIndex = 4
        Me.txt_fax.Value = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 174)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 17)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Fax"
        '
        'txt_other
        '
        Me.txt_other.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_other.Location = New System.Drawing.Point(144, 112)
        Me.txt_other.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_other.Multiline = True
        Me.txt_other.Name = "txt_other"
        Me.txt_other.Size = New System.Drawing.Size(767, 85)
        Me.txt_other.TabIndex = 4
        Me.txt_other.Value = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(21, 123)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 17)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Other"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.pnl_duration)
        Me.GroupBox2.Controls.Add(Me.txt_other)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txt_branch)
        Me.GroupBox2.Controls.Add(Me.txt_flat)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txt_building)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.cmb_city)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txt_road)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txt_block)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 313)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(940, 397)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Address Details"
        '
        'pnl_duration
        '
        Me.pnl_duration.Controls.Add(Me.pnl_days)
        Me.pnl_duration.Controls.Add(Me.ch_all)
        Me.pnl_duration.Controls.Add(Me.lbl_package)
        Me.pnl_duration.Controls.Add(Me.NumericUpDown1)
        Me.pnl_duration.Controls.Add(Me.DateTimePicker2)
        Me.pnl_duration.Controls.Add(Me.Label12)
        Me.pnl_duration.Controls.Add(Me.DateTimePicker1)
        Me.pnl_duration.Location = New System.Drawing.Point(15, 255)
        Me.pnl_duration.Margin = New System.Windows.Forms.Padding(4)
        Me.pnl_duration.Name = "pnl_duration"
        Me.pnl_duration.Padding = New System.Windows.Forms.Padding(4)
        Me.pnl_duration.Size = New System.Drawing.Size(896, 123)
        Me.pnl_duration.TabIndex = 29
        Me.pnl_duration.TabStop = False
        Me.pnl_duration.Text = "Duration"
        Me.pnl_duration.Visible = False
        '
        'pnl_days
        '
        Me.pnl_days.Controls.Add(Me.chk_thu)
        Me.pnl_days.Controls.Add(Me.chk_wed)
        Me.pnl_days.Controls.Add(Me.chk_tue)
        Me.pnl_days.Controls.Add(Me.chk_mon)
        Me.pnl_days.Controls.Add(Me.chk_sun)
        Me.pnl_days.Controls.Add(Me.chk_sat)
        Me.pnl_days.Controls.Add(Me.chk_fri)
        Me.pnl_days.Location = New System.Drawing.Point(257, 68)
        Me.pnl_days.Margin = New System.Windows.Forms.Padding(4)
        Me.pnl_days.Name = "pnl_days"
        Me.pnl_days.Size = New System.Drawing.Size(563, 48)
        Me.pnl_days.TabIndex = 37
        '
        'chk_thu
        '
        Me.chk_thu.AutoSize = True
        Me.chk_thu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_thu.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_thu.Location = New System.Drawing.Point(487, 9)
        Me.chk_thu.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_thu.Name = "chk_thu"
        Me.chk_thu.Size = New System.Drawing.Size(59, 24)
        Me.chk_thu.TabIndex = 35
        Me.chk_thu.Tag = "3"
        Me.chk_thu.Text = "Thu"
        Me.chk_thu.UseVisualStyleBackColor = True
        '
        'chk_wed
        '
        Me.chk_wed.AutoSize = True
        Me.chk_wed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_wed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_wed.Location = New System.Drawing.Point(401, 9)
        Me.chk_wed.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_wed.Name = "chk_wed"
        Me.chk_wed.Size = New System.Drawing.Size(65, 24)
        Me.chk_wed.TabIndex = 34
        Me.chk_wed.Tag = "2"
        Me.chk_wed.Text = "Wed"
        Me.chk_wed.UseVisualStyleBackColor = True
        '
        'chk_tue
        '
        Me.chk_tue.AutoSize = True
        Me.chk_tue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_tue.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_tue.Location = New System.Drawing.Point(321, 9)
        Me.chk_tue.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_tue.Name = "chk_tue"
        Me.chk_tue.Size = New System.Drawing.Size(59, 24)
        Me.chk_tue.TabIndex = 33
        Me.chk_tue.Tag = "1"
        Me.chk_tue.Text = "Tue"
        Me.chk_tue.UseVisualStyleBackColor = True
        '
        'chk_mon
        '
        Me.chk_mon.AutoSize = True
        Me.chk_mon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_mon.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_mon.Location = New System.Drawing.Point(239, 9)
        Me.chk_mon.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_mon.Name = "chk_mon"
        Me.chk_mon.Size = New System.Drawing.Size(63, 24)
        Me.chk_mon.TabIndex = 32
        Me.chk_mon.Tag = "0"
        Me.chk_mon.Text = "Mon"
        Me.chk_mon.UseVisualStyleBackColor = True
        '
        'chk_sun
        '
        Me.chk_sun.AutoSize = True
        Me.chk_sun.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_sun.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_sun.Location = New System.Drawing.Point(159, 9)
        Me.chk_sun.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_sun.Name = "chk_sun"
        Me.chk_sun.Size = New System.Drawing.Size(60, 24)
        Me.chk_sun.TabIndex = 31
        Me.chk_sun.Tag = "6"
        Me.chk_sun.Text = "Sun"
        Me.chk_sun.UseVisualStyleBackColor = True
        '
        'chk_sat
        '
        Me.chk_sat.AutoSize = True
        Me.chk_sat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_sat.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_sat.Location = New System.Drawing.Point(84, 9)
        Me.chk_sat.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_sat.Name = "chk_sat"
        Me.chk_sat.Size = New System.Drawing.Size(56, 24)
        Me.chk_sat.TabIndex = 30
        Me.chk_sat.Tag = "5"
        Me.chk_sat.Text = "Sat"
        Me.chk_sat.UseVisualStyleBackColor = True
        '
        'chk_fri
        '
        Me.chk_fri.AutoSize = True
        Me.chk_fri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_fri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_fri.Location = New System.Drawing.Point(16, 9)
        Me.chk_fri.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_fri.Name = "chk_fri"
        Me.chk_fri.Size = New System.Drawing.Size(51, 24)
        Me.chk_fri.TabIndex = 29
        Me.chk_fri.Tag = "4"
        Me.chk_fri.Text = "Fri"
        Me.chk_fri.UseVisualStyleBackColor = True
        '
        'ch_all
        '
        Me.ch_all.AutoSize = True
        Me.ch_all.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ch_all.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ch_all.Location = New System.Drawing.Point(824, 76)
        Me.ch_all.Margin = New System.Windows.Forms.Padding(4)
        Me.ch_all.Name = "ch_all"
        Me.ch_all.Size = New System.Drawing.Size(50, 24)
        Me.ch_all.TabIndex = 36
        Me.ch_all.Text = "All"
        Me.ch_all.UseVisualStyleBackColor = True
        '
        'lbl_package
        '
        Me.lbl_package.AutoSize = True
        Me.lbl_package.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_package.Location = New System.Drawing.Point(19, 79)
        Me.lbl_package.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_package.Name = "lbl_package"
        Me.lbl_package.Size = New System.Drawing.Size(73, 20)
        Me.lbl_package.TabIndex = 28
        Me.lbl_package.Text = "Duration"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(165, 73)
        Me.NumericUpDown1.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(93, 30)
        Me.NumericUpDown1.TabIndex = 27
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Location = New System.Drawing.Point(523, 23)
        Me.DateTimePicker2.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(348, 28)
        Me.DateTimePicker2.TabIndex = 25
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(19, 28)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(89, 20)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "From Date"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Location = New System.Drawing.Point(165, 23)
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(348, 28)
        Me.DateTimePicker1.TabIndex = 24
        '
        'txt_branch
        '
        Me.txt_branch.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_branch.Location = New System.Drawing.Point(509, 207)
        Me.txt_branch.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_branch.Name = "txt_branch"
        Me.txt_branch.ReadOnly = True
        Me.txt_branch.Size = New System.Drawing.Size(401, 36)
        Me.txt_branch.TabIndex = 6
        Me.txt_branch.TabStop = False
        Me.txt_branch.Value = ""
        '
        'txt_flat
        '
        Me.txt_flat.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_flat.Location = New System.Drawing.Point(144, 23)
        Me.txt_flat.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_flat.Name = "txt_flat"
        Me.txt_flat.Size = New System.Drawing.Size(261, 36)
        Me.txt_flat.TabIndex = 0
        Me.txt_flat.Value = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 34)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Flat"
        '
        'txt_building
        '
        Me.txt_building.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_building.Location = New System.Drawing.Point(652, 23)
        Me.txt_building.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_building.Name = "txt_building"
        Me.txt_building.Size = New System.Drawing.Size(259, 36)
        Me.txt_building.TabIndex = 2
        Me.txt_building.Value = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(547, 34)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Building"
        '
        'cmb_city
        '
        Me.cmb_city.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmb_city.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_city.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmb_city.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_city.FormattingEnabled = True
        Me.cmb_city.Location = New System.Drawing.Point(144, 206)
        Me.cmb_city.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_city.Name = "cmb_city"
        Me.cmb_city.Size = New System.Drawing.Size(259, 37)
        Me.cmb_city.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 218)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "City"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(441, 218)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 17)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Branch"
        '
        'txt_road
        '
        Me.txt_road.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_road.Location = New System.Drawing.Point(144, 68)
        Me.txt_road.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_road.Name = "txt_road"
        Me.txt_road.Size = New System.Drawing.Size(261, 36)
        Me.txt_road.TabIndex = 1
        Me.txt_road.Value = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(24, 79)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 17)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Road"
        '
        'txt_block
        '
        Me.txt_block.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_block.Location = New System.Drawing.Point(652, 68)
        Me.txt_block.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_block.Name = "txt_block"
        Me.txt_block.Size = New System.Drawing.Size(259, 36)
        Me.txt_block.TabIndex = 3
        Me.txt_block.Value = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(547, 79)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 17)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Block"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(823, 458)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(8, 43)
        Me.Button1.TabIndex = 3
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(243, 22)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(49, 43)
        Me.Button2.TabIndex = 5
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'cmb_area
        '
        Me.cmb_area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_area.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_area.FormattingEnabled = True
        Me.cmb_area.Location = New System.Drawing.Point(63, 23)
        Me.cmb_area.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_area.Name = "cmb_area"
        Me.cmb_area.Size = New System.Drawing.Size(177, 37)
        Me.cmb_area.TabIndex = 4
        Me.cmb_area.Visible = False
        '
        'btn_pickup
        '
        Me.btn_pickup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_pickup.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_pickup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_pickup.Location = New System.Drawing.Point(153, 4)
        Me.btn_pickup.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_pickup.Name = "btn_pickup"
        Me.btn_pickup.Size = New System.Drawing.Size(140, 70)
        Me.btn_pickup.TabIndex = 36
        Me.btn_pickup.Text = "Pick-Up Order"
        Me.btn_pickup.UseVisualStyleBackColor = False
        '
        'btn_delivery
        '
        Me.btn_delivery.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_delivery.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_delivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_delivery.Location = New System.Drawing.Point(301, 4)
        Me.btn_delivery.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_delivery.Name = "btn_delivery"
        Me.btn_delivery.Size = New System.Drawing.Size(140, 70)
        Me.btn_delivery.TabIndex = 34
        Me.btn_delivery.Text = "Delivery Order"
        Me.btn_delivery.UseVisualStyleBackColor = False
        '
        'cmb_menu
        '
        Me.cmb_menu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmb_menu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_menu.Enabled = False
        Me.cmb_menu.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_menu.FormattingEnabled = True
        Me.cmb_menu.Location = New System.Drawing.Point(24, 735)
        Me.cmb_menu.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_menu.Name = "cmb_menu"
        Me.cmb_menu.Size = New System.Drawing.Size(355, 46)
        Me.cmb_menu.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(179, 711)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 17)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Menu"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmb_area)
        Me.GroupBox4.Controls.Add(Me.txt_other_name)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.txt_website)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txt_fax)
        Me.GroupBox4.Location = New System.Drawing.Point(1108, 180)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(411, 341)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        Me.GroupBox4.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_delivery)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_pickup)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_save)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(528, 714)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(445, 79)
        Me.FlowLayoutPanel1.TabIndex = 40
        '
        'btn_save
        '
        Me.btn_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.Location = New System.Drawing.Point(5, 4)
        Me.btn_save.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(140, 70)
        Me.btn_save.TabIndex = 37
        Me.btn_save.Text = "Save"
        Me.btn_save.UseVisualStyleBackColor = False
        Me.btn_save.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel5.BackgroundImage = My.Resources.Resources.light
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.btn_keyboard)
        Me.Panel5.Controls.Add(Me.btn_delete_cust)
        Me.Panel5.Controls.Add(Me.btn_clear_cust)
        Me.Panel5.Controls.Add(Me.btn_find_cust)
        Me.Panel5.Controls.Add(Me.lbl_custom_info)
        Me.Panel5.Controls.Add(Me.btn_desktop)
        Me.Panel5.Controls.Add(Me.btn_exit)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(984, 98)
        Me.Panel5.TabIndex = 41
        '
        'btn_keyboard
        '
        Me.btn_keyboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_keyboard.BackColor = System.Drawing.Color.Transparent
        Me.btn_keyboard.BackgroundImage = My.Resources.Resources.icons8_keyboard_48
        Me.btn_keyboard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_keyboard.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_keyboard.FlatAppearance.BorderSize = 0
        Me.btn_keyboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_keyboard.ForeColor = System.Drawing.Color.White
        Me.btn_keyboard.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_keyboard.Location = New System.Drawing.Point(733, 6)
        Me.btn_keyboard.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_keyboard.Name = "btn_keyboard"
        Me.btn_keyboard.Size = New System.Drawing.Size(87, 57)
        Me.btn_keyboard.TabIndex = 41
        Me.btn_keyboard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_keyboard.UseVisualStyleBackColor = False
        '
        'btn_delete_cust
        '
        Me.btn_delete_cust.BackColor = System.Drawing.Color.Transparent
        Me.btn_delete_cust.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_delete_cust.FlatAppearance.BorderSize = 0
        Me.btn_delete_cust.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_delete_cust.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_delete_cust.ForeColor = System.Drawing.Color.Black
        Me.btn_delete_cust.Image = My.Resources.Resources.icons8_delete_file_32
        Me.btn_delete_cust.Location = New System.Drawing.Point(419, 10)
        Me.btn_delete_cust.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_delete_cust.Name = "btn_delete_cust"
        Me.btn_delete_cust.Size = New System.Drawing.Size(64, 59)
        Me.btn_delete_cust.TabIndex = 40
        Me.btn_delete_cust.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_delete_cust.UseVisualStyleBackColor = False
        '
        'btn_clear_cust
        '
        Me.btn_clear_cust.BackColor = System.Drawing.Color.Transparent
        Me.btn_clear_cust.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_clear_cust.FlatAppearance.BorderSize = 0
        Me.btn_clear_cust.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_clear_cust.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_clear_cust.ForeColor = System.Drawing.Color.Black
        Me.btn_clear_cust.Image = My.Resources.Resources.icons8_broom_32
        Me.btn_clear_cust.Location = New System.Drawing.Point(269, 10)
        Me.btn_clear_cust.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_clear_cust.Name = "btn_clear_cust"
        Me.btn_clear_cust.Size = New System.Drawing.Size(64, 59)
        Me.btn_clear_cust.TabIndex = 39
        Me.btn_clear_cust.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_clear_cust.UseVisualStyleBackColor = False
        '
        'btn_find_cust
        '
        Me.btn_find_cust.BackColor = System.Drawing.Color.Transparent
        Me.btn_find_cust.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_find_cust.FlatAppearance.BorderSize = 0
        Me.btn_find_cust.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_find_cust.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_find_cust.ForeColor = System.Drawing.Color.Black
        Me.btn_find_cust.Image = My.Resources.Resources.icons8_find_user_male_48
        Me.btn_find_cust.Location = New System.Drawing.Point(344, 10)
        Me.btn_find_cust.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_find_cust.Name = "btn_find_cust"
        Me.btn_find_cust.Size = New System.Drawing.Size(64, 59)
        Me.btn_find_cust.TabIndex = 38
        Me.btn_find_cust.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_find_cust.UseVisualStyleBackColor = False
        '
        'lbl_custom_info
        '
        Me.lbl_custom_info.AutoSize = True
        Me.lbl_custom_info.BackColor = System.Drawing.Color.Transparent
        Me.lbl_custom_info.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_custom_info.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl_custom_info.Location = New System.Drawing.Point(16, 26)
        Me.lbl_custom_info.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_custom_info.Name = "lbl_custom_info"
        Me.lbl_custom_info.Size = New System.Drawing.Size(218, 25)
        Me.lbl_custom_info.TabIndex = 37
        Me.lbl_custom_info.Text = "Customer Information"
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
        Me.btn_desktop.Location = New System.Drawing.Point(845, 4)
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
        Me.btn_exit.Location = New System.Drawing.Point(913, 4)
        Me.btn_exit.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(68, 63)
        Me.btn_exit.TabIndex = 35
        Me.btn_exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_exit.UseVisualStyleBackColor = False
        '
        'frm_pos_customer_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 797)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmb_menu)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "frm_pos_customer_master"
        Me.Text = "Pos Delivery Customer"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnl_duration.ResumeLayout(False)
        Me.pnl_duration.PerformLayout()
        Me.pnl_days.ResumeLayout(False)
        Me.pnl_days.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_customer_name As MelriLio.STextBox
    Friend WithEvents txt_other_name As MelriLio.STextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_other As MelriLio.STextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_website As MelriLio.STextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_email As MelriLio.STextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_phone As MelriLio.STextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_fax As MelriLio.STextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_flat As MelriLio.STextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_building As MelriLio.STextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_road As MelriLio.STextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_block As MelriLio.STextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmb_area As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmb_city As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_branch As MelriLio.STextBox
    Friend WithEvents txt_mobile As System.Windows.Forms.TextBox
    Friend WithEvents btn_pickup As System.Windows.Forms.Button
    Friend WithEvents btn_delivery As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents cmb_menu As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents pnl_duration As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_package As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_thu As System.Windows.Forms.CheckBox
    Friend WithEvents chk_wed As System.Windows.Forms.CheckBox
    Friend WithEvents chk_tue As System.Windows.Forms.CheckBox
    Friend WithEvents chk_mon As System.Windows.Forms.CheckBox
    Friend WithEvents chk_sun As System.Windows.Forms.CheckBox
    Friend WithEvents chk_sat As System.Windows.Forms.CheckBox
    Friend WithEvents chk_fri As System.Windows.Forms.CheckBox
    Friend WithEvents ch_all As System.Windows.Forms.CheckBox
    Friend WithEvents pnl_days As System.Windows.Forms.Panel
    Friend WithEvents cmb_member As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_member As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lbl_custom_info As System.Windows.Forms.Label
    Friend WithEvents btn_desktop As System.Windows.Forms.Button
    Friend WithEvents btn_exit As System.Windows.Forms.Button
    Friend WithEvents btn_find_cust As System.Windows.Forms.Button
    Friend WithEvents btn_clear_cust As System.Windows.Forms.Button
    Friend WithEvents btn_delete_cust As System.Windows.Forms.Button
    Friend WithEvents btn_keyboard As System.Windows.Forms.Button
    Friend WithEvents txt_cpr As MelriLio.STextBox
    Friend WithEvents lbl_cpr As System.Windows.Forms.Label
    Friend WithEvents cmb_full_address As ComboBox
    Friend WithEvents lbl_address As Label
End Class
