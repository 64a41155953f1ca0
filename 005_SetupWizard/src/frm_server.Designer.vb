<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_server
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_next = New System.Windows.Forms.Button()
        Me.grp_new_database = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.grp_users = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_password = New System.Windows.Forms.TextBox()
        Me.txt_user_id = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rd_exist_database = New System.Windows.Forms.RadioButton()
        Me.rd_new_database = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbServer = New System.Windows.Forms.ComboBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.grp_new_database.SuspendLayout()
        Me.grp_users.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = Global.Setup_Wizard.My.Resources.Resources.sqlserverLOGO
        Me.PictureBox1.Location = New System.Drawing.Point(0, 80)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(214, 283)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn_cancel)
        Me.GroupBox1.Controls.Add(Me.btn_next)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 363)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(594, 58)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'btn_cancel
        '
        Me.btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel.Location = New System.Drawing.Point(12, 19)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(90, 27)
        Me.btn_cancel.TabIndex = 1
        Me.btn_cancel.Text = "Back"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_next
        '
        Me.btn_next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_next.Location = New System.Drawing.Point(492, 19)
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(90, 27)
        Me.btn_next.TabIndex = 0
        Me.btn_next.Text = "Next"
        Me.btn_next.UseVisualStyleBackColor = True
        '
        'grp_new_database
        '
        Me.grp_new_database.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grp_new_database.BackColor = System.Drawing.Color.Transparent
        Me.grp_new_database.Controls.Add(Me.LinkLabel1)
        Me.grp_new_database.Controls.Add(Me.Label4)
        Me.grp_new_database.Controls.Add(Me.ComboBox2)
        Me.grp_new_database.Controls.Add(Me.CheckBox1)
        Me.grp_new_database.Controls.Add(Me.grp_users)
        Me.grp_new_database.Controls.Add(Me.rd_exist_database)
        Me.grp_new_database.Controls.Add(Me.rd_new_database)
        Me.grp_new_database.Controls.Add(Me.Button3)
        Me.grp_new_database.Controls.Add(Me.Button2)
        Me.grp_new_database.Controls.Add(Me.Label1)
        Me.grp_new_database.Controls.Add(Me.cmbServer)
        Me.grp_new_database.Location = New System.Drawing.Point(219, 86)
        Me.grp_new_database.Name = "grp_new_database"
        Me.grp_new_database.Size = New System.Drawing.Size(369, 276)
        Me.grp_new_database.TabIndex = 6
        Me.grp_new_database.TabStop = False
        Me.grp_new_database.Text = "New Database Configuration"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(127, 18)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(90, 13)
        Me.LinkLabel1.TabIndex = 9
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Install SQLServer"
        Me.LinkLabel1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 213)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Database Name"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(127, 209)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(159, 21)
        Me.ComboBox2.TabIndex = 7
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(32, 163)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(120, 17)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.Text = "Trusted Connection"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'grp_users
        '
        Me.grp_users.Controls.Add(Me.Button1)
        Me.grp_users.Controls.Add(Me.txt_password)
        Me.grp_users.Controls.Add(Me.txt_user_id)
        Me.grp_users.Controls.Add(Me.Label3)
        Me.grp_users.Controls.Add(Me.Label2)
        Me.grp_users.Location = New System.Drawing.Point(32, 83)
        Me.grp_users.Name = "grp_users"
        Me.grp_users.Size = New System.Drawing.Size(312, 74)
        Me.grp_users.TabIndex = 4
        Me.grp_users.TabStop = False
        Me.grp_users.Text = "Login Details"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(255, 42)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(57, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Default"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(96, 43)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_password.Size = New System.Drawing.Size(159, 20)
        Me.txt_password.TabIndex = 3
        Me.txt_password.Text = "<sa_password>"
        '
        'txt_user_id
        '
        Me.txt_user_id.Location = New System.Drawing.Point(96, 17)
        Me.txt_user_id.Name = "txt_user_id"
        Me.txt_user_id.Size = New System.Drawing.Size(159, 20)
        Me.txt_user_id.TabIndex = 2
        Me.txt_user_id.Text = "sa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Password"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "User Name"
        '
        'rd_exist_database
        '
        Me.rd_exist_database.AutoSize = True
        Me.rd_exist_database.Location = New System.Drawing.Point(236, 175)
        Me.rd_exist_database.Name = "rd_exist_database"
        Me.rd_exist_database.Size = New System.Drawing.Size(97, 17)
        Me.rd_exist_database.TabIndex = 3
        Me.rd_exist_database.Text = "Exist Database"
        Me.rd_exist_database.UseVisualStyleBackColor = True
        '
        'rd_new_database
        '
        Me.rd_new_database.AutoSize = True
        Me.rd_new_database.Checked = True
        Me.rd_new_database.Location = New System.Drawing.Point(128, 175)
        Me.rd_new_database.Name = "rd_new_database"
        Me.rd_new_database.Size = New System.Drawing.Size(95, 17)
        Me.rd_new_database.TabIndex = 3
        Me.rd_new_database.TabStop = True
        Me.rd_new_database.Text = "New Database"
        Me.rd_new_database.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(127, 60)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(159, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Load All Network Servers"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(287, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(57, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Refresh"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Server Name"
        '
        'cmbServer
        '
        Me.cmbServer.FormattingEnabled = True
        Me.cmbServer.Location = New System.Drawing.Point(127, 37)
        Me.cmbServer.Name = "cmbServer"
        Me.cmbServer.Size = New System.Drawing.Size(159, 21)
        Me.cmbServer.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox2.Image = Global.Setup_Wizard.My.Resources.Resources.llogo
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(594, 80)
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'frm_server
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 421)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grp_new_database)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_server"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Server Configuration"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.grp_new_database.ResumeLayout(False)
        Me.grp_new_database.PerformLayout()
        Me.grp_users.ResumeLayout(False)
        Me.grp_users.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btn_cancel As Button
    Friend WithEvents btn_next As Button
    Friend WithEvents grp_new_database As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbServer As ComboBox
    Friend WithEvents Button2 As Button
    Friend WithEvents rd_exist_database As RadioButton
    Friend WithEvents rd_new_database As RadioButton
    Friend WithEvents grp_users As GroupBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents txt_password As TextBox
    Friend WithEvents txt_user_id As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
End Class
