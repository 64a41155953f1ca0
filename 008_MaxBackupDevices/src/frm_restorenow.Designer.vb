<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_restorenow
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
     Me.btn_load_database = New System.Windows.Forms.Button()
     Me.Label4 = New System.Windows.Forms.Label()
     Me.Label5 = New System.Windows.Forms.Label()
     Me.txt_path = New System.Windows.Forms.TextBox()
     Me.btn_path = New System.Windows.Forms.Button()
     Me.grp_users = New System.Windows.Forms.GroupBox()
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
     Me.Panel2 = New System.Windows.Forms.Panel()
     CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
     Me.grp_new_database.SuspendLayout()
     Me.grp_users.SuspendLayout()
     Me.Panel1.SuspendLayout()
     Me.Panel2.SuspendLayout()
     Me.SuspendLayout()
     '
     'PictureBox1
     '
     Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Left
     Me.PictureBox1.BackColor = System.Drawing.Color.White
     Me.PictureBox1.Image = My.Resources.Resources.sqlserverLOGO
     Me.PictureBox1.Location = New System.Drawing.Point(5, 4)
     Me.PictureBox1.Name = "PictureBox1"
     Me.PictureBox1.Size = New System.Drawing.Size(227, 54)
     Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
     Me.PictureBox1.TabIndex = 7
     Me.PictureBox1.TabStop = False
     '
     'grp_new_database
     '
     Me.grp_new_database.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                 Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
     Me.grp_new_database.BackColor = System.Drawing.Color.Transparent
     Me.grp_new_database.Controls.Add(Me.Label5)
     Me.grp_new_database.Controls.Add(Me.btn_load_database)
     Me.grp_new_database.Controls.Add(Me.cmb_database)
     Me.grp_new_database.Controls.Add(Me.Label4)
     Me.grp_new_database.Controls.Add(Me.txt_path)
     Me.grp_new_database.Controls.Add(Me.btn_path)
     Me.grp_new_database.Controls.Add(Me.grp_users)
     Me.grp_new_database.Controls.Add(Me.Button2)
     Me.grp_new_database.Controls.Add(Me.Label1)
     Me.grp_new_database.Controls.Add(Me.cmbServer)
     Me.grp_new_database.Location = New System.Drawing.Point(9, 68)
     Me.grp_new_database.Name = "grp_new_database"
     Me.grp_new_database.Size = New System.Drawing.Size(499, 246)
     Me.grp_new_database.TabIndex = 8
     Me.grp_new_database.TabStop = False
     Me.grp_new_database.Text = "Database Connection"
     '
     'btn_load_database
     '
     Me.btn_load_database.Location = New System.Drawing.Point(270, 149)
     Me.btn_load_database.Name = "btn_load_database"
     Me.btn_load_database.Size = New System.Drawing.Size(99, 23)
     Me.btn_load_database.TabIndex = 4
     Me.btn_load_database.Text = "Load Database"
     Me.btn_load_database.UseVisualStyleBackColor = True
     '
     'Label4
     '
     Me.Label4.AutoSize = True
     Me.Label4.Location = New System.Drawing.Point(12, 193)
     Me.Label4.Name = "Label4"
     Me.Label4.Size = New System.Drawing.Size(48, 13)
     Me.Label4.TabIndex = 10
     Me.Label4.Text = "File Path"
     '
     'Label5
     '
     Me.Label5.AutoSize = True
     Me.Label5.Location = New System.Drawing.Point(12, 154)
     Me.Label5.Name = "Label5"
     Me.Label5.Size = New System.Drawing.Size(53, 13)
     Me.Label5.TabIndex = 11
     Me.Label5.Text = "Database"
     '
     'txt_path
     '
     Me.txt_path.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                 Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
     Me.txt_path.BackColor = System.Drawing.Color.White
     Me.txt_path.Location = New System.Drawing.Point(110, 189)
     Me.txt_path.Name = "txt_path"
     Me.txt_path.ReadOnly = True
     Me.txt_path.Size = New System.Drawing.Size(239, 20)
     Me.txt_path.TabIndex = 9
     '
     'btn_path
     '
     Me.btn_path.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
     Me.btn_path.Location = New System.Drawing.Point(350, 188)
     Me.btn_path.Name = "btn_path"
     Me.btn_path.Size = New System.Drawing.Size(29, 22)
     Me.btn_path.TabIndex = 8
     Me.btn_path.Text = "....."
     Me.btn_path.UseVisualStyleBackColor = True
     '
     'grp_users
     '
     Me.grp_users.Controls.Add(Me.Button1)
     Me.grp_users.Controls.Add(Me.txt_password)
     Me.grp_users.Controls.Add(Me.txt_user_id)
     Me.grp_users.Controls.Add(Me.Label3)
     Me.grp_users.Controls.Add(Me.Label2)
     Me.grp_users.Location = New System.Drawing.Point(15, 52)
     Me.grp_users.Name = "grp_users"
     Me.grp_users.Size = New System.Drawing.Size(366, 74)
     Me.grp_users.TabIndex = 4
     Me.grp_users.TabStop = False
     Me.grp_users.Text = "Login Details"
     '
     'Button1
     '
     Me.Button1.Location = New System.Drawing.Point(255, 42)
     Me.Button1.Name = "Button1"
     Me.Button1.Size = New System.Drawing.Size(99, 23)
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
     Me.txt_password.Text = "<sa-password>"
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
     Me.Label2.Size = New System.Drawing.Size(60, 13)
     Me.Label2.TabIndex = 0
     Me.Label2.Text = "User Name"
     '
     'cmb_database
     '
     Me.cmb_database.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
     Me.cmb_database.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
     Me.cmb_database.FormattingEnabled = True
     Me.cmb_database.Location = New System.Drawing.Point(110, 150)
     Me.cmb_database.Name = "cmb_database"
     Me.cmb_database.Size = New System.Drawing.Size(159, 21)
     Me.cmb_database.TabIndex = 10
     '
     'Button2
     '
     Me.Button2.Location = New System.Drawing.Point(270, 25)
     Me.Button2.Name = "Button2"
     Me.Button2.Size = New System.Drawing.Size(99, 23)
     Me.Button2.TabIndex = 2
     Me.Button2.Text = "Refresh"
     Me.Button2.UseVisualStyleBackColor = True
     '
     'Label1
     '
     Me.Label1.AutoSize = True
     Me.Label1.Location = New System.Drawing.Point(12, 30)
     Me.Label1.Name = "Label1"
     Me.Label1.Size = New System.Drawing.Size(69, 13)
     Me.Label1.TabIndex = 1
     Me.Label1.Text = "Server Name"
     '
     'cmbServer
     '
     Me.cmbServer.FormattingEnabled = True
     Me.cmbServer.Location = New System.Drawing.Point(110, 26)
     Me.cmbServer.Name = "cmbServer"
     Me.cmbServer.Size = New System.Drawing.Size(159, 21)
     Me.cmbServer.TabIndex = 0
     '
     'Panel1
     '
     Me.Panel1.Controls.Add(Me.Button4)
     Me.Panel1.Controls.Add(Me.Button3)
     Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
     Me.Panel1.Location = New System.Drawing.Point(0, 320)
     Me.Panel1.Name = "Panel1"
     Me.Panel1.Size = New System.Drawing.Size(517, 37)
     Me.Panel1.TabIndex = 9
     '
     'Button4
     '
     Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
     Me.Button4.Location = New System.Drawing.Point(3, 5)
     Me.Button4.Name = "Button4"
     Me.Button4.Size = New System.Drawing.Size(102, 28)
     Me.Button4.TabIndex = 1
     Me.Button4.Text = "Cancel"
     Me.Button4.UseVisualStyleBackColor = True
     '
     'Button3
     '
     Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
     Me.Button3.Location = New System.Drawing.Point(409, 5)
     Me.Button3.Name = "Button3"
     Me.Button3.Size = New System.Drawing.Size(102, 28)
     Me.Button3.TabIndex = 0
     Me.Button3.Text = "Start Restore"
     Me.Button3.UseVisualStyleBackColor = True
     '
     'Panel2
     '
     Me.Panel2.BackColor = System.Drawing.Color.White
     Me.Panel2.Controls.Add(Me.PictureBox1)
     Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
     Me.Panel2.Location = New System.Drawing.Point(0, 0)
     Me.Panel2.Name = "Panel2"
     Me.Panel2.Size = New System.Drawing.Size(517, 62)
     Me.Panel2.TabIndex = 11
     '
     'frm_restorenow
     '
     Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
     Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
     Me.ClientSize = New System.Drawing.Size(517, 357)
     Me.Controls.Add(Me.Panel2)
     Me.Controls.Add(Me.grp_new_database)
     Me.Controls.Add(Me.Panel1)
     Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
     Me.MaximizeBox = False
     Me.MinimizeBox = False
     Me.Name = "frm_restorenow"
     Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
     Me.Text = "Restore"
     CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
     Me.grp_new_database.ResumeLayout(False)
     Me.grp_new_database.PerformLayout()
     Me.grp_users.ResumeLayout(False)
     Me.grp_users.PerformLayout()
     Me.Panel1.ResumeLayout(False)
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
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txt_path As System.Windows.Forms.TextBox
  Friend WithEvents btn_path As System.Windows.Forms.Button
  Friend WithEvents cmb_database As System.Windows.Forms.ComboBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents btn_load_database As System.Windows.Forms.Button
End Class
