<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_add_database
    Inherits System.Windows.Forms.Form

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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.grp_new_database = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_company_name = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grp_users = New System.Windows.Forms.GroupBox()
        Me.btn_pick_connection = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_password = New System.Windows.Forms.TextBox()
        Me.txt_user_id = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_database = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbServer = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.pnl_path = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.lst_timing = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_path = New System.Windows.Forms.TextBox()
        Me.btn_path = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmb_system_type_id = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_new_database.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_users.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnl_path.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = My.Resources.Resources.sqlserverLOGO
        Me.PictureBox1.Location = New System.Drawing.Point(7, 5)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(303, 66)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'grp_new_database
        '
        Me.grp_new_database.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_new_database.BackColor = System.Drawing.Color.Transparent
        Me.grp_new_database.Controls.Add(Me.cmb_system_type_id)
        Me.grp_new_database.Controls.Add(Me.Label9)
        Me.grp_new_database.Controls.Add(Me.NumericUpDown1)
        Me.grp_new_database.Controls.Add(Me.Label8)
        Me.grp_new_database.Controls.Add(Me.Label6)
        Me.grp_new_database.Controls.Add(Me.txt_company_name)
        Me.grp_new_database.Controls.Add(Me.Label5)
        Me.grp_new_database.Controls.Add(Me.grp_users)
        Me.grp_new_database.Controls.Add(Me.cmb_database)
        Me.grp_new_database.Controls.Add(Me.Button2)
        Me.grp_new_database.Controls.Add(Me.Label1)
        Me.grp_new_database.Controls.Add(Me.cmbServer)
        Me.grp_new_database.Location = New System.Drawing.Point(12, 84)
        Me.grp_new_database.Margin = New System.Windows.Forms.Padding(4)
        Me.grp_new_database.Name = "grp_new_database"
        Me.grp_new_database.Padding = New System.Windows.Forms.Padding(4)
        Me.grp_new_database.Size = New System.Drawing.Size(919, 276)
        Me.grp_new_database.TabIndex = 8
        Me.grp_new_database.TabStop = False
        Me.grp_new_database.Text = "Database Connection"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(583, 199)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 17)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "File Count"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(683, 196)
        Me.NumericUpDown1.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(160, 22)
        Me.NumericUpDown1.TabIndex = 16
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 201)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Company Name"
        '
        'txt_company_name
        '
        Me.txt_company_name.Location = New System.Drawing.Point(147, 196)
        Me.txt_company_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_company_name.Name = "txt_company_name"
        Me.txt_company_name.Size = New System.Drawing.Size(296, 22)
        Me.txt_company_name.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 167)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Database"
        '
        'grp_users
        '
        Me.grp_users.Controls.Add(Me.btn_pick_connection)
        Me.grp_users.Controls.Add(Me.Button1)
        Me.grp_users.Controls.Add(Me.txt_password)
        Me.grp_users.Controls.Add(Me.txt_user_id)
        Me.grp_users.Controls.Add(Me.Label3)
        Me.grp_users.Controls.Add(Me.Label2)
        Me.grp_users.Location = New System.Drawing.Point(20, 64)
        Me.grp_users.Margin = New System.Windows.Forms.Padding(4)
        Me.grp_users.Name = "grp_users"
        Me.grp_users.Padding = New System.Windows.Forms.Padding(4)
        Me.grp_users.Size = New System.Drawing.Size(888, 91)
        Me.grp_users.TabIndex = 4
        Me.grp_users.TabStop = False
        Me.grp_users.Text = "Login Details"
        '
        'btn_pick_connection
        '
        Me.btn_pick_connection.Location = New System.Drawing.Point(736, 17)
        Me.btn_pick_connection.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_pick_connection.Name = "btn_pick_connection"
        Me.btn_pick_connection.Size = New System.Drawing.Size(152, 63)
        Me.btn_pick_connection.TabIndex = 5
        Me.btn_pick_connection.Text = "Pick Connection"
        Me.btn_pick_connection.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(428, 52)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 28)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Default"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(128, 53)
        Me.txt_password.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_password.Size = New System.Drawing.Size(295, 22)
        Me.txt_password.TabIndex = 3
        Me.txt_password.Text = "YOUR_PASSWORD"
        '
        'txt_user_id
        '
        Me.txt_user_id.Location = New System.Drawing.Point(128, 21)
        Me.txt_user_id.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_user_id.Name = "txt_user_id"
        Me.txt_user_id.Size = New System.Drawing.Size(295, 22)
        Me.txt_user_id.TabIndex = 2
        Me.txt_user_id.Text = "sa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 58)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 17)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Password"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 26)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "User Name"
        '
        'cmb_database
        '
        Me.cmb_database.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_database.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_database.FormattingEnabled = True
        Me.cmb_database.Location = New System.Drawing.Point(147, 162)
        Me.cmb_database.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_database.Name = "cmb_database"
        Me.cmb_database.Size = New System.Drawing.Size(296, 24)
        Me.cmb_database.TabIndex = 10
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(832, 25)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 28)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Refresh"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 31)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Server Name"
        '
        'cmbServer
        '
        Me.cmbServer.FormattingEnabled = True
        Me.cmbServer.Location = New System.Drawing.Point(147, 26)
        Me.cmbServer.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbServer.Name = "cmbServer"
        Me.cmbServer.Size = New System.Drawing.Size(676, 24)
        Me.cmbServer.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 588)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 46)
        Me.Panel1.TabIndex = 9
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(4, 6)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(136, 34)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Cancel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(799, 6)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(136, 34)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Ok"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'pnl_path
        '
        Me.pnl_path.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_path.Controls.Add(Me.Button6)
        Me.pnl_path.Controls.Add(Me.lst_timing)
        Me.pnl_path.Controls.Add(Me.Label7)
        Me.pnl_path.Controls.Add(Me.Button5)
        Me.pnl_path.Controls.Add(Me.Label4)
        Me.pnl_path.Controls.Add(Me.txt_path)
        Me.pnl_path.Controls.Add(Me.btn_path)
        Me.pnl_path.Location = New System.Drawing.Point(12, 382)
        Me.pnl_path.Margin = New System.Windows.Forms.Padding(4)
        Me.pnl_path.Name = "pnl_path"
        Me.pnl_path.Padding = New System.Windows.Forms.Padding(4)
        Me.pnl_path.Size = New System.Drawing.Size(919, 200)
        Me.pnl_path.TabIndex = 10
        Me.pnl_path.TabStop = False
        Me.pnl_path.Text = "Backup Path"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(316, 112)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(153, 28)
        Me.Button6.TabIndex = 18
        Me.Button6.Text = "Remove Time"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'lst_timing
        '
        Me.lst_timing.FormattingEnabled = True
        Me.lst_timing.IntegralHeight = False
        Me.lst_timing.ItemHeight = 16
        Me.lst_timing.Location = New System.Drawing.Point(148, 55)
        Me.lst_timing.Margin = New System.Windows.Forms.Padding(4)
        Me.lst_timing.Name = "lst_timing"
        Me.lst_timing.Size = New System.Drawing.Size(159, 128)
        Me.lst_timing.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 55)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Timing"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(316, 55)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(153, 28)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "Add Time"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 28)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Backup Path"
        '
        'txt_path
        '
        Me.txt_path.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_path.BackColor = System.Drawing.Color.White
        Me.txt_path.Location = New System.Drawing.Point(147, 23)
        Me.txt_path.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_path.Name = "txt_path"
        Me.txt_path.ReadOnly = True
        Me.txt_path.Size = New System.Drawing.Size(719, 22)
        Me.txt_path.TabIndex = 9
        Me.txt_path.Text = "C:\BackUp"
        '
        'btn_path
        '
        Me.btn_path.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_path.Location = New System.Drawing.Point(869, 22)
        Me.btn_path.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_path.Name = "btn_path"
        Me.btn_path.Size = New System.Drawing.Size(39, 27)
        Me.btn_path.TabIndex = 8
        Me.btn_path.Text = "....."
        Me.btn_path.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(943, 76)
        Me.Panel2.TabIndex = 11
        '
        'cmb_system_type_id
        '
        Me.cmb_system_type_id.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmb_system_type_id.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmb_system_type_id.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_system_type_id.FormattingEnabled = True
        Me.cmb_system_type_id.Items.AddRange(New Object() {"Other", "Max Retail", "Max Restaurant"})
        Me.cmb_system_type_id.Location = New System.Drawing.Point(148, 226)
        Me.cmb_system_type_id.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_system_type_id.Name = "cmb_system_type_id"
        Me.cmb_system_type_id.Size = New System.Drawing.Size(296, 24)
        Me.cmb_system_type_id.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 230)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 17)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "System"
        '
        'frm_add_database
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(943, 634)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnl_path)
        Me.Controls.Add(Me.grp_new_database)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_add_database"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Configuration"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_new_database.ResumeLayout(False)
        Me.grp_new_database.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_users.ResumeLayout(False)
        Me.grp_users.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnl_path.ResumeLayout(False)
        Me.pnl_path.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents grp_new_database As System.Windows.Forms.GroupBox
    Friend WithEvents grp_users As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txt_password As System.Windows.Forms.TextBox
    Friend WithEvents txt_user_id As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbServer As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents pnl_path As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_path As System.Windows.Forms.TextBox
    Friend WithEvents btn_path As System.Windows.Forms.Button
    Friend WithEvents cmb_database As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents lst_timing As System.Windows.Forms.ListBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_company_name As System.Windows.Forms.TextBox
    Friend WithEvents btn_pick_connection As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmb_system_type_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
