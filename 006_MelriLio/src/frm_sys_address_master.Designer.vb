<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sys_address_master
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_flat = New MelriLio.STextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_building = New MelriLio.STextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmb_area = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmb_city = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_add_country = New System.Windows.Forms.Button()
        Me.cmb_country = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_road = New MelriLio.STextBox()
        Me.txt_block = New MelriLio.STextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_other = New MelriLio.STextBox()
        Me.Label11 = New System.Windows.Forms.Label()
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmb_type = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btn_clear_record = New System.Windows.Forms.Button()
        Me.btn_save_record = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Block"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Road"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_flat)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_building)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.cmb_area)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.cmb_city)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btn_add_country)
        Me.GroupBox1.Controls.Add(Me.cmb_country)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_road)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_block)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(319, 203)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Address Details"
        '
        'txt_flat
        '
        Me.txt_flat.Location = New System.Drawing.Point(127, 176)
        Me.txt_flat.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_flat.Name = "txt_flat"
        Me.txt_flat.Size = New System.Drawing.Size(177, 20)
        Me.txt_flat.TabIndex = 9
        Me.txt_flat.Value = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Flat"
        '
        'txt_building
        '
        Me.txt_building.Location = New System.Drawing.Point(127, 150)
        Me.txt_building.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_building.Name = "txt_building"
        Me.txt_building.Size = New System.Drawing.Size(177, 20)
        Me.txt_building.TabIndex = 8
        Me.txt_building.Value = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Building"
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.add
        Me.Button2.Location = New System.Drawing.Point(278, 70)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 23)
        Me.Button2.TabIndex = 5
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmb_area
        '
        Me.cmb_area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_area.FormattingEnabled = True
        Me.cmb_area.Location = New System.Drawing.Point(127, 71)
        Me.cmb_area.Name = "cmb_area"
        Me.cmb_area.Size = New System.Drawing.Size(151, 21)
        Me.cmb_area.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Area"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.add
        Me.Button1.Location = New System.Drawing.Point(278, 43)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmb_city
        '
        Me.cmb_city.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_city.FormattingEnabled = True
        Me.cmb_city.Location = New System.Drawing.Point(127, 44)
        Me.cmb_city.Name = "cmb_city"
        Me.cmb_city.Size = New System.Drawing.Size(151, 21)
        Me.cmb_city.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "City"
        '
        'btn_add_country
        '
        Me.btn_add_country.Image = My.Resources.Resources.add
        Me.btn_add_country.Location = New System.Drawing.Point(278, 16)
        Me.btn_add_country.Name = "btn_add_country"
        Me.btn_add_country.Size = New System.Drawing.Size(26, 23)
        Me.btn_add_country.TabIndex = 1
        Me.btn_add_country.UseVisualStyleBackColor = True
        '
        'cmb_country
        '
        Me.cmb_country.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_country.FormattingEnabled = True
        Me.cmb_country.Location = New System.Drawing.Point(127, 17)
        Me.cmb_country.Name = "cmb_country"
        Me.cmb_country.Size = New System.Drawing.Size(151, 21)
        Me.cmb_country.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Country"
        '
        'txt_road
        '
        Me.txt_road.Location = New System.Drawing.Point(127, 124)
        Me.txt_road.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_road.Name = "txt_road"
        Me.txt_road.Size = New System.Drawing.Size(177, 20)
        Me.txt_road.TabIndex = 7
        Me.txt_road.Value = ""
        '
        'txt_block
        '
        Me.txt_block.Location = New System.Drawing.Point(127, 98)
        Me.txt_block.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_block.Name = "txt_block"
        Me.txt_block.Size = New System.Drawing.Size(177, 20)
        Me.txt_block.TabIndex = 6
        Me.txt_block.Value = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txt_other)
        Me.GroupBox3.Controls.Add(Me.Label11)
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
        Me.GroupBox3.Location = New System.Drawing.Point(340, 62)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(368, 203)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Contact Details"
        '
        'txt_other
        '
        Me.txt_other.Location = New System.Drawing.Point(127, 148)
        Me.txt_other.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_other.Name = "txt_other"
        Me.txt_other.Size = New System.Drawing.Size(224, 20)
        Me.txt_other.TabIndex = 5
        Me.txt_other.Value = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(24, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Other"
        '
        'txt_website
        '
        Me.txt_website.Location = New System.Drawing.Point(127, 122)
        Me.txt_website.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_website.Name = "txt_website"
        Me.txt_website.Size = New System.Drawing.Size(224, 20)
        Me.txt_website.TabIndex = 4
        Me.txt_website.Value = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Website"
        '
        'txt_email
        '
        Me.txt_email.Location = New System.Drawing.Point(127, 96)
        Me.txt_email.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(224, 20)
        Me.txt_email.TabIndex = 3
        Me.txt_email.Value = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Email"
        '
        'txt_phone
        '
        Me.txt_phone.Location = New System.Drawing.Point(127, 70)
        Me.txt_phone.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(177, 20)
        Me.txt_phone.TabIndex = 2
        Me.txt_phone.Value = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Phone"
        '
        'txt_mobile
        '
        Me.txt_mobile.Location = New System.Drawing.Point(127, 44)
        Me.txt_mobile.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_mobile.Name = "txt_mobile"
        Me.txt_mobile.Size = New System.Drawing.Size(177, 20)
        Me.txt_mobile.TabIndex = 1
        Me.txt_mobile.Value = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(24, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Mobile"
        '
        'txt_fax
        '
        Me.txt_fax.Location = New System.Drawing.Point(127, 18)
        Me.txt_fax.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_fax.Name = "txt_fax"
        Me.txt_fax.Size = New System.Drawing.Size(177, 20)
        Me.txt_fax.TabIndex = 0
        Me.txt_fax.Value = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Fax"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.cmb_type)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(696, 43)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Address Type"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Type"
        '
        'cmb_type
        '
        Me.cmb_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_type.Enabled = False
        Me.cmb_type.FormattingEnabled = True
        Me.cmb_type.Location = New System.Drawing.Point(127, 14)
        Me.cmb_type.Name = "cmb_type"
        Me.cmb_type.Size = New System.Drawing.Size(177, 21)
        Me.cmb_type.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.btn_clear_record)
        Me.GroupBox5.Controls.Add(Me.btn_save_record)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 289)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(696, 45)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        '
        'btn_clear_record
        '
        Me.btn_clear_record.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_clear_record.Location = New System.Drawing.Point(7, 13)
        Me.btn_clear_record.Name = "btn_clear_record"
        Me.btn_clear_record.Size = New System.Drawing.Size(115, 26)
        Me.btn_clear_record.TabIndex = 10
        Me.btn_clear_record.Text = "Cancel"
        Me.btn_clear_record.UseVisualStyleBackColor = True
        '
        'btn_save_record
        '
        Me.btn_save_record.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save_record.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_save_record.Location = New System.Drawing.Point(575, 13)
        Me.btn_save_record.Name = "btn_save_record"
        Me.btn_save_record.Size = New System.Drawing.Size(115, 26)
        Me.btn_save_record.TabIndex = 8
        Me.btn_save_record.Text = "Ok"
        Me.btn_save_record.UseVisualStyleBackColor = True
        '
        'frm_sys_address_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(718, 346)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "frm_sys_address_master"
        Me.Text = "Address Master"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_block As STextBox
    Friend WithEvents txt_road As STextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_country As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_add_country As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmb_area As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmb_city As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_flat As STextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_building As STextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_email As STextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_phone As STextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_mobile As STextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_fax As STextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_other As STextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_website As STextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmb_type As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_save_record As System.Windows.Forms.Button
    Friend WithEvents btn_clear_record As System.Windows.Forms.Button
End Class
