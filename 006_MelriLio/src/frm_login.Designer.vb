<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_login))
        Me.btn_ok = New System.Windows.Forms.Button
        Me.btn_cancel = New System.Windows.Forms.Button
        Me.txt_password = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.n7 = New System.Windows.Forms.Button
        Me.n8 = New System.Windows.Forms.Button
        Me.n9 = New System.Windows.Forms.Button
        Me.n6 = New System.Windows.Forms.Button
        Me.n5 = New System.Windows.Forms.Button
        Me.n4 = New System.Windows.Forms.Button
        Me.n1 = New System.Windows.Forms.Button
        Me.n2 = New System.Windows.Forms.Button
        Me.n3 = New System.Windows.Forms.Button
        Me.nb = New System.Windows.Forms.Button
        Me.nc = New System.Windows.Forms.Button
        Me.n0 = New System.Windows.Forms.Button
        Me.lbl_version = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_ok
        '
        Me.btn_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_ok.FlatAppearance.BorderSize = 0
        Me.btn_ok.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ok.Image = My.Resources.Resources.accept
        Me.btn_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ok.Location = New System.Drawing.Point(190, 273)
        Me.btn_ok.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(187, 64)
        Me.btn_ok.TabIndex = 1
        Me.btn_ok.Text = "Login"
        Me.btn_ok.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'btn_cancel
        '
        Me.btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel.BackgroundImage = CType(resources.GetObject("btn_cancel.BackgroundImage"), System.Drawing.Image)
        Me.btn_cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_cancel.FlatAppearance.BorderSize = 0
        Me.btn_cancel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancel.Image = My.Resources.Resources.exit_1
        Me.btn_cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_cancel.Location = New System.Drawing.Point(1, 273)
        Me.btn_cancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(187, 64)
        Me.btn_cancel.TabIndex = 2
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'txt_password
        '
        Me.txt_password.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_password.ForeColor = System.Drawing.Color.Black
        Me.txt_password.Location = New System.Drawing.Point(88, 37)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_password.Size = New System.Drawing.Size(300, 48)
        Me.txt_password.TabIndex = 0
        Me.txt_password.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(164, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 30)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Password"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.loginuser
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(73, 68)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.n7)
        Me.FlowLayoutPanel1.Controls.Add(Me.n8)
        Me.FlowLayoutPanel1.Controls.Add(Me.n9)
        Me.FlowLayoutPanel1.Controls.Add(Me.n6)
        Me.FlowLayoutPanel1.Controls.Add(Me.n5)
        Me.FlowLayoutPanel1.Controls.Add(Me.n4)
        Me.FlowLayoutPanel1.Controls.Add(Me.n1)
        Me.FlowLayoutPanel1.Controls.Add(Me.n2)
        Me.FlowLayoutPanel1.Controls.Add(Me.n3)
        Me.FlowLayoutPanel1.Controls.Add(Me.nb)
        Me.FlowLayoutPanel1.Controls.Add(Me.nc)
        Me.FlowLayoutPanel1.Controls.Add(Me.n0)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_cancel)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_ok)
        Me.FlowLayoutPanel1.ForeColor = System.Drawing.Color.Black
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(12, 91)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(393, 343)
        Me.FlowLayoutPanel1.TabIndex = 7
        '
        'n7
        '
        Me.n7.BackgroundImage = CType(resources.GetObject("n7.BackgroundImage"), System.Drawing.Image)
        Me.n7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n7.FlatAppearance.BorderSize = 0
        Me.n7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n7.Location = New System.Drawing.Point(1, 1)
        Me.n7.Margin = New System.Windows.Forms.Padding(1)
        Me.n7.Name = "n7"
        Me.n7.Size = New System.Drawing.Size(124, 66)
        Me.n7.TabIndex = 54
        Me.n7.Text = "7"
        Me.n7.UseVisualStyleBackColor = True
        '
        'n8
        '
        Me.n8.BackgroundImage = CType(resources.GetObject("n8.BackgroundImage"), System.Drawing.Image)
        Me.n8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n8.FlatAppearance.BorderSize = 0
        Me.n8.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n8.Location = New System.Drawing.Point(127, 1)
        Me.n8.Margin = New System.Windows.Forms.Padding(1)
        Me.n8.Name = "n8"
        Me.n8.Size = New System.Drawing.Size(124, 66)
        Me.n8.TabIndex = 58
        Me.n8.Text = "8"
        Me.n8.UseVisualStyleBackColor = True
        '
        'n9
        '
        Me.n9.BackgroundImage = My.Resources.Resources.Effect2
        Me.n9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n9.FlatAppearance.BorderSize = 0
        Me.n9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n9.Location = New System.Drawing.Point(253, 1)
        Me.n9.Margin = New System.Windows.Forms.Padding(1)
        Me.n9.Name = "n9"
        Me.n9.Size = New System.Drawing.Size(123, 66)
        Me.n9.TabIndex = 57
        Me.n9.Text = "9"
        Me.n9.UseVisualStyleBackColor = True
        '
        'n6
        '
        Me.n6.BackgroundImage = CType(resources.GetObject("n6.BackgroundImage"), System.Drawing.Image)
        Me.n6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n6.FlatAppearance.BorderSize = 0
        Me.n6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n6.Location = New System.Drawing.Point(1, 69)
        Me.n6.Margin = New System.Windows.Forms.Padding(1)
        Me.n6.Name = "n6"
        Me.n6.Size = New System.Drawing.Size(124, 66)
        Me.n6.TabIndex = 53
        Me.n6.Text = "6"
        Me.n6.UseVisualStyleBackColor = True
        '
        'n5
        '
        Me.n5.BackgroundImage = CType(resources.GetObject("n5.BackgroundImage"), System.Drawing.Image)
        Me.n5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n5.FlatAppearance.BorderSize = 0
        Me.n5.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n5.Location = New System.Drawing.Point(127, 69)
        Me.n5.Margin = New System.Windows.Forms.Padding(1)
        Me.n5.Name = "n5"
        Me.n5.Size = New System.Drawing.Size(124, 66)
        Me.n5.TabIndex = 52
        Me.n5.Text = "5"
        Me.n5.UseVisualStyleBackColor = True
        '
        'n4
        '
        Me.n4.BackgroundImage = CType(resources.GetObject("n4.BackgroundImage"), System.Drawing.Image)
        Me.n4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n4.FlatAppearance.BorderSize = 0
        Me.n4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n4.Location = New System.Drawing.Point(253, 69)
        Me.n4.Margin = New System.Windows.Forms.Padding(1)
        Me.n4.Name = "n4"
        Me.n4.Size = New System.Drawing.Size(124, 66)
        Me.n4.TabIndex = 51
        Me.n4.Text = "4"
        Me.n4.UseVisualStyleBackColor = True
        '
        'n1
        '
        Me.n1.BackgroundImage = CType(resources.GetObject("n1.BackgroundImage"), System.Drawing.Image)
        Me.n1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n1.FlatAppearance.BorderSize = 0
        Me.n1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n1.Location = New System.Drawing.Point(1, 137)
        Me.n1.Margin = New System.Windows.Forms.Padding(1)
        Me.n1.Name = "n1"
        Me.n1.Size = New System.Drawing.Size(124, 66)
        Me.n1.TabIndex = 48
        Me.n1.Text = "1"
        Me.n1.UseVisualStyleBackColor = True
        '
        'n2
        '
        Me.n2.BackgroundImage = CType(resources.GetObject("n2.BackgroundImage"), System.Drawing.Image)
        Me.n2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n2.FlatAppearance.BorderSize = 0
        Me.n2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n2.Location = New System.Drawing.Point(127, 137)
        Me.n2.Margin = New System.Windows.Forms.Padding(1)
        Me.n2.Name = "n2"
        Me.n2.Size = New System.Drawing.Size(124, 66)
        Me.n2.TabIndex = 49
        Me.n2.Text = "2"
        Me.n2.UseVisualStyleBackColor = True
        '
        'n3
        '
        Me.n3.BackgroundImage = CType(resources.GetObject("n3.BackgroundImage"), System.Drawing.Image)
        Me.n3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n3.FlatAppearance.BorderSize = 0
        Me.n3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n3.Location = New System.Drawing.Point(253, 137)
        Me.n3.Margin = New System.Windows.Forms.Padding(1)
        Me.n3.Name = "n3"
        Me.n3.Size = New System.Drawing.Size(124, 66)
        Me.n3.TabIndex = 50
        Me.n3.Text = "3"
        Me.n3.UseVisualStyleBackColor = True
        '
        'nb
        '
        Me.nb.BackgroundImage = CType(resources.GetObject("nb.BackgroundImage"), System.Drawing.Image)
        Me.nb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nb.FlatAppearance.BorderSize = 0
        Me.nb.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nb.Location = New System.Drawing.Point(1, 205)
        Me.nb.Margin = New System.Windows.Forms.Padding(1)
        Me.nb.Name = "nb"
        Me.nb.Size = New System.Drawing.Size(124, 66)
        Me.nb.TabIndex = 55
        Me.nb.Text = "<<"
        Me.nb.UseVisualStyleBackColor = True
        '
        'nc
        '
        Me.nc.BackgroundImage = CType(resources.GetObject("nc.BackgroundImage"), System.Drawing.Image)
        Me.nc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.nc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nc.FlatAppearance.BorderSize = 0
        Me.nc.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nc.Location = New System.Drawing.Point(127, 205)
        Me.nc.Margin = New System.Windows.Forms.Padding(1)
        Me.nc.Name = "nc"
        Me.nc.Size = New System.Drawing.Size(124, 66)
        Me.nc.TabIndex = 59
        Me.nc.Text = "Clear"
        Me.nc.UseVisualStyleBackColor = True
        '
        'n0
        '
        Me.n0.BackgroundImage = CType(resources.GetObject("n0.BackgroundImage"), System.Drawing.Image)
        Me.n0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.n0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n0.FlatAppearance.BorderSize = 0
        Me.n0.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n0.Location = New System.Drawing.Point(253, 205)
        Me.n0.Margin = New System.Windows.Forms.Padding(1)
        Me.n0.Name = "n0"
        Me.n0.Size = New System.Drawing.Size(124, 66)
        Me.n0.TabIndex = 56
        Me.n0.Text = "0"
        Me.n0.UseVisualStyleBackColor = True
        '
        'lbl_version
        '
        Me.lbl_version.BackColor = System.Drawing.Color.Transparent
        Me.lbl_version.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_version.Location = New System.Drawing.Point(13, 519)
        Me.lbl_version.Name = "lbl_version"
        Me.lbl_version.Size = New System.Drawing.Size(354, 24)
        Me.lbl_version.TabIndex = 8
        Me.lbl_version.Text = "..."
        Me.lbl_version.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.Effect1
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Image = My.Resources.Resources.android_logo2
        Me.PictureBox2.Location = New System.Drawing.Point(329, 464)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(60, 52)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Location = New System.Drawing.Point(39, 452)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(317, 4)
        Me.PictureBox3.TabIndex = 13
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = My.Resources.Resources.SolviLor_Logo_Shap___Text_Background
        Me.PictureBox4.Location = New System.Drawing.Point(13, 464)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(212, 51)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 14
        Me.PictureBox4.TabStop = False
        '
        'frm_login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = My.Resources.Resources.Effect1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(394, 560)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lbl_version)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_password)
        Me.Controls.Add(Me.PictureBox1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_login"
        Me.Text = "System Login Screen "
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents txt_password As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents n8 As System.Windows.Forms.Button
    Friend WithEvents n9 As System.Windows.Forms.Button
    Friend WithEvents n7 As System.Windows.Forms.Button
    Friend WithEvents n6 As System.Windows.Forms.Button
    Friend WithEvents n5 As System.Windows.Forms.Button
    Friend WithEvents n4 As System.Windows.Forms.Button
    Friend WithEvents n3 As System.Windows.Forms.Button
    Friend WithEvents n2 As System.Windows.Forms.Button
    Friend WithEvents n1 As System.Windows.Forms.Button
    Friend WithEvents n0 As System.Windows.Forms.Button
    Friend WithEvents nb As System.Windows.Forms.Button
    Friend WithEvents nc As System.Windows.Forms.Button
    Friend WithEvents lbl_version As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
End Class
