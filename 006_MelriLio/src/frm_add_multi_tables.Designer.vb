<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_add_multi_tables
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.num_of_tables = New System.Windows.Forms.NumericUpDown()
        Me.num_height = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.num_width = New System.Windows.Forms.NumericUpDown()
        Me.num_per_line = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_section_name = New System.Windows.Forms.TextBox()
        Me.txt_prefix = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_section_id = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyCombobox1 = New MelriLio.MyCombobox(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.num_of_tables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_height, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.num_per_line, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.num_of_tables)
        Me.GroupBox1.Controls.Add(Me.num_height)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.num_width)
        Me.GroupBox1.Controls.Add(Me.num_per_line)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.MyCombobox1)
        Me.GroupBox1.Controls.Add(Me.txt_section_name)
        Me.GroupBox1.Controls.Add(Me.txt_prefix)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txt_section_id)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(537, 380)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(219, 251)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(308, 55)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Zero value means , only arrange all tables design under selected section," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "otherwise system" &
    " will add only count of table number you will enter ."
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button2.Location = New System.Drawing.Point(24, 348)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 26)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button1.Location = New System.Drawing.Point(426, 348)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(82, 26)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 260)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Count Of Table"
        '
        'num_of_tables
        '
        Me.num_of_tables.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.num_of_tables.Location = New System.Drawing.Point(113, 250)
        Me.num_of_tables.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.num_of_tables.Name = "num_of_tables"
        Me.num_of_tables.Size = New System.Drawing.Size(100, 32)
        Me.num_of_tables.TabIndex = 16
        Me.num_of_tables.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'num_height
        '
        Me.num_height.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.num_height.Location = New System.Drawing.Point(113, 173)
        Me.num_height.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.num_height.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_height.Name = "num_height"
        Me.num_height.Size = New System.Drawing.Size(100, 32)
        Me.num_height.TabIndex = 15
        Me.num_height.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.num_height.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 183)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Table Height"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(219, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Per Line"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Table Width"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Count Of Table"
        '
        'num_width
        '
        Me.num_width.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.num_width.Location = New System.Drawing.Point(113, 135)
        Me.num_width.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.num_width.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.num_width.Name = "num_width"
        Me.num_width.Size = New System.Drawing.Size(100, 32)
        Me.num_width.TabIndex = 11
        Me.num_width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.num_width.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'num_per_line
        '
        Me.num_per_line.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.num_per_line.Location = New System.Drawing.Point(113, 97)
        Me.num_per_line.Name = "num_per_line"
        Me.num_per_line.Size = New System.Drawing.Size(100, 32)
        Me.num_per_line.TabIndex = 11
        Me.num_per_line.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.num_per_line.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Table Design"
        '
        'txt_section_name
        '
        Me.txt_section_name.Location = New System.Drawing.Point(217, 19)
        Me.txt_section_name.Name = "txt_section_name"
        Me.txt_section_name.ReadOnly = True
        Me.txt_section_name.Size = New System.Drawing.Size(266, 20)
        Me.txt_section_name.TabIndex = 1
        '
        'txt_prefix
        '
        Me.txt_prefix.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.txt_prefix.Location = New System.Drawing.Point(113, 211)
        Me.txt_prefix.Name = "txt_prefix"
        Me.txt_prefix.Size = New System.Drawing.Size(100, 32)
        Me.txt_prefix.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 221)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Table Prefix"
        '
        'txt_section_id
        '
        Me.txt_section_id.Location = New System.Drawing.Point(113, 19)
        Me.txt_section_id.Name = "txt_section_id"
        Me.txt_section_id.ReadOnly = True
        Me.txt_section_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_section_id.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Section"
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
        Me.MyCombobox1.Location = New System.Drawing.Point(113, 45)
        Me.MyCombobox1.Name = "MyCombobox1"
        Me.MyCombobox1.Size = New System.Drawing.Size(100, 46)
        Me.MyCombobox1.TabIndex = 9
        '
        'frm_add_multi_tables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 404)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_add_multi_tables"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Multi Tables"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.num_of_tables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_height, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.num_per_line, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txt_section_name As TextBox
    Friend WithEvents txt_section_id As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents MyCombobox1 As MyCombobox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents num_width As NumericUpDown
    Friend WithEvents num_per_line As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents num_height As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_prefix As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents num_of_tables As NumericUpDown
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Label9 As Label
End Class
