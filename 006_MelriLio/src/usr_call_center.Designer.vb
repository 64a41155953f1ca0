<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_call_center
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usr_call_center))
        Me.pnl_options = New System.Windows.Forms.Panel()
        Me.lbl_menu = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_phone = New System.Windows.Forms.Label()
        Me.btn_hold = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.lbl_phone_no = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_forword = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txt_other_name = New MelriLio.STextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_website = New MelriLio.STextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_email = New MelriLio.STextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_phone = New MelriLio.STextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_mobile = New MelriLio.STextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_fax = New MelriLio.STextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_other = New MelriLio.STextBox()
        Me.Label11 = New System.Windows.Forms.Label()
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txt_customer_name = New MelriLio.STextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.grp_customer_data = New System.Windows.Forms.GroupBox()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.pnl_options.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grp_customer_data.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_options
        '
        Me.pnl_options.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnl_options.Controls.Add(Me.lbl_menu)
        Me.pnl_options.Controls.Add(Me.Label1)
        Me.pnl_options.Controls.Add(Me.lbl_phone)
        Me.pnl_options.Controls.Add(Me.btn_hold)
        Me.pnl_options.Controls.Add(Me.Button14)
        Me.pnl_options.Controls.Add(Me.lbl_phone_no)
        Me.pnl_options.Controls.Add(Me.Button13)
        Me.pnl_options.Controls.Add(Me.Label3)
        Me.pnl_options.Controls.Add(Me.btn_forword)
        Me.pnl_options.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_options.Location = New System.Drawing.Point(0, 0)
        Me.pnl_options.Margin = New System.Windows.Forms.Padding(4)
        Me.pnl_options.Name = "pnl_options"
        Me.pnl_options.Size = New System.Drawing.Size(1027, 74)
        Me.pnl_options.TabIndex = 25
        '
        'lbl_menu
        '
        Me.lbl_menu.AutoSize = True
        Me.lbl_menu.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_menu.ForeColor = System.Drawing.Color.White
        Me.lbl_menu.Location = New System.Drawing.Point(547, 42)
        Me.lbl_menu.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_menu.Name = "lbl_menu"
        Me.lbl_menu.Size = New System.Drawing.Size(15, 20)
        Me.lbl_menu.TabIndex = 30
        Me.lbl_menu.Text = """"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Lime
        Me.Label1.Location = New System.Drawing.Point(452, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 25)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Menu"
        '
        'lbl_phone
        '
        Me.lbl_phone.AutoSize = True
        Me.lbl_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phone.ForeColor = System.Drawing.Color.White
        Me.lbl_phone.Location = New System.Drawing.Point(547, 10)
        Me.lbl_phone.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_phone.Name = "lbl_phone"
        Me.lbl_phone.Size = New System.Drawing.Size(15, 20)
        Me.lbl_phone.TabIndex = 3
        Me.lbl_phone.Text = """"
        '
        'btn_hold
        '
        Me.btn_hold.BackColor = System.Drawing.Color.Yellow
        Me.btn_hold.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_hold.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.btn_hold.Location = New System.Drawing.Point(299, 1)
        Me.btn_hold.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_hold.Name = "btn_hold"
        Me.btn_hold.Size = New System.Drawing.Size(149, 66)
        Me.btn_hold.TabIndex = 28
        Me.btn_hold.Text = "Hold"
        Me.btn_hold.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Red
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.White
        Me.Button14.Location = New System.Drawing.Point(1, 1)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(149, 66)
        Me.Button14.TabIndex = 26
        Me.Button14.Text = "Hangup"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'lbl_phone_no
        '
        Me.lbl_phone_no.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_phone_no.AutoSize = True
        Me.lbl_phone_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phone_no.ForeColor = System.Drawing.Color.White
        Me.lbl_phone_no.Location = New System.Drawing.Point(544, 78)
        Me.lbl_phone_no.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_phone_no.Name = "lbl_phone_no"
        Me.lbl_phone_no.Size = New System.Drawing.Size(167, 29)
        Me.lbl_phone_no.TabIndex = 1
        Me.lbl_phone_no.Text = "00000000000"
        '
        'Button13
        '
        Me.Button13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.White
        Me.Button13.Location = New System.Drawing.Point(874, 2)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(149, 66)
        Me.Button13.TabIndex = 24
        Me.Button13.Text = "Answer"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Lime
        Me.Label3.Location = New System.Drawing.Point(452, 7)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 25)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Calling :"
        '
        'btn_forword
        '
        Me.btn_forword.BackColor = System.Drawing.Color.Black
        Me.btn_forword.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_forword.ForeColor = System.Drawing.Color.White
        Me.btn_forword.Location = New System.Drawing.Point(149, 1)
        Me.btn_forword.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_forword.Name = "btn_forword"
        Me.btn_forword.Size = New System.Drawing.Size(149, 66)
        Me.btn_forword.TabIndex = 27
        Me.btn_forword.Text = "Forword"
        Me.btn_forword.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.txt_other_name)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txt_website)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txt_email)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txt_phone)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txt_mobile)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txt_fax)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(15, 102)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(935, 167)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Contact Details"
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.find_record
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.Location = New System.Drawing.Point(409, 18)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 86)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "Find"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txt_other_name
        '
        Me.txt_other_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_other_name.Location = New System.Drawing.Point(617, 66)
        Me.txt_other_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_other_name.Name = "txt_other_name"
        Me.txt_other_name.Size = New System.Drawing.Size(308, 36)
        Me.txt_other_name.TabIndex = 1
        Me.txt_other_name.Value = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(524, 78)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 17)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Other Name"
        '
        'txt_website
        '
        Me.txt_website.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_website.Location = New System.Drawing.Point(617, 20)
        Me.txt_website.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_website.Name = "txt_website"
        Me.txt_website.Size = New System.Drawing.Size(308, 36)
        Me.txt_website.TabIndex = 1
        Me.txt_website.Value = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(528, 31)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 17)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Website"
        '
        'txt_email
        '
        Me.txt_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_email.Location = New System.Drawing.Point(148, 111)
        Me.txt_email.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(335, 36)
        Me.txt_email.TabIndex = 3
        Me.txt_email.Value = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 122)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Email"
        '
        'txt_phone
        '
        Me.txt_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_phone.Location = New System.Drawing.Point(148, 66)
        Me.txt_phone.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(259, 36)
        Me.txt_phone.TabIndex = 2
        Me.txt_phone.Value = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 78)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 17)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Phone"
        '
        'txt_mobile
        '
        Me.txt_mobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mobile.Location = New System.Drawing.Point(148, 20)
        Me.txt_mobile.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_mobile.Name = "txt_mobile"
        Me.txt_mobile.Size = New System.Drawing.Size(259, 36)
        Me.txt_mobile.TabIndex = 0
        Me.txt_mobile.Value = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(21, 31)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 17)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Mobile"
        '
        'txt_fax
        '
        Me.txt_fax.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_fax.Location = New System.Drawing.Point(617, 108)
        Me.txt_fax.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_fax.Name = "txt_fax"
        Me.txt_fax.Size = New System.Drawing.Size(308, 36)
        Me.txt_fax.TabIndex = 4
        Me.txt_fax.Value = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(528, 119)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 17)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Fax"
        '
        'GroupBox2
        '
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
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(15, 277)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(933, 262)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Address Details"
        '
        'txt_other
        '
        Me.txt_other.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_other.Location = New System.Drawing.Point(147, 161)
        Me.txt_other.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_other.Multiline = True
        Me.txt_other.Name = "txt_other"
        Me.txt_other.Size = New System.Drawing.Size(777, 89)
        Me.txt_other.TabIndex = 5
        Me.txt_other.Value = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(21, 172)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 17)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Other"
        '
        'txt_branch
        '
        Me.txt_branch.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_branch.Location = New System.Drawing.Point(617, 20)
        Me.txt_branch.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_branch.Name = "txt_branch"
        Me.txt_branch.ReadOnly = True
        Me.txt_branch.Size = New System.Drawing.Size(307, 36)
        Me.txt_branch.TabIndex = 20
        Me.txt_branch.TabStop = False
        Me.txt_branch.Value = ""
        '
        'txt_flat
        '
        Me.txt_flat.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_flat.Location = New System.Drawing.Point(617, 117)
        Me.txt_flat.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_flat.Name = "txt_flat"
        Me.txt_flat.Size = New System.Drawing.Size(307, 36)
        Me.txt_flat.TabIndex = 4
        Me.txt_flat.Value = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(528, 128)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Flat"
        '
        'txt_building
        '
        Me.txt_building.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_building.Location = New System.Drawing.Point(147, 117)
        Me.txt_building.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_building.Name = "txt_building"
        Me.txt_building.Size = New System.Drawing.Size(336, 36)
        Me.txt_building.TabIndex = 3
        Me.txt_building.Value = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 128)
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
        Me.cmb_city.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_city.FormattingEnabled = True
        Me.cmb_city.Location = New System.Drawing.Point(147, 18)
        Me.cmb_city.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_city.Name = "cmb_city"
        Me.cmb_city.Size = New System.Drawing.Size(336, 37)
        Me.cmb_city.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 31)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "City"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(528, 31)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 17)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Branch"
        '
        'txt_road
        '
        Me.txt_road.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_road.Location = New System.Drawing.Point(617, 70)
        Me.txt_road.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_road.Name = "txt_road"
        Me.txt_road.Size = New System.Drawing.Size(307, 36)
        Me.txt_road.TabIndex = 2
        Me.txt_road.Value = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(528, 81)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 17)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Road"
        '
        'txt_block
        '
        Me.txt_block.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_block.Location = New System.Drawing.Point(147, 70)
        Me.txt_block.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_block.Name = "txt_block"
        Me.txt_block.Size = New System.Drawing.Size(336, 36)
        Me.txt_block.TabIndex = 1
        Me.txt_block.Value = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(21, 80)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 17)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Block"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.txt_customer_name)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(13, 22)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(937, 82)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Customer Details"
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.customer_history
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(796, 10)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(139, 70)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "History"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txt_customer_name
        '
        Me.txt_customer_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_customer_name.Location = New System.Drawing.Point(148, 25)
        Me.txt_customer_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_customer_name.Name = "txt_customer_name"
        Me.txt_customer_name.Size = New System.Drawing.Size(644, 36)
        Me.txt_customer_name.TabIndex = 0
        Me.txt_customer_name.Value = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 36)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(109, 17)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Customer Name"
        '
        'btn_ok
        '
        Me.btn_ok.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ok.Location = New System.Drawing.Point(851, 630)
        Me.btn_ok.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 70)
        Me.btn_ok.TabIndex = 29
        Me.btn_ok.Text = "Delivery Order"
        Me.btn_ok.UseVisualStyleBackColor = False
        '
        'btn_cancel
        '
        Me.btn_cancel.BackColor = System.Drawing.Color.Red
        Me.btn_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancel.Location = New System.Drawing.Point(16, 630)
        Me.btn_cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(140, 70)
        Me.btn_cancel.TabIndex = 30
        Me.btn_cancel.Text = "Close"
        Me.btn_cancel.UseVisualStyleBackColor = False
        '
        'grp_customer_data
        '
        Me.grp_customer_data.Controls.Add(Me.GroupBox1)
        Me.grp_customer_data.Controls.Add(Me.GroupBox3)
        Me.grp_customer_data.Controls.Add(Me.GroupBox2)
        Me.grp_customer_data.Controls.Add(Me.Button17)
        Me.grp_customer_data.Location = New System.Drawing.Point(25, 71)
        Me.grp_customer_data.Margin = New System.Windows.Forms.Padding(4)
        Me.grp_customer_data.Name = "grp_customer_data"
        Me.grp_customer_data.Padding = New System.Windows.Forms.Padding(4)
        Me.grp_customer_data.Size = New System.Drawing.Size(975, 556)
        Me.grp_customer_data.TabIndex = 31
        Me.grp_customer_data.TabStop = False
        '
        'Button17
        '
        Me.Button17.Image = CType(resources.GetObject("Button17.Image"), System.Drawing.Image)
        Me.Button17.Location = New System.Drawing.Point(607, 306)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(53, 43)
        Me.Button17.TabIndex = 3
        Me.Button17.UseVisualStyleBackColor = True
        Me.Button17.Visible = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Yellow
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(164, 630)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(140, 70)
        Me.Button18.TabIndex = 32
        Me.Button18.Text = "Transfer"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(683, 630)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 70)
        Me.Button1.TabIndex = 33
        Me.Button1.Text = "Pick-Up Order"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'usr_call_center
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.grp_customer_data)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.pnl_options)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "usr_call_center"
        Me.Size = New System.Drawing.Size(1027, 709)
        Me.pnl_options.ResumeLayout(False)
        Me.pnl_options.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grp_customer_data.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_options As System.Windows.Forms.Panel
    Friend WithEvents lbl_phone_no As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents btn_forword As System.Windows.Forms.Button
    Friend WithEvents btn_hold As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbl_phone As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_website As MelriLio.STextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_email As MelriLio.STextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_phone As MelriLio.STextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_mobile As MelriLio.STextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_fax As MelriLio.STextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_other As MelriLio.STextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_branch As MelriLio.STextBox
    Friend WithEvents txt_flat As MelriLio.STextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_building As MelriLio.STextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmb_city As System.Windows.Forms.ComboBox
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_road As MelriLio.STextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_block As MelriLio.STextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_other_name As MelriLio.STextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_customer_name As MelriLio.STextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents grp_customer_data As System.Windows.Forms.GroupBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lbl_menu As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
