<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_section_components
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
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.img_tables = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_save = New System.Windows.Forms.Button()
        Me.chk_strict_transfer = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_multi_tables = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.MyCombobox1 = New MelriLio.MyCombobox(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btn_edit_section = New System.Windows.Forms.Button()
        Me.btn_keyboard = New System.Windows.Forms.Button()
        Me.btn_delete_section = New System.Windows.Forms.Button()
        Me.btn_add_section = New System.Windows.Forms.Button()
        Me.Usr_functions1 = New MelriLio.usr_functions()
        Me.UserControl11 = New MelriLio.UserControl1()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.icons8_plus_28
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(8, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(146, 42)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Add Table"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'img_tables
        '
        Me.img_tables.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.img_tables.ImageSize = New System.Drawing.Size(128, 128)
        Me.img_tables.TransparentColor = System.Drawing.Color.Transparent
        '
        'btn_save
        '
        Me.btn_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_save.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btn_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.Image = My.Resources.Resources.icons8_save_as_32
        Me.btn_save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_save.Location = New System.Drawing.Point(8, 422)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(146, 42)
        Me.btn_save.TabIndex = 2
        Me.btn_save.Text = "Save"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'chk_strict_transfer
        '
        Me.chk_strict_transfer.AutoSize = True
        Me.chk_strict_transfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_strict_transfer.Location = New System.Drawing.Point(6, 192)
        Me.chk_strict_transfer.Name = "chk_strict_transfer"
        Me.chk_strict_transfer.Size = New System.Drawing.Size(153, 29)
        Me.chk_strict_transfer.TabIndex = 4
        Me.chk_strict_transfer.Text = "Strict Transfer"
        Me.chk_strict_transfer.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = My.Resources.Resources.import
        Me.Button5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.Location = New System.Drawing.Point(8, 374)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(146, 42)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "Apply To All"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txt_name
        '
        Me.txt_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_name.Location = New System.Drawing.Point(9, 141)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(146, 30)
        Me.txt_name.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 122)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Table Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btn_multi_tables)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.MyCombobox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btn_save)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.txt_name)
        Me.GroupBox1.Controls.Add(Me.chk_strict_transfer)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(740, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(161, 476)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'btn_multi_tables
        '
        Me.btn_multi_tables.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_multi_tables.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_multi_tables.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btn_multi_tables.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_multi_tables.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_multi_tables.Image = My.Resources.Resources.icons8_transfer_32
        Me.btn_multi_tables.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_multi_tables.Location = New System.Drawing.Point(6, 67)
        Me.btn_multi_tables.Name = "btn_multi_tables"
        Me.btn_multi_tables.Size = New System.Drawing.Size(146, 42)
        Me.btn_multi_tables.TabIndex = 10
        Me.btn_multi_tables.Text = "Add Multi Tables"
        Me.btn_multi_tables.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_multi_tables.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CheckBox1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CheckBox1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Image = My.Resources.Resources.delete_record
        Me.CheckBox1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox1.Location = New System.Drawing.Point(9, 298)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(146, 42)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "Delete Mode"
        Me.CheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'MyCombobox1
        '
        Me.MyCombobox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.MyCombobox1.DropDownHeight = 200
        Me.MyCombobox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MyCombobox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyCombobox1.FormattingEnabled = True
        Me.MyCombobox1.IntegralHeight = False
        Me.MyCombobox1.ItemHeight = 40
        Me.MyCombobox1.Location = New System.Drawing.Point(5, 239)
        Me.MyCombobox1.Name = "MyCombobox1"
        Me.MyCombobox1.Size = New System.Drawing.Size(152, 46)
        Me.MyCombobox1.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.BackgroundImage = My.Resources.Resources.buttoneff75x60
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.btnclose)
        Me.Panel1.Controls.Add(Me.btn_edit_section)
        Me.Panel1.Controls.Add(Me.btn_keyboard)
        Me.Panel1.Controls.Add(Me.btn_delete_section)
        Me.Panel1.Controls.Add(Me.btn_add_section)
        Me.Panel1.Controls.Add(Me.Usr_functions1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(901, 58)
        Me.Panel1.TabIndex = 9
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.Color.Transparent
        Me.btnclose.BackgroundImage = My.Resources.Resources.icons8_cancel_48__3_
        Me.btnclose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnclose.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnclose.FlatAppearance.BorderSize = 0
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclose.ForeColor = System.Drawing.Color.White
        Me.btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnclose.Location = New System.Drawing.Point(4, 6)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(65, 46)
        Me.btnclose.TabIndex = 41
        Me.btnclose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'btn_edit_section
        '
        Me.btn_edit_section.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_edit_section.BackColor = System.Drawing.Color.Transparent
        Me.btn_edit_section.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_edit_section.FlatAppearance.BorderSize = 0
        Me.btn_edit_section.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_edit_section.ForeColor = System.Drawing.Color.White
        Me.btn_edit_section.Image = My.Resources.Resources.icons8_edit_file_32
        Me.btn_edit_section.Location = New System.Drawing.Point(839, 6)
        Me.btn_edit_section.Name = "btn_edit_section"
        Me.btn_edit_section.Size = New System.Drawing.Size(55, 46)
        Me.btn_edit_section.TabIndex = 40
        Me.btn_edit_section.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_edit_section.UseVisualStyleBackColor = False
        '
        'btn_keyboard
        '
        Me.btn_keyboard.BackColor = System.Drawing.Color.Transparent
        Me.btn_keyboard.BackgroundImage = My.Resources.Resources.icons8_keyboard_48
        Me.btn_keyboard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_keyboard.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_keyboard.FlatAppearance.BorderSize = 0
        Me.btn_keyboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_keyboard.ForeColor = System.Drawing.Color.White
        Me.btn_keyboard.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_keyboard.Location = New System.Drawing.Point(75, 6)
        Me.btn_keyboard.Name = "btn_keyboard"
        Me.btn_keyboard.Size = New System.Drawing.Size(65, 46)
        Me.btn_keyboard.TabIndex = 39
        Me.btn_keyboard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_keyboard.UseVisualStyleBackColor = False
        '
        'btn_delete_section
        '
        Me.btn_delete_section.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_delete_section.BackColor = System.Drawing.Color.Transparent
        Me.btn_delete_section.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_delete_section.FlatAppearance.BorderSize = 0
        Me.btn_delete_section.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_delete_section.ForeColor = System.Drawing.Color.White
        Me.btn_delete_section.Image = My.Resources.Resources.icons8_delete_document_32
        Me.btn_delete_section.Location = New System.Drawing.Point(784, 6)
        Me.btn_delete_section.Name = "btn_delete_section"
        Me.btn_delete_section.Size = New System.Drawing.Size(55, 46)
        Me.btn_delete_section.TabIndex = 38
        Me.btn_delete_section.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_delete_section.UseVisualStyleBackColor = False
        '
        'btn_add_section
        '
        Me.btn_add_section.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_add_section.BackColor = System.Drawing.Color.Transparent
        Me.btn_add_section.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_add_section.FlatAppearance.BorderSize = 0
        Me.btn_add_section.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_section.ForeColor = System.Drawing.Color.White
        Me.btn_add_section.Image = My.Resources.Resources.icons8_plus_32
        Me.btn_add_section.Location = New System.Drawing.Point(729, 6)
        Me.btn_add_section.Name = "btn_add_section"
        Me.btn_add_section.Size = New System.Drawing.Size(55, 46)
        Me.btn_add_section.TabIndex = 37
        Me.btn_add_section.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_add_section.UseVisualStyleBackColor = False
        '
        'Usr_functions1
        '
        Me.Usr_functions1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_functions1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_functions1.Location = New System.Drawing.Point(146, 1)
        Me.Usr_functions1.Name = "Usr_functions1"
        Me.Usr_functions1.Size = New System.Drawing.Size(561, 57)
        Me.Usr_functions1.TabIndex = 35
        '
        'UserControl11
        '
        Me.UserControl11.BackColor = System.Drawing.Color.White
        Me.UserControl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl11.Location = New System.Drawing.Point(0, 58)
        Me.UserControl11.Name = "UserControl11"
        Me.UserControl11.Size = New System.Drawing.Size(740, 476)
        Me.UserControl11.TabIndex = 10
        '
        'frm_section_components
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(901, 534)
        Me.Controls.Add(Me.UserControl11)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_section_components"
        Me.Text = "Section Components"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents img_tables As System.Windows.Forms.ImageList
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents chk_strict_transfer As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Usr_functions1 As MelriLio.usr_functions
    Friend WithEvents btn_add_section As System.Windows.Forms.Button
    Friend WithEvents btn_delete_section As System.Windows.Forms.Button
    Friend WithEvents btn_keyboard As System.Windows.Forms.Button
    Friend WithEvents btn_edit_section As System.Windows.Forms.Button
    Friend WithEvents MyCombobox1 As MelriLio.MyCombobox
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents UserControl11 As MelriLio.UserControl1
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_multi_tables As System.Windows.Forms.Button
End Class
