<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_new_main
    Inherits myform

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_new_main))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_remain = New System.Windows.Forms.Label()
        Me.lbllicenseremaining = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbl_version = New System.Windows.Forms.Label()
        Me.btn_desktop = New System.Windows.Forms.Button()
        Me.btn_about_us = New System.Windows.Forms.Button()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lbl_company_name = New System.Windows.Forms.Label()
        Me.lbl_branch_name = New System.Windows.Forms.Label()
        Me.btn_pos = New System.Windows.Forms.Button()
        Me.btn_backoffice = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl_posid = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_privilage_name = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_server_name = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_emp_name = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Call_centre1 = New MelriLio.call_centre()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.lbl_remain)
        Me.Panel1.Controls.Add(Me.lbllicenseremaining)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.lbl_version)
        Me.Panel1.Controls.Add(Me.btn_desktop)
        Me.Panel1.Controls.Add(Me.btn_about_us)
        Me.Panel1.Controls.Add(Me.btn_exit)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(838, 90)
        Me.Panel1.TabIndex = 0
        '
        'lbl_remain
        '
        Me.lbl_remain.AutoSize = True
        Me.lbl_remain.BackColor = System.Drawing.Color.Transparent
        Me.lbl_remain.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lbl_remain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl_remain.Location = New System.Drawing.Point(168, 57)
        Me.lbl_remain.Name = "lbl_remain"
        Me.lbl_remain.Size = New System.Drawing.Size(126, 18)
        Me.lbl_remain.TabIndex = 16
        Me.lbl_remain.Text = "License Remaining"
        '
        'lbllicenseremaining
        '
        Me.lbllicenseremaining.AutoSize = True
        Me.lbllicenseremaining.BackColor = System.Drawing.Color.Transparent
        Me.lbllicenseremaining.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.lbllicenseremaining.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbllicenseremaining.Location = New System.Drawing.Point(310, 52)
        Me.lbllicenseremaining.Name = "lbllicenseremaining"
        Me.lbllicenseremaining.Size = New System.Drawing.Size(27, 30)
        Me.lbllicenseremaining.TabIndex = 17
        Me.lbllicenseremaining.Text = "0"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.groupbottun
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Button1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Button1.Image = My.Resources.Resources.attention
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(325, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(153, 41)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "About Us"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lbl_version
        '
        Me.lbl_version.AutoSize = True
        Me.lbl_version.BackColor = System.Drawing.Color.Transparent
        Me.lbl_version.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_version.ForeColor = System.Drawing.Color.Green
        Me.lbl_version.Location = New System.Drawing.Point(6, 3)
        Me.lbl_version.Name = "lbl_version"
        Me.lbl_version.Size = New System.Drawing.Size(23, 18)
        Me.lbl_version.TabIndex = 21
        Me.lbl_version.Text = "..."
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
        Me.btn_desktop.Location = New System.Drawing.Point(724, 20)
        Me.btn_desktop.Name = "btn_desktop"
        Me.btn_desktop.Size = New System.Drawing.Size(51, 51)
        Me.btn_desktop.TabIndex = 20
        Me.btn_desktop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_desktop.UseVisualStyleBackColor = False
        '
        'btn_about_us
        '
        Me.btn_about_us.BackColor = System.Drawing.Color.Transparent
        Me.btn_about_us.BackgroundImage = My.Resources.Resources.groupbottun
        Me.btn_about_us.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_about_us.FlatAppearance.BorderSize = 0
        Me.btn_about_us.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_about_us.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_about_us.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.btn_about_us.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btn_about_us.Image = My.Resources.Resources.attention
        Me.btn_about_us.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_about_us.Location = New System.Drawing.Point(166, 8)
        Me.btn_about_us.Name = "btn_about_us"
        Me.btn_about_us.Size = New System.Drawing.Size(153, 41)
        Me.btn_about_us.TabIndex = 13
        Me.btn_about_us.Text = "Activate License"
        Me.btn_about_us.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_about_us.UseVisualStyleBackColor = False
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
        Me.btn_exit.Location = New System.Drawing.Point(775, 20)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(51, 51)
        Me.btn_exit.TabIndex = 19
        Me.btn_exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_exit.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Image = My.Resources.Resources.MaxLogoPNG
        Me.PictureBox1.Location = New System.Drawing.Point(7, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(153, 69)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.groupbottun
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Button3.Image = My.Resources.Resources.icons8_denied_48
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(654, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(175, 73)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Change User"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'lbl_company_name
        '
        Me.lbl_company_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_company_name.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_company_name.Font = New System.Drawing.Font("Tahoma", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_company_name.ForeColor = System.Drawing.Color.White
        Me.lbl_company_name.Location = New System.Drawing.Point(0, 90)
        Me.lbl_company_name.Name = "lbl_company_name"
        Me.lbl_company_name.Size = New System.Drawing.Size(838, 69)
        Me.lbl_company_name.TabIndex = 13
        Me.lbl_company_name.Text = "...."
        Me.lbl_company_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_branch_name
        '
        Me.lbl_branch_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_branch_name.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_branch_name.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_branch_name.ForeColor = System.Drawing.Color.White
        Me.lbl_branch_name.Location = New System.Drawing.Point(0, 159)
        Me.lbl_branch_name.Name = "lbl_branch_name"
        Me.lbl_branch_name.Size = New System.Drawing.Size(838, 29)
        Me.lbl_branch_name.TabIndex = 12
        Me.lbl_branch_name.Text = """"""
        Me.lbl_branch_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_pos
        '
        Me.btn_pos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_pos.BackColor = System.Drawing.Color.Transparent
        Me.btn_pos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_pos.FlatAppearance.BorderSize = 2
        Me.btn_pos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.btn_pos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pos.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_pos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_pos.Image = My.Resources.Resources.big_icon_store_epos
        Me.btn_pos.Location = New System.Drawing.Point(424, 172)
        Me.btn_pos.Name = "btn_pos"
        Me.btn_pos.Size = New System.Drawing.Size(194, 197)
        Me.btn_pos.TabIndex = 2
        Me.btn_pos.Text = "Point Of Sale"
        Me.btn_pos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_pos.UseVisualStyleBackColor = False
        '
        'btn_backoffice
        '
        Me.btn_backoffice.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_backoffice.BackColor = System.Drawing.Color.Transparent
        Me.btn_backoffice.FlatAppearance.BorderSize = 2
        Me.btn_backoffice.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DarkGray
        Me.btn_backoffice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_backoffice.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_backoffice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn_backoffice.Image = My.Resources.Resources.backoffice
        Me.btn_backoffice.Location = New System.Drawing.Point(220, 172)
        Me.btn_backoffice.Name = "btn_backoffice"
        Me.btn_backoffice.Size = New System.Drawing.Size(194, 197)
        Me.btn_backoffice.TabIndex = 3
        Me.btn_backoffice.Text = "Back Office"
        Me.btn_backoffice.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_backoffice.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lbl_posid)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.lbl_privilage_name)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.lbl_server_name)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.lbl_emp_name)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(0, 451)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(838, 90)
        Me.Panel3.TabIndex = 10
        '
        'lbl_posid
        '
        Me.lbl_posid.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_posid.AutoSize = True
        Me.lbl_posid.BackColor = System.Drawing.Color.Transparent
        Me.lbl_posid.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbl_posid.Location = New System.Drawing.Point(321, 48)
        Me.lbl_posid.Name = "lbl_posid"
        Me.lbl_posid.Size = New System.Drawing.Size(20, 17)
        Me.lbl_posid.TabIndex = 7
        Me.lbl_posid.Text = """"""
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(321, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 18)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "POS ID"
        '
        'lbl_privilage_name
        '
        Me.lbl_privilage_name.AutoSize = True
        Me.lbl_privilage_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_privilage_name.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbl_privilage_name.Location = New System.Drawing.Point(154, 48)
        Me.lbl_privilage_name.Name = "lbl_privilage_name"
        Me.lbl_privilage_name.Size = New System.Drawing.Size(20, 17)
        Me.lbl_privilage_name.TabIndex = 5
        Me.lbl_privilage_name.Text = """"""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(154, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 18)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Privilage"
        '
        'lbl_server_name
        '
        Me.lbl_server_name.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_server_name.AutoSize = True
        Me.lbl_server_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_server_name.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbl_server_name.Location = New System.Drawing.Point(434, 48)
        Me.lbl_server_name.Name = "lbl_server_name"
        Me.lbl_server_name.Size = New System.Drawing.Size(20, 17)
        Me.lbl_server_name.TabIndex = 3
        Me.lbl_server_name.Text = """"""
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label3.Location = New System.Drawing.Point(434, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Server Name"
        '
        'lbl_emp_name
        '
        Me.lbl_emp_name.AutoSize = True
        Me.lbl_emp_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_emp_name.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbl_emp_name.Location = New System.Drawing.Point(19, 48)
        Me.lbl_emp_name.Name = "lbl_emp_name"
        Me.lbl_emp_name.Size = New System.Drawing.Size(20, 17)
        Me.lbl_emp_name.TabIndex = 1
        Me.lbl_emp_name.Text = """"""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(19, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 18)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Employee Name"
        '
        'Call_centre1
        '
        Me.Call_centre1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Call_centre1.Location = New System.Drawing.Point(95, 465)
        Me.Call_centre1.Name = "Call_centre1"
        Me.Call_centre1.Size = New System.Drawing.Size(46, 31)
        Me.Call_centre1.TabIndex = 11
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(411, 160)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(99, 144)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'frm_new_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.res_patterns.food
        Me.ClientSize = New System.Drawing.Size(838, 541)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_backoffice)
        Me.Controls.Add(Me.btn_pos)
        Me.Controls.Add(Me.lbl_branch_name)
        Me.Controls.Add(Me.lbl_company_name)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Call_centre1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_new_main"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents btn_pos As Button
    Friend WithEvents btn_backoffice As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents lbllicenseremaining As Label
    Friend WithEvents lbl_remain As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btn_about_us As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents lbl_posid As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lbl_privilage_name As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lbl_server_name As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lbl_emp_name As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Call_centre1 As call_centre
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents lbl_branch_name As Label
    Friend WithEvents lbl_company_name As Label
    Friend WithEvents btn_desktop As Button
    Friend WithEvents btn_exit As Button
    Friend WithEvents lbl_version As Label
    Friend WithEvents Button1 As Button
End Class
