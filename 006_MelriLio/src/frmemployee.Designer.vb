Partial Class frmemployee
    Inherits MelriLio.myform

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmemployee))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.maindata = New System.Windows.Forms.TabPage()
        Me.chk_active = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cmb_visa_type = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.grp_login = New System.Windows.Forms.GroupBox()
        Me.cmb_system_language = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmb_privilage_type = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txt_login_id = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txt_login_pass = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txt_account_id = New System.Windows.Forms.TextBox()
        Me.pcempphoto = New System.Windows.Forms.PictureBox()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtbankname = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtbankaccountcode = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtcpr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbbloodgroup = New System.Windows.Forms.ComboBox()
        Me.dtbirthdate = New System.Windows.Forms.DateTimePicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.txtpassport = New System.Windows.Forms.TextBox()
        Me.cmbreligion = New System.Windows.Forms.ComboBox()
        Me.cmbgender = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbnationality = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbsocialstate = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.joboptions = New System.Windows.Forms.TabPage()
        Me.cmb_position = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtovertimehour = New MelriLio.STextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtworkinghour = New MelriLio.STextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtbasicsalary = New MelriLio.STextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dtjoindate = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbjobs = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtjoblevel = New MelriLio.STextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.addresslist = New System.Windows.Forms.TabPage()
        Me.btn_sub_add = New System.Windows.Forms.Button()
        Me.btn_sub_edit = New System.Windows.Forms.Button()
        Me.btn_sub_delete = New System.Windows.Forms.Button()
        Me.dgaddress = New System.Windows.Forms.DataGridView()
        Me.othercontacts = New System.Windows.Forms.TabPage()
        Me.txt_contact_id = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn_clear_contact = New System.Windows.Forms.Button()
        Me.btn_save_contact = New System.Windows.Forms.Button()
        Me.btn_delete_contact = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.txtcontactdetails = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.dgempcontacts = New System.Windows.Forms.DataGridView()
        Me.cmbcontacttype = New System.Windows.Forms.ComboBox()
        Me.Qualifications = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.dgqualifications = New System.Windows.Forms.DataGridView()
        Me.languagelist = New System.Windows.Forms.TabPage()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.dglanguage = New System.Windows.Forms.DataGridView()
        Me.files = New System.Windows.Forms.TabPage()
        Me.btn_clear_file = New System.Windows.Forms.Button()
        Me.btn_save_file = New System.Windows.Forms.Button()
        Me.btn_delete_file = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.dtfileexpire = New System.Windows.Forms.DateTimePicker()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.dtfilealert = New System.Windows.Forms.DateTimePicker()
        Me.txtfiledescr = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.picfile = New System.Windows.Forms.PictureBox()
        Me.dgfiles = New System.Windows.Forms.DataGridView()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_find_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_first_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_prvious = New System.Windows.Forms.ToolStripButton()
        Me.btn_next = New System.Windows.Forms.ToolStripButton()
        Me.btn_last = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cmb_company_master = New System.Windows.Forms.ComboBox()
        Me.txt_full_name = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txt_emp_code = New MelriLio.STextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txt_short_name = New System.Windows.Forms.TextBox()
        Me.cmb_branch_master = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtempid = New MelriLio.STextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TabControl1.SuspendLayout()
        Me.maindata.SuspendLayout()
        Me.grp_login.SuspendLayout()
        CType(Me.pcempphoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.joboptions.SuspendLayout()
        Me.addresslist.SuspendLayout()
        CType(Me.dgaddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.othercontacts.SuspendLayout()
        CType(Me.dgempcontacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Qualifications.SuspendLayout()
        CType(Me.dgqualifications, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.languagelist.SuspendLayout()
        CType(Me.dglanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.files.SuspendLayout()
        CType(Me.picfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgfiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.maindata)
        Me.TabControl1.Controls.Add(Me.joboptions)
        Me.TabControl1.Controls.Add(Me.addresslist)
        Me.TabControl1.Controls.Add(Me.othercontacts)
        Me.TabControl1.Controls.Add(Me.Qualifications)
        Me.TabControl1.Controls.Add(Me.languagelist)
        Me.TabControl1.Controls.Add(Me.files)
        Me.TabControl1.Location = New System.Drawing.Point(13, 183)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1124, 451)
        Me.TabControl1.TabIndex = 0
        '
        'maindata
        '
        Me.maindata.Controls.Add(Me.chk_active)
        Me.maindata.Controls.Add(Me.Button3)
        Me.maindata.Controls.Add(Me.cmb_visa_type)
        Me.maindata.Controls.Add(Me.Button2)
        Me.maindata.Controls.Add(Me.Label52)
        Me.maindata.Controls.Add(Me.grp_login)
        Me.maindata.Controls.Add(Me.txt_account_id)
        Me.maindata.Controls.Add(Me.pcempphoto)
        Me.maindata.Controls.Add(Me.Button21)
        Me.maindata.Controls.Add(Me.GroupBox2)
        Me.maindata.Controls.Add(Me.txtcpr)
        Me.maindata.Controls.Add(Me.Label3)
        Me.maindata.Controls.Add(Me.cmbbloodgroup)
        Me.maindata.Controls.Add(Me.dtbirthdate)
        Me.maindata.Controls.Add(Me.Label34)
        Me.maindata.Controls.Add(Me.Label4)
        Me.maindata.Controls.Add(Me.Button20)
        Me.maindata.Controls.Add(Me.txtpassport)
        Me.maindata.Controls.Add(Me.cmbreligion)
        Me.maindata.Controls.Add(Me.cmbgender)
        Me.maindata.Controls.Add(Me.Label33)
        Me.maindata.Controls.Add(Me.Label5)
        Me.maindata.Controls.Add(Me.cmbnationality)
        Me.maindata.Controls.Add(Me.Label6)
        Me.maindata.Controls.Add(Me.Label24)
        Me.maindata.Controls.Add(Me.cmbsocialstate)
        Me.maindata.Controls.Add(Me.Label7)
        Me.maindata.Controls.Add(Me.Label17)
        Me.maindata.Location = New System.Drawing.Point(4, 22)
        Me.maindata.Name = "maindata"
        Me.maindata.Padding = New System.Windows.Forms.Padding(3)
        Me.maindata.Size = New System.Drawing.Size(1116, 425)
        Me.maindata.TabIndex = 5
        Me.maindata.Text = "Main Data"
        Me.maindata.UseVisualStyleBackColor = True
        '
        'chk_active
        '
        Me.chk_active.Checked = True
        Me.chk_active.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_active.Location = New System.Drawing.Point(16, 12)
        Me.chk_active.Name = "chk_active"
        Me.chk_active.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chk_active.Size = New System.Drawing.Size(119, 24)
        Me.chk_active.TabIndex = 37
        Me.chk_active.Text = "Active"
        Me.chk_active.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_active.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.delete
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(543, 45)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(88, 27)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Clear Photo"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'cmb_visa_type
        '
        Me.cmb_visa_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_visa_type.FormattingEnabled = True
        Me.cmb_visa_type.Items.AddRange(New Object() {"Company Visa", "Free Visa"})
        Me.cmb_visa_type.Location = New System.Drawing.Point(122, 267)
        Me.cmb_visa_type.Name = "cmb_visa_type"
        Me.cmb_visa_type.Size = New System.Drawing.Size(190, 21)
        Me.cmb_visa_type.TabIndex = 42
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.add
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(543, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 27)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Add Photo"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(17, 271)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(54, 13)
        Me.Label52.TabIndex = 43
        Me.Label52.Text = "Visa Type"
        '
        'grp_login
        '
        Me.grp_login.Controls.Add(Me.cmb_system_language)
        Me.grp_login.Controls.Add(Me.Label16)
        Me.grp_login.Controls.Add(Me.cmb_privilage_type)
        Me.grp_login.Controls.Add(Me.Label50)
        Me.grp_login.Controls.Add(Me.txt_login_id)
        Me.grp_login.Controls.Add(Me.Label48)
        Me.grp_login.Controls.Add(Me.txt_login_pass)
        Me.grp_login.Controls.Add(Me.Label49)
        Me.grp_login.Location = New System.Drawing.Point(392, 139)
        Me.grp_login.Name = "grp_login"
        Me.grp_login.Size = New System.Drawing.Size(344, 145)
        Me.grp_login.TabIndex = 41
        Me.grp_login.TabStop = False
        Me.grp_login.Text = "Login Settings"
        '
        'cmb_system_language
        '
        Me.cmb_system_language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_system_language.FormattingEnabled = True
        Me.cmb_system_language.Location = New System.Drawing.Point(137, 97)
        Me.cmb_system_language.Name = "cmb_system_language"
        Me.cmb_system_language.Size = New System.Drawing.Size(190, 21)
        Me.cmb_system_language.TabIndex = 39
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 101)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 13)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "System Language"
        '
        'cmb_privilage_type
        '
        Me.cmb_privilage_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_privilage_type.FormattingEnabled = True
        Me.cmb_privilage_type.Location = New System.Drawing.Point(137, 69)
        Me.cmb_privilage_type.Name = "cmb_privilage_type"
        Me.cmb_privilage_type.Size = New System.Drawing.Size(190, 21)
        Me.cmb_privilage_type.TabIndex = 37
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(14, 73)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(47, 13)
        Me.Label50.TabIndex = 38
        Me.Label50.Text = "Privilage"
        '
        'txt_login_id
        '
        Me.txt_login_id.Location = New System.Drawing.Point(137, 16)
        Me.txt_login_id.Name = "txt_login_id"
        Me.txt_login_id.Size = New System.Drawing.Size(190, 20)
        Me.txt_login_id.TabIndex = 0
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(14, 20)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(47, 13)
        Me.Label48.TabIndex = 8
        Me.Label48.Text = "Login ID"
        '
        'txt_login_pass
        '
        Me.txt_login_pass.Location = New System.Drawing.Point(137, 43)
        Me.txt_login_pass.Name = "txt_login_pass"
        Me.txt_login_pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_login_pass.Size = New System.Drawing.Size(190, 20)
        Me.txt_login_pass.TabIndex = 1
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(14, 47)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 13)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "Password"
        '
        'txt_account_id
        '
        Me.txt_account_id.Location = New System.Drawing.Point(122, 296)
        Me.txt_account_id.Name = "txt_account_id"
        Me.txt_account_id.Size = New System.Drawing.Size(190, 20)
        Me.txt_account_id.TabIndex = 40
        '
        'pcempphoto
        '
        Me.pcempphoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pcempphoto.Location = New System.Drawing.Point(392, 9)
        Me.pcempphoto.Name = "pcempphoto"
        Me.pcempphoto.Size = New System.Drawing.Size(145, 121)
        Me.pcempphoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pcempphoto.TabIndex = 0
        Me.pcempphoto.TabStop = False
        '
        'Button21
        '
        Me.Button21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button21.Image = My.Resources.Resources.add
        Me.Button21.Location = New System.Drawing.Point(282, 123)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(30, 23)
        Me.Button21.TabIndex = 39
        Me.Button21.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtbankname)
        Me.GroupBox2.Controls.Add(Me.Label36)
        Me.GroupBox2.Controls.Add(Me.txtbankaccountcode)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Location = New System.Drawing.Point(392, 296)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 74)
        Me.GroupBox2.TabIndex = 38
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transfere salary to  bank details"
        '
        'txtbankname
        '
        Me.txtbankname.Location = New System.Drawing.Point(137, 19)
        Me.txtbankname.Name = "txtbankname"
        Me.txtbankname.Size = New System.Drawing.Size(190, 20)
        Me.txtbankname.TabIndex = 0
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(14, 23)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(63, 13)
        Me.Label36.TabIndex = 8
        Me.Label36.Text = "Bank Name"
        '
        'txtbankaccountcode
        '
        Me.txtbankaccountcode.Location = New System.Drawing.Point(137, 46)
        Me.txtbankaccountcode.Name = "txtbankaccountcode"
        Me.txtbankaccountcode.Size = New System.Drawing.Size(190, 20)
        Me.txtbankaccountcode.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(14, 50)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(95, 13)
        Me.Label35.TabIndex = 6
        Me.Label35.Text = "Bank Account No."
        '
        'txtcpr
        '
        Me.txtcpr.Location = New System.Drawing.Point(122, 43)
        Me.txtcpr.Name = "txtcpr"
        Me.txtcpr.Size = New System.Drawing.Size(190, 20)
        Me.txtcpr.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "CPR No."
        '
        'cmbbloodgroup
        '
        Me.cmbbloodgroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbloodgroup.FormattingEnabled = True
        Me.cmbbloodgroup.Location = New System.Drawing.Point(122, 154)
        Me.cmbbloodgroup.Name = "cmbbloodgroup"
        Me.cmbbloodgroup.Size = New System.Drawing.Size(190, 21)
        Me.cmbbloodgroup.TabIndex = 4
        '
        'dtbirthdate
        '
        Me.dtbirthdate.Location = New System.Drawing.Point(122, 183)
        Me.dtbirthdate.Name = "dtbirthdate"
        Me.dtbirthdate.Size = New System.Drawing.Size(190, 20)
        Me.dtbirthdate.TabIndex = 5
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(17, 158)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(66, 13)
        Me.Label34.TabIndex = 36
        Me.Label34.Text = "Blood Group"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Passport No."
        '
        'Button20
        '
        Me.Button20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button20.Image = My.Resources.Resources.add
        Me.Button20.Location = New System.Drawing.Point(282, 236)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(30, 24)
        Me.Button20.TabIndex = 35
        Me.Button20.UseVisualStyleBackColor = True
        '
        'txtpassport
        '
        Me.txtpassport.Location = New System.Drawing.Point(122, 69)
        Me.txtpassport.Name = "txtpassport"
        Me.txtpassport.Size = New System.Drawing.Size(190, 20)
        Me.txtpassport.TabIndex = 1
        '
        'cmbreligion
        '
        Me.cmbreligion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbreligion.FormattingEnabled = True
        Me.cmbreligion.Location = New System.Drawing.Point(122, 237)
        Me.cmbreligion.Name = "cmbreligion"
        Me.cmbreligion.Size = New System.Drawing.Size(159, 21)
        Me.cmbreligion.TabIndex = 7
        '
        'cmbgender
        '
        Me.cmbgender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgender.FormattingEnabled = True
        Me.cmbgender.Location = New System.Drawing.Point(122, 95)
        Me.cmbgender.Name = "cmbgender"
        Me.cmbgender.Size = New System.Drawing.Size(190, 21)
        Me.cmbgender.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(17, 241)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 18
        Me.Label33.Text = "Religion"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Gender"
        '
        'cmbnationality
        '
        Me.cmbnationality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbnationality.FormattingEnabled = True
        Me.cmbnationality.Location = New System.Drawing.Point(122, 124)
        Me.cmbnationality.Name = "cmbnationality"
        Me.cmbnationality.Size = New System.Drawing.Size(159, 21)
        Me.cmbnationality.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Birth Date"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(17, 128)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 13)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "Nationality"
        '
        'cmbsocialstate
        '
        Me.cmbsocialstate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsocialstate.FormattingEnabled = True
        Me.cmbsocialstate.Location = New System.Drawing.Point(122, 209)
        Me.cmbsocialstate.Name = "cmbsocialstate"
        Me.cmbsocialstate.Size = New System.Drawing.Size(190, 21)
        Me.cmbsocialstate.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 213)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Social State"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(17, 300)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Account Code"
        '
        'joboptions
        '
        Me.joboptions.Controls.Add(Me.cmb_position)
        Me.joboptions.Controls.Add(Me.Label47)
        Me.joboptions.Controls.Add(Me.Label14)
        Me.joboptions.Controls.Add(Me.txtovertimehour)
        Me.joboptions.Controls.Add(Me.Label13)
        Me.joboptions.Controls.Add(Me.txtworkinghour)
        Me.joboptions.Controls.Add(Me.Label12)
        Me.joboptions.Controls.Add(Me.txtbasicsalary)
        Me.joboptions.Controls.Add(Me.DateTimePicker1)
        Me.joboptions.Controls.Add(Me.Label11)
        Me.joboptions.Controls.Add(Me.dtjoindate)
        Me.joboptions.Controls.Add(Me.Label8)
        Me.joboptions.Controls.Add(Me.Button1)
        Me.joboptions.Controls.Add(Me.cmbjobs)
        Me.joboptions.Controls.Add(Me.Label9)
        Me.joboptions.Controls.Add(Me.txtjoblevel)
        Me.joboptions.Controls.Add(Me.Label10)
        Me.joboptions.Location = New System.Drawing.Point(4, 22)
        Me.joboptions.Name = "joboptions"
        Me.joboptions.Padding = New System.Windows.Forms.Padding(3)
        Me.joboptions.Size = New System.Drawing.Size(1116, 425)
        Me.joboptions.TabIndex = 2
        Me.joboptions.Text = "Work options"
        Me.joboptions.UseVisualStyleBackColor = True
        '
        'cmb_position
        '
        Me.cmb_position.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_position.FormattingEnabled = True
        Me.cmb_position.Location = New System.Drawing.Point(224, 85)
        Me.cmb_position.Name = "cmb_position"
        Me.cmb_position.Size = New System.Drawing.Size(223, 21)
        Me.cmb_position.TabIndex = 42
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(21, 89)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(44, 13)
        Me.Label47.TabIndex = 43
        Me.Label47.Text = "Position"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 239)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(163, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Overtime Per Hour (Each 1 Hour)"
        '
        'txtovertimehour
        '
        Me.txtovertimehour.Location = New System.Drawing.Point(224, 235)
        Me.txtovertimehour.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txtovertimehour.Name = "txtovertimehour"
        Me.txtovertimehour.Size = New System.Drawing.Size(110, 20)
        Me.txtovertimehour.TabIndex = 8
        Me.txtovertimehour.Text = "0"
        Me.txtovertimehour.Value = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(21, 210)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Working Hour Count"
        '
        'txtworkinghour
        '
        Me.txtworkinghour.Location = New System.Drawing.Point(224, 206)
        Me.txtworkinghour.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txtworkinghour.Name = "txtworkinghour"
        Me.txtworkinghour.Size = New System.Drawing.Size(110, 20)
        Me.txtworkinghour.TabIndex = 7
        Me.txtworkinghour.Text = "0"
        Me.txtworkinghour.Value = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(21, 182)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Basic Salary"
        '
        'txtbasicsalary
        '
        Me.txtbasicsalary.Location = New System.Drawing.Point(224, 178)
        Me.txtbasicsalary.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txtbasicsalary.Name = "txtbasicsalary"
        Me.txtbasicsalary.Size = New System.Drawing.Size(110, 20)
        Me.txtbasicsalary.TabIndex = 6
        Me.txtbasicsalary.Text = "0"
        Me.txtbasicsalary.Value = "0"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Location = New System.Drawing.Point(224, 148)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(223, 21)
        Me.DateTimePicker1.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(21, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "End Date"
        '
        'dtjoindate
        '
        Me.dtjoindate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtjoindate.Location = New System.Drawing.Point(224, 118)
        Me.dtjoindate.Name = "dtjoindate"
        Me.dtjoindate.Size = New System.Drawing.Size(223, 21)
        Me.dtjoindate.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 122)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Joined Date"
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Image = My.Resources.Resources.add
        Me.Button1.Location = New System.Drawing.Point(420, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 25)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbjobs
        '
        Me.cmbjobs.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbjobs.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjobs.FormattingEnabled = True
        Me.cmbjobs.Location = New System.Drawing.Point(224, 25)
        Me.cmbjobs.Name = "cmbjobs"
        Me.cmbjobs.Size = New System.Drawing.Size(195, 21)
        Me.cmbjobs.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Department"
        '
        'txtjoblevel
        '
        Me.txtjoblevel.Location = New System.Drawing.Point(224, 57)
        Me.txtjoblevel.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txtjoblevel.Name = "txtjoblevel"
        Me.txtjoblevel.ReadOnly = True
        Me.txtjoblevel.Size = New System.Drawing.Size(223, 20)
        Me.txtjoblevel.TabIndex = 18
        Me.txtjoblevel.Text = "0"
        Me.txtjoblevel.Value = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(21, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Job Level"
        '
        'addresslist
        '
        Me.addresslist.Controls.Add(Me.btn_sub_add)
        Me.addresslist.Controls.Add(Me.btn_sub_edit)
        Me.addresslist.Controls.Add(Me.btn_sub_delete)
        Me.addresslist.Controls.Add(Me.dgaddress)
        Me.addresslist.Location = New System.Drawing.Point(4, 22)
        Me.addresslist.Name = "addresslist"
        Me.addresslist.Padding = New System.Windows.Forms.Padding(3)
        Me.addresslist.Size = New System.Drawing.Size(913, 425)
        Me.addresslist.TabIndex = 0
        Me.addresslist.Text = "Address List"
        Me.addresslist.UseVisualStyleBackColor = True
        '
        'btn_sub_add
        '
        Me.btn_sub_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_sub_add.Image = CType(resources.GetObject("btn_sub_add.Image"), System.Drawing.Image)
        Me.btn_sub_add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_add.Location = New System.Drawing.Point(7, 376)
        Me.btn_sub_add.Name = "btn_sub_add"
        Me.btn_sub_add.Size = New System.Drawing.Size(115, 34)
        Me.btn_sub_add.TabIndex = 27
        Me.btn_sub_add.Text = "Add Address"
        Me.btn_sub_add.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_add.UseVisualStyleBackColor = True
        '
        'btn_sub_edit
        '
        Me.btn_sub_edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_sub_edit.Image = CType(resources.GetObject("btn_sub_edit.Image"), System.Drawing.Image)
        Me.btn_sub_edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_edit.Location = New System.Drawing.Point(127, 376)
        Me.btn_sub_edit.Name = "btn_sub_edit"
        Me.btn_sub_edit.Size = New System.Drawing.Size(115, 34)
        Me.btn_sub_edit.TabIndex = 26
        Me.btn_sub_edit.Text = "Edit Address"
        Me.btn_sub_edit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_edit.UseVisualStyleBackColor = True
        '
        'btn_sub_delete
        '
        Me.btn_sub_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_sub_delete.Image = CType(resources.GetObject("btn_sub_delete.Image"), System.Drawing.Image)
        Me.btn_sub_delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_delete.Location = New System.Drawing.Point(247, 376)
        Me.btn_sub_delete.Name = "btn_sub_delete"
        Me.btn_sub_delete.Size = New System.Drawing.Size(115, 34)
        Me.btn_sub_delete.TabIndex = 25
        Me.btn_sub_delete.Text = "Remove Address"
        Me.btn_sub_delete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_delete.UseVisualStyleBackColor = True
        '
        'dgaddress
        '
        Me.dgaddress.AllowUserToAddRows = False
        Me.dgaddress.AllowUserToDeleteRows = False
        Me.dgaddress.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgaddress.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgaddress.ColumnHeadersHeight = 40
        Me.dgaddress.Location = New System.Drawing.Point(8, 9)
        Me.dgaddress.Name = "dgaddress"
        Me.dgaddress.ReadOnly = True
        Me.dgaddress.RowTemplate.Height = 30
        Me.dgaddress.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgaddress.Size = New System.Drawing.Size(886, 361)
        Me.dgaddress.TabIndex = 4
        '
        'othercontacts
        '
        Me.othercontacts.Controls.Add(Me.txt_contact_id)
        Me.othercontacts.Controls.Add(Me.Label15)
        Me.othercontacts.Controls.Add(Me.btn_clear_contact)
        Me.othercontacts.Controls.Add(Me.btn_save_contact)
        Me.othercontacts.Controls.Add(Me.btn_delete_contact)
        Me.othercontacts.Controls.Add(Me.Button12)
        Me.othercontacts.Controls.Add(Me.txtcontactdetails)
        Me.othercontacts.Controls.Add(Me.Label26)
        Me.othercontacts.Controls.Add(Me.Label25)
        Me.othercontacts.Controls.Add(Me.dgempcontacts)
        Me.othercontacts.Controls.Add(Me.cmbcontacttype)
        Me.othercontacts.Location = New System.Drawing.Point(4, 22)
        Me.othercontacts.Name = "othercontacts"
        Me.othercontacts.Padding = New System.Windows.Forms.Padding(3)
        Me.othercontacts.Size = New System.Drawing.Size(913, 425)
        Me.othercontacts.TabIndex = 4
        Me.othercontacts.Text = "Other Contacts"
        Me.othercontacts.UseVisualStyleBackColor = True
        '
        'txt_contact_id
        '
        Me.txt_contact_id.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_contact_id.Location = New System.Drawing.Point(137, 239)
        Me.txt_contact_id.Name = "txt_contact_id"
        Me.txt_contact_id.ReadOnly = True
        Me.txt_contact_id.Size = New System.Drawing.Size(140, 20)
        Me.txt_contact_id.TabIndex = 34
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 243)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Contact ID"
        '
        'btn_clear_contact
        '
        Me.btn_clear_contact.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_clear_contact.Image = My.Resources.Resources.clear_16
        Me.btn_clear_contact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_clear_contact.Location = New System.Drawing.Point(240, 334)
        Me.btn_clear_contact.Name = "btn_clear_contact"
        Me.btn_clear_contact.Size = New System.Drawing.Size(115, 34)
        Me.btn_clear_contact.TabIndex = 33
        Me.btn_clear_contact.Text = "New Contact"
        Me.btn_clear_contact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_clear_contact.UseVisualStyleBackColor = True
        '
        'btn_save_contact
        '
        Me.btn_save_contact.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_save_contact.Image = My.Resources.Resources.Save_16x16
        Me.btn_save_contact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_save_contact.Location = New System.Drawing.Point(360, 334)
        Me.btn_save_contact.Name = "btn_save_contact"
        Me.btn_save_contact.Size = New System.Drawing.Size(115, 34)
        Me.btn_save_contact.TabIndex = 32
        Me.btn_save_contact.Text = "Save Contact"
        Me.btn_save_contact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_save_contact.UseVisualStyleBackColor = True
        '
        'btn_delete_contact
        '
        Me.btn_delete_contact.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_delete_contact.Image = CType(resources.GetObject("btn_delete_contact.Image"), System.Drawing.Image)
        Me.btn_delete_contact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_delete_contact.Location = New System.Drawing.Point(480, 334)
        Me.btn_delete_contact.Name = "btn_delete_contact"
        Me.btn_delete_contact.Size = New System.Drawing.Size(115, 34)
        Me.btn_delete_contact.TabIndex = 31
        Me.btn_delete_contact.Text = "Delete Contact"
        Me.btn_delete_contact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_delete_contact.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button12.Image = My.Resources.Resources.add
        Me.Button12.Location = New System.Drawing.Point(434, 262)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(30, 25)
        Me.Button12.TabIndex = 0
        Me.Button12.UseVisualStyleBackColor = True
        '
        'txtcontactdetails
        '
        Me.txtcontactdetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcontactdetails.Location = New System.Drawing.Point(137, 295)
        Me.txtcontactdetails.Name = "txtcontactdetails"
        Me.txtcontactdetails.Size = New System.Drawing.Size(327, 20)
        Me.txtcontactdetails.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(14, 299)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(79, 13)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "Contact Details"
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(13, 268)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(71, 13)
        Me.Label25.TabIndex = 27
        Me.Label25.Text = "Contact Type"
        '
        'dgempcontacts
        '
        Me.dgempcontacts.AllowUserToAddRows = False
        Me.dgempcontacts.AllowUserToDeleteRows = False
        Me.dgempcontacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgempcontacts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgempcontacts.ColumnHeadersHeight = 40
        Me.dgempcontacts.Location = New System.Drawing.Point(8, 6)
        Me.dgempcontacts.Name = "dgempcontacts"
        Me.dgempcontacts.ReadOnly = True
        Me.dgempcontacts.RowTemplate.Height = 30
        Me.dgempcontacts.Size = New System.Drawing.Size(817, 223)
        Me.dgempcontacts.TabIndex = 30
        '
        'cmbcontacttype
        '
        Me.cmbcontacttype.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbcontacttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcontacttype.FormattingEnabled = True
        Me.cmbcontacttype.Location = New System.Drawing.Point(137, 264)
        Me.cmbcontacttype.Name = "cmbcontacttype"
        Me.cmbcontacttype.Size = New System.Drawing.Size(296, 21)
        Me.cmbcontacttype.TabIndex = 1
        '
        'Qualifications
        '
        Me.Qualifications.Controls.Add(Me.Button4)
        Me.Qualifications.Controls.Add(Me.Button5)
        Me.Qualifications.Controls.Add(Me.Button6)
        Me.Qualifications.Controls.Add(Me.dgqualifications)
        Me.Qualifications.Location = New System.Drawing.Point(4, 22)
        Me.Qualifications.Name = "Qualifications"
        Me.Qualifications.Padding = New System.Windows.Forms.Padding(3)
        Me.Qualifications.Size = New System.Drawing.Size(913, 425)
        Me.Qualifications.TabIndex = 1
        Me.Qualifications.Text = "Qualifications"
        Me.Qualifications.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(9, 381)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(115, 34)
        Me.Button4.TabIndex = 56
        Me.Button4.Text = "Add Qualification"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(129, 381)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(115, 34)
        Me.Button5.TabIndex = 55
        Me.Button5.Text = "Edit Qualification"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.Location = New System.Drawing.Point(249, 381)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(162, 34)
        Me.Button6.TabIndex = 54
        Me.Button6.Text = "Remove Qualification"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.UseVisualStyleBackColor = True
        '
        'dgqualifications
        '
        Me.dgqualifications.AllowUserToAddRows = False
        Me.dgqualifications.AllowUserToDeleteRows = False
        Me.dgqualifications.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgqualifications.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgqualifications.ColumnHeadersHeight = 40
        Me.dgqualifications.Location = New System.Drawing.Point(9, 6)
        Me.dgqualifications.Name = "dgqualifications"
        Me.dgqualifications.ReadOnly = True
        Me.dgqualifications.RowTemplate.Height = 30
        Me.dgqualifications.Size = New System.Drawing.Size(876, 367)
        Me.dgqualifications.TabIndex = 51
        '
        'languagelist
        '
        Me.languagelist.Controls.Add(Me.Button7)
        Me.languagelist.Controls.Add(Me.Button8)
        Me.languagelist.Controls.Add(Me.Button9)
        Me.languagelist.Controls.Add(Me.dglanguage)
        Me.languagelist.Location = New System.Drawing.Point(4, 22)
        Me.languagelist.Name = "languagelist"
        Me.languagelist.Padding = New System.Windows.Forms.Padding(3)
        Me.languagelist.Size = New System.Drawing.Size(913, 425)
        Me.languagelist.TabIndex = 6
        Me.languagelist.Text = "Language List"
        Me.languagelist.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.Location = New System.Drawing.Point(10, 383)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(115, 34)
        Me.Button7.TabIndex = 59
        Me.Button7.Text = "Add Language"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button8.Location = New System.Drawing.Point(130, 383)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(115, 34)
        Me.Button8.TabIndex = 58
        Me.Button8.Text = "Edit Language"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button9.Location = New System.Drawing.Point(250, 383)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(162, 34)
        Me.Button9.TabIndex = 57
        Me.Button9.Text = "Remove Language"
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button9.UseVisualStyleBackColor = True
        '
        'dglanguage
        '
        Me.dglanguage.AllowUserToAddRows = False
        Me.dglanguage.AllowUserToDeleteRows = False
        Me.dglanguage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dglanguage.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dglanguage.ColumnHeadersHeight = 40
        Me.dglanguage.Location = New System.Drawing.Point(9, 9)
        Me.dglanguage.Name = "dglanguage"
        Me.dglanguage.ReadOnly = True
        Me.dglanguage.RowTemplate.Height = 30
        Me.dglanguage.Size = New System.Drawing.Size(892, 368)
        Me.dglanguage.TabIndex = 39
        '
        'files
        '
        Me.files.Controls.Add(Me.btn_clear_file)
        Me.files.Controls.Add(Me.btn_save_file)
        Me.files.Controls.Add(Me.btn_delete_file)
        Me.files.Controls.Add(Me.Label45)
        Me.files.Controls.Add(Me.dtfileexpire)
        Me.files.Controls.Add(Me.Label44)
        Me.files.Controls.Add(Me.dtfilealert)
        Me.files.Controls.Add(Me.txtfiledescr)
        Me.files.Controls.Add(Me.Label43)
        Me.files.Controls.Add(Me.picfile)
        Me.files.Controls.Add(Me.dgfiles)
        Me.files.Controls.Add(Me.Button26)
        Me.files.Location = New System.Drawing.Point(4, 22)
        Me.files.Name = "files"
        Me.files.Padding = New System.Windows.Forms.Padding(3)
        Me.files.Size = New System.Drawing.Size(913, 425)
        Me.files.TabIndex = 7
        Me.files.Text = "Employee Documents"
        Me.files.UseVisualStyleBackColor = True
        '
        'btn_clear_file
        '
        Me.btn_clear_file.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_clear_file.Image = My.Resources.Resources.clear_16
        Me.btn_clear_file.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_clear_file.Location = New System.Drawing.Point(22, 380)
        Me.btn_clear_file.Name = "btn_clear_file"
        Me.btn_clear_file.Size = New System.Drawing.Size(115, 34)
        Me.btn_clear_file.TabIndex = 65
        Me.btn_clear_file.Text = "Clear Language"
        Me.btn_clear_file.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_clear_file.UseVisualStyleBackColor = True
        '
        'btn_save_file
        '
        Me.btn_save_file.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_save_file.Image = My.Resources.Resources.Save_16x16
        Me.btn_save_file.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_save_file.Location = New System.Drawing.Point(142, 380)
        Me.btn_save_file.Name = "btn_save_file"
        Me.btn_save_file.Size = New System.Drawing.Size(115, 34)
        Me.btn_save_file.TabIndex = 64
        Me.btn_save_file.Text = "Save File"
        Me.btn_save_file.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_save_file.UseVisualStyleBackColor = True
        '
        'btn_delete_file
        '
        Me.btn_delete_file.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_delete_file.Image = CType(resources.GetObject("btn_delete_file.Image"), System.Drawing.Image)
        Me.btn_delete_file.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_delete_file.Location = New System.Drawing.Point(262, 380)
        Me.btn_delete_file.Name = "btn_delete_file"
        Me.btn_delete_file.Size = New System.Drawing.Size(115, 34)
        Me.btn_delete_file.TabIndex = 63
        Me.btn_delete_file.Text = "Remove File"
        Me.btn_delete_file.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_delete_file.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(19, 47)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(62, 13)
        Me.Label45.TabIndex = 62
        Me.Label45.Text = "Expire Date"
        '
        'dtfileexpire
        '
        Me.dtfileexpire.Location = New System.Drawing.Point(180, 43)
        Me.dtfileexpire.Name = "dtfileexpire"
        Me.dtfileexpire.Size = New System.Drawing.Size(259, 20)
        Me.dtfileexpire.TabIndex = 61
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(19, 73)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(65, 13)
        Me.Label44.TabIndex = 60
        Me.Label44.Text = "Date of alert"
        '
        'dtfilealert
        '
        Me.dtfilealert.Location = New System.Drawing.Point(180, 69)
        Me.dtfilealert.Name = "dtfilealert"
        Me.dtfilealert.Size = New System.Drawing.Size(259, 20)
        Me.dtfilealert.TabIndex = 59
        '
        'txtfiledescr
        '
        Me.txtfiledescr.Location = New System.Drawing.Point(180, 17)
        Me.txtfiledescr.Name = "txtfiledescr"
        Me.txtfiledescr.Size = New System.Drawing.Size(259, 20)
        Me.txtfiledescr.TabIndex = 58
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(19, 21)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(79, 13)
        Me.Label43.TabIndex = 57
        Me.Label43.Text = "File Description"
        '
        'picfile
        '
        Me.picfile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfile.Location = New System.Drawing.Point(445, 11)
        Me.picfile.Name = "picfile"
        Me.picfile.Size = New System.Drawing.Size(173, 91)
        Me.picfile.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfile.TabIndex = 56
        Me.picfile.TabStop = False
        '
        'dgfiles
        '
        Me.dgfiles.AllowUserToAddRows = False
        Me.dgfiles.AllowUserToDeleteRows = False
        Me.dgfiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgfiles.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgfiles.ColumnHeadersHeight = 40
        Me.dgfiles.Location = New System.Drawing.Point(22, 108)
        Me.dgfiles.Name = "dgfiles"
        Me.dgfiles.ReadOnly = True
        Me.dgfiles.RowHeadersVisible = False
        Me.dgfiles.RowTemplate.Height = 30
        Me.dgfiles.Size = New System.Drawing.Size(736, 266)
        Me.dgfiles.TabIndex = 52
        '
        'Button26
        '
        Me.Button26.Image = My.Resources.Resources.load_document16
        Me.Button26.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button26.Location = New System.Drawing.Point(624, 11)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(134, 91)
        Me.Button26.TabIndex = 0
        Me.Button26.Text = "Upload File"
        Me.Button26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button26.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.light
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.btn_clear_record, Me.btn_update_record, Me.btn_delete_record, Me.btn_find_record, Me.btn_first_record, Me.btn_prvious, Me.btn_next, Me.btn_last, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1150, 70)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.btn_find_record.Image = My.Resources.Resources.icons8_find_user_male_48
        Me.btn_find_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_find_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_find_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_find_record.Name = "btn_find_record"
        Me.btn_find_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_find_record.Text = "&Find"
        Me.btn_find_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_find_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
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
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton1.Image = My.Resources.Resources.find_record
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(100, 60)
        Me.ToolStripButton1.Text = "Print Application"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton2.Image = My.Resources.Resources.icons8_cancel_48__3_
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(80, 60)
        Me.ToolStripButton2.Text = "Close"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.cmb_company_master)
        Me.GroupBox1.Controls.Add(Me.txt_full_name)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.txt_emp_code)
        Me.GroupBox1.Controls.Add(Me.Label51)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.txt_short_name)
        Me.GroupBox1.Controls.Add(Me.cmb_branch_master)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtempid)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1124, 109)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Main Data"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(16, 52)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(51, 13)
        Me.Label54.TabIndex = 36
        Me.Label54.Text = "Company"
        '
        'cmb_company_master
        '
        Me.cmb_company_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_company_master.FormattingEnabled = True
        Me.cmb_company_master.Location = New System.Drawing.Point(126, 48)
        Me.cmb_company_master.Name = "cmb_company_master"
        Me.cmb_company_master.Size = New System.Drawing.Size(172, 21)
        Me.cmb_company_master.TabIndex = 35
        '
        'txt_full_name
        '
        Me.txt_full_name.Location = New System.Drawing.Point(455, 22)
        Me.txt_full_name.Name = "txt_full_name"
        Me.txt_full_name.Size = New System.Drawing.Size(331, 20)
        Me.txt_full_name.TabIndex = 33
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(337, 26)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(54, 13)
        Me.Label53.TabIndex = 34
        Me.Label53.Text = "Full Name"
        '
        'txt_emp_code
        '
        Me.txt_emp_code.Location = New System.Drawing.Point(126, 75)
        Me.txt_emp_code.Name = "txt_emp_code"
        Me.txt_emp_code.Size = New System.Drawing.Size(172, 20)
        Me.txt_emp_code.TabIndex = 32
        Me.txt_emp_code.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_emp_code.Value = ""
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(16, 79)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(81, 13)
        Me.Label51.TabIndex = 31
        Me.Label51.Text = "Employee Code"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(337, 79)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(41, 13)
        Me.Label38.TabIndex = 30
        Me.Label38.Text = "Branch"
        '
        'txt_short_name
        '
        Me.txt_short_name.Location = New System.Drawing.Point(455, 48)
        Me.txt_short_name.Name = "txt_short_name"
        Me.txt_short_name.Size = New System.Drawing.Size(331, 20)
        Me.txt_short_name.TabIndex = 0
        '
        'cmb_branch_master
        '
        Me.cmb_branch_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_branch_master.FormattingEnabled = True
        Me.cmb_branch_master.Location = New System.Drawing.Point(455, 75)
        Me.cmb_branch_master.Name = "cmb_branch_master"
        Me.cmb_branch_master.Size = New System.Drawing.Size(331, 21)
        Me.cmb_branch_master.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(337, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Short Name"
        '
        'txtempid
        '
        Me.txtempid.Location = New System.Drawing.Point(126, 22)
        Me.txtempid.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txtempid.Name = "txtempid"
        Me.txtempid.ReadOnly = True
        Me.txtempid.Size = New System.Drawing.Size(172, 20)
        Me.txtempid.TabIndex = 1
        Me.txtempid.Text = "0"
        Me.txtempid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtempid.Value = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Employee ID"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton4.AutoSize = False
        Me.ToolStripButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton4.Image = My.Resources.Resources.icons8_minimize_window_48
        Me.ToolStripButton4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(80, 60)
        Me.ToolStripButton4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.AutoSize = False
        Me.ToolStripButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton3.Image = My.Resources.Resources.icons8_keyboard_48
        Me.ToolStripButton3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(80, 60)
        Me.ToolStripButton3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.light
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(2, 0, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(98, 68)
        Me.ToolStripLabel1.Text = "Employee"
        '
        'frmemployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1150, 645)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmemployee"
        Me.Text = "Employee Data"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.maindata.ResumeLayout(False)
        Me.maindata.PerformLayout()
        Me.grp_login.ResumeLayout(False)
        Me.grp_login.PerformLayout()
        CType(Me.pcempphoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.joboptions.ResumeLayout(False)
        Me.joboptions.PerformLayout()
        Me.addresslist.ResumeLayout(False)
        CType(Me.dgaddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.othercontacts.ResumeLayout(False)
        Me.othercontacts.PerformLayout()
        CType(Me.dgempcontacts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Qualifications.ResumeLayout(False)
        CType(Me.dgqualifications, System.ComponentModel.ISupportInitialize).EndInit()
        Me.languagelist.ResumeLayout(False)
        CType(Me.dglanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.files.ResumeLayout(False)
        Me.files.PerformLayout()
        CType(Me.picfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgfiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
