<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_select_company_diagram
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_price_list = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.pic_photo = New System.Windows.Forms.PictureBox()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.btn_open_foto = New System.Windows.Forms.Button()
        Me.txt_ar_name = New MelriLio.STextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_en_name = New MelriLio.STextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_diagram_type = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btn_desktop = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btn_keyboard = New System.Windows.Forms.Button()
        Me.chk_guest = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.pic_photo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chk_guest)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmb_price_list)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.txt_ar_name)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_en_name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_diagram_type)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(744, 335)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Diagram"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Price List"
        '
        'cmb_price_list
        '
        Me.cmb_price_list.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_price_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_price_list.FormattingEnabled = True
        Me.cmb_price_list.Location = New System.Drawing.Point(139, 83)
        Me.cmb_price_list.Name = "cmb_price_list"
        Me.cmb_price_list.Size = New System.Drawing.Size(280, 28)
        Me.cmb_price_list.TabIndex = 87
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.pic_photo)
        Me.GroupBox3.Controls.Add(Me.btn_clear)
        Me.GroupBox3.Controls.Add(Me.btn_open_foto)
        Me.GroupBox3.Location = New System.Drawing.Point(448, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(290, 226)
        Me.GroupBox3.TabIndex = 86
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Photo"
        '
        'pic_photo
        '
        Me.pic_photo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.pic_photo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_photo.Location = New System.Drawing.Point(8, 21)
        Me.pic_photo.Name = "pic_photo"
        Me.pic_photo.Size = New System.Drawing.Size(276, 168)
        Me.pic_photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic_photo.TabIndex = 0
        Me.pic_photo.TabStop = False
        '
        'btn_clear
        '
        Me.btn_clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_clear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_clear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_clear.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn_clear.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.ControlDark
        Me.btn_clear.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_clear.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDark
        Me.btn_clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_clear.Location = New System.Drawing.Point(6, 196)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(75, 26)
        Me.btn_clear.TabIndex = 27
        Me.btn_clear.Text = "Clear"
        Me.btn_clear.UseVisualStyleBackColor = True
        '
        'btn_open_foto
        '
        Me.btn_open_foto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_open_foto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_open_foto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_open_foto.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn_open_foto.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.ControlDark
        Me.btn_open_foto.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_open_foto.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.ControlDark
        Me.btn_open_foto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_open_foto.Location = New System.Drawing.Point(209, 196)
        Me.btn_open_foto.Name = "btn_open_foto"
        Me.btn_open_foto.Size = New System.Drawing.Size(75, 26)
        Me.btn_open_foto.TabIndex = 26
        Me.btn_open_foto.Text = "Browse"
        Me.btn_open_foto.UseVisualStyleBackColor = True
        '
        'txt_ar_name
        '
        Me.txt_ar_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ar_name.Location = New System.Drawing.Point(139, 51)
        Me.txt_ar_name.Name = "txt_ar_name"
        Me.txt_ar_name.Size = New System.Drawing.Size(280, 26)
        Me.txt_ar_name.TabIndex = 31
        Me.txt_ar_name.Value = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Section Ar Name"
        '
        'txt_en_name
        '
        Me.txt_en_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_en_name.Location = New System.Drawing.Point(139, 19)
        Me.txt_en_name.Name = "txt_en_name"
        Me.txt_en_name.Size = New System.Drawing.Size(280, 26)
        Me.txt_en_name.TabIndex = 29
        Me.txt_en_name.Value = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Section En Name"
        '
        'cmb_diagram_type
        '
        Me.cmb_diagram_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_diagram_type.FormattingEnabled = True
        Me.cmb_diagram_type.Location = New System.Drawing.Point(139, 249)
        Me.cmb_diagram_type.Name = "cmb_diagram_type"
        Me.cmb_diagram_type.Size = New System.Drawing.Size(61, 21)
        Me.cmb_diagram_type.TabIndex = 27
        Me.cmb_diagram_type.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 253)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Diagram Type"
        Me.Label1.Visible = False
        '
        'btn_cancel
        '
        Me.btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel.Location = New System.Drawing.Point(13, 405)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(83, 42)
        Me.btn_cancel.TabIndex = 1
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_ok
        '
        Me.btn_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ok.Location = New System.Drawing.Point(674, 405)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(83, 42)
        Me.btn_ok.TabIndex = 2
        Me.btn_ok.Text = "Ok"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.BackgroundImage = My.Resources.Resources.buttoneff75x60
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btn_desktop)
        Me.Panel1.Controls.Add(Me.btnclose)
        Me.Panel1.Controls.Add(Me.btn_keyboard)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(769, 58)
        Me.Panel1.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 58)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Edit Section"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.btn_desktop.Location = New System.Drawing.Point(641, 4)
        Me.btn_desktop.Name = "btn_desktop"
        Me.btn_desktop.Size = New System.Drawing.Size(51, 51)
        Me.btn_desktop.TabIndex = 42
        Me.btn_desktop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_desktop.UseVisualStyleBackColor = False
        '
        'btnclose
        '
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnclose.BackColor = System.Drawing.Color.Transparent
        Me.btnclose.BackgroundImage = My.Resources.Resources.icons8_cancel_48__3_
        Me.btnclose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnclose.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnclose.FlatAppearance.BorderSize = 0
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclose.ForeColor = System.Drawing.Color.White
        Me.btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnclose.Location = New System.Drawing.Point(701, 6)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(65, 46)
        Me.btnclose.TabIndex = 41
        Me.btnclose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose.UseVisualStyleBackColor = False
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
        Me.btn_keyboard.Location = New System.Drawing.Point(559, 6)
        Me.btn_keyboard.Name = "btn_keyboard"
        Me.btn_keyboard.Size = New System.Drawing.Size(65, 46)
        Me.btn_keyboard.TabIndex = 39
        Me.btn_keyboard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_keyboard.UseVisualStyleBackColor = False
        '
        'chk_guest
        '
        Me.chk_guest.AutoSize = True
        Me.chk_guest.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.chk_guest.Location = New System.Drawing.Point(139, 126)
        Me.chk_guest.Name = "chk_guest"
        Me.chk_guest.Size = New System.Drawing.Size(216, 28)
        Me.chk_guest.TabIndex = 90
        Me.chk_guest.Text = "Require No. Of Guest"
        Me.chk_guest.UseVisualStyleBackColor = True
        '
        'frm_select_company_diagram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 452)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_select_company_diagram"
        Me.Text = "Section"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.pic_photo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_diagram_type As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_en_name As MelriLio.STextBox
    Friend WithEvents txt_ar_name As MelriLio.STextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents pic_photo As System.Windows.Forms.PictureBox
    Friend WithEvents btn_clear As System.Windows.Forms.Button
    Friend WithEvents btn_open_foto As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_price_list As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btn_keyboard As System.Windows.Forms.Button
    Friend WithEvents btn_desktop As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chk_guest As System.Windows.Forms.CheckBox
End Class
