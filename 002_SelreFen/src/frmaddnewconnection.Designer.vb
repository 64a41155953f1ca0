<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmaddnewconnection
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
        Me.grp_new_database = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_connection_name = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.grp_users = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_password = New System.Windows.Forms.TextBox()
        Me.txt_user_id = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbServer = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmb_license_type = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_report_path = New System.Windows.Forms.TextBox()
        Me.grp_new_database.SuspendLayout()
        Me.grp_users.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_new_database
        '
        Me.grp_new_database.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp_new_database.BackColor = System.Drawing.Color.Transparent
        Me.grp_new_database.Controls.Add(Me.Label8)
        Me.grp_new_database.Controls.Add(Me.txt_report_path)
        Me.grp_new_database.Controls.Add(Me.Label7)
        Me.grp_new_database.Controls.Add(Me.Label6)
        Me.grp_new_database.Controls.Add(Me.cmb_license_type)
        Me.grp_new_database.Controls.Add(Me.Label5)
        Me.grp_new_database.Controls.Add(Me.txt_connection_name)
        Me.grp_new_database.Controls.Add(Me.Label4)
        Me.grp_new_database.Controls.Add(Me.ComboBox2)
        Me.grp_new_database.Controls.Add(Me.grp_users)
        Me.grp_new_database.Controls.Add(Me.Button3)
        Me.grp_new_database.Controls.Add(Me.Button2)
        Me.grp_new_database.Controls.Add(Me.Label1)
        Me.grp_new_database.Controls.Add(Me.cmbServer)
        Me.grp_new_database.Location = New System.Drawing.Point(16, 15)
        Me.grp_new_database.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grp_new_database.Name = "grp_new_database"
        Me.grp_new_database.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grp_new_database.Size = New System.Drawing.Size(544, 353)
        Me.grp_new_database.TabIndex = 0
        Me.grp_new_database.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(37, 67)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Connection name"
        '
        'txt_connection_name
        '
        Me.txt_connection_name.Location = New System.Drawing.Point(167, 64)
        Me.txt_connection_name.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_connection_name.Name = "txt_connection_name"
        Me.txt_connection_name.Size = New System.Drawing.Size(251, 22)
        Me.txt_connection_name.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 279)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Database Name"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(169, 274)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(249, 24)
        Me.ComboBox2.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(38, 316)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 17)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Report Path"
        '
        'txt_report_path
        '
        Me.txt_report_path.Location = New System.Drawing.Point(169, 312)
        Me.txt_report_path.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_report_path.Name = "txt_report_path"
        Me.txt_report_path.Size = New System.Drawing.Size(249, 22)
        Me.txt_report_path.TabIndex = 7
        '
        'grp_users
        '
        Me.grp_users.Controls.Add(Me.Button1)
        Me.grp_users.Controls.Add(Me.txt_password)
        Me.grp_users.Controls.Add(Me.txt_user_id)
        Me.grp_users.Controls.Add(Me.Label3)
        Me.grp_users.Controls.Add(Me.Label2)
        Me.grp_users.Location = New System.Drawing.Point(41, 175)
        Me.grp_users.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grp_users.Name = "grp_users"
        Me.grp_users.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grp_users.Size = New System.Drawing.Size(479, 91)
        Me.grp_users.TabIndex = 5
        Me.grp_users.TabStop = False
        Me.grp_users.Text = "Login Details"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(387, 52)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 28)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Default"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(128, 53)
        Me.txt_password.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_password.Size = New System.Drawing.Size(249, 22)
        Me.txt_password.TabIndex = 1
        Me.txt_password.Text = "YOUR_SA_PASSWORD"
        '
        'txt_user_id
        '
        Me.txt_user_id.Location = New System.Drawing.Point(128, 21)
        Me.txt_user_id.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_user_id.Name = "txt_user_id"
        Me.txt_user_id.Size = New System.Drawing.Size(249, 22)
        Me.txt_user_id.TabIndex = 0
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
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(167, 138)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(252, 28)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Load All Network Servers"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(427, 95)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(76, 28)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Refresh"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 101)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Server Name"
        '
        'cmbServer
        '
        Me.cmbServer.FormattingEnabled = True
        Me.cmbServer.Location = New System.Drawing.Point(167, 96)
        Me.cmbServer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbServer.Name = "cmbServer"
        Me.cmbServer.Size = New System.Drawing.Size(251, 24)
        Me.cmbServer.TabIndex = 1
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(460, 376)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(100, 28)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Ok"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(16, 376)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 28)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "Cancel"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(37, 28)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Connection Type"
        '
        'cmb_license_type
        '
        Me.cmb_license_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_license_type.FormattingEnabled = True
        Me.cmb_license_type.Items.AddRange(New Object() {"RETA", "REST"})
        Me.cmb_license_type.Location = New System.Drawing.Point(167, 23)
        Me.cmb_license_type.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_license_type.Name = "cmb_license_type"
        Me.cmb_license_type.Size = New System.Drawing.Size(251, 24)
        Me.cmb_license_type.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(424, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 34)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Retail Or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Restaurant"
        '
        'frmaddnewconnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 419)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.grp_new_database)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaddnewconnection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SQL Server Connection"
        Me.grp_new_database.ResumeLayout(False)
        Me.grp_new_database.PerformLayout()
        Me.grp_users.ResumeLayout(False)
        Me.grp_users.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grp_new_database As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents grp_users As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents txt_password As TextBox
    Friend WithEvents txt_user_id As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbServer As ComboBox
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_connection_name As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cmb_license_type As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_report_path As TextBox
End Class
