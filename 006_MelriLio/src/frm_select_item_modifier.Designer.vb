<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_select_item_modifier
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
        Me.rd_name = New System.Windows.Forms.RadioButton()
        Me.rd_other_name = New System.Windows.Forms.RadioButton()
        Me.rd_item_code = New System.Windows.Forms.RadioButton()
        Me.rd_barcode = New System.Windows.Forms.RadioButton()
        Me.rd_any = New System.Windows.Forms.RadioButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_find = New MelriLio.STextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btn_repalce_with = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_select = New System.Windows.Forms.Button()
        Me.txt_factor = New MelriLio.STextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_unit_master = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_qty = New MelriLio.STextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblbasic_unit = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lst_item_specifications = New System.Windows.Forms.ListBox()
        Me.Button3 = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'rd_name
        '
        Me.rd_name.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_name.Checked = True
        Me.rd_name.Location = New System.Drawing.Point(8, 17)
        Me.rd_name.Name = "rd_name"
        Me.rd_name.Size = New System.Drawing.Size(99, 29)
        Me.rd_name.TabIndex = 0
        Me.rd_name.TabStop = True
        Me.rd_name.Tag = ""
        Me.rd_name.Text = "Name"
        Me.rd_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_name.UseVisualStyleBackColor = True
        '
        'rd_other_name
        '
        Me.rd_other_name.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_other_name.Location = New System.Drawing.Point(107, 17)
        Me.rd_other_name.Name = "rd_other_name"
        Me.rd_other_name.Size = New System.Drawing.Size(99, 29)
        Me.rd_other_name.TabIndex = 1
        Me.rd_other_name.Tag = ""
        Me.rd_other_name.Text = "Other Name"
        Me.rd_other_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_other_name.UseVisualStyleBackColor = True
        '
        'rd_item_code
        '
        Me.rd_item_code.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_item_code.Location = New System.Drawing.Point(206, 17)
        Me.rd_item_code.Name = "rd_item_code"
        Me.rd_item_code.Size = New System.Drawing.Size(99, 29)
        Me.rd_item_code.TabIndex = 2
        Me.rd_item_code.Text = "Item Code"
        Me.rd_item_code.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_item_code.UseVisualStyleBackColor = True
        '
        'rd_barcode
        '
        Me.rd_barcode.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_barcode.Location = New System.Drawing.Point(305, 17)
        Me.rd_barcode.Name = "rd_barcode"
        Me.rd_barcode.Size = New System.Drawing.Size(99, 29)
        Me.rd_barcode.TabIndex = 3
        Me.rd_barcode.Text = "Barcode"
        Me.rd_barcode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_barcode.UseVisualStyleBackColor = True
        '
        'rd_any
        '
        Me.rd_any.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_any.Location = New System.Drawing.Point(404, 17)
        Me.rd_any.Name = "rd_any"
        Me.rd_any.Size = New System.Drawing.Size(99, 29)
        Me.rd_any.TabIndex = 4
        Me.rd_any.Text = "All"
        Me.rd_any.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_any.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(5, 81)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(839, 357)
        Me.DataGridView1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(859, 75)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.rd_name)
        Me.GroupBox2.Controls.Add(Me.rd_other_name)
        Me.GroupBox2.Controls.Add(Me.rd_any)
        Me.GroupBox2.Controls.Add(Me.rd_item_code)
        Me.GroupBox2.Controls.Add(Me.rd_barcode)
        Me.GroupBox2.Location = New System.Drawing.Point(225, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(618, 56)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Find By"
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.add
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(503, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(99, 29)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Add Item"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_find)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 56)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Find"
        '
        'txt_find
        '
        Me.txt_find.Location = New System.Drawing.Point(9, 22)
        Me.txt_find.Name = "txt_find"
        Me.txt_find.Size = New System.Drawing.Size(188, 20)
        Me.txt_find.TabIndex = 0
        Me.txt_find.Value = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.btn_repalce_with)
        Me.Panel2.Controls.Add(Me.btn_cancel)
        Me.Panel2.Controls.Add(Me.btn_select)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 544)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(859, 41)
        Me.Panel2.TabIndex = 3
        '
        'btn_repalce_with
        '
        Me.btn_repalce_with.Location = New System.Drawing.Point(381, 5)
        Me.btn_repalce_with.Name = "btn_repalce_with"
        Me.btn_repalce_with.Size = New System.Drawing.Size(102, 31)
        Me.btn_repalce_with.TabIndex = 2
        Me.btn_repalce_with.Text = "Replace With"
        Me.btn_repalce_with.UseVisualStyleBackColor = True
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(12, 5)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(102, 31)
        Me.btn_cancel.TabIndex = 1
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_select
        '
        Me.btn_select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_select.Location = New System.Drawing.Point(742, 5)
        Me.btn_select.Name = "btn_select"
        Me.btn_select.Size = New System.Drawing.Size(102, 31)
        Me.btn_select.TabIndex = 0
        Me.btn_select.Text = "Select"
        Me.btn_select.UseVisualStyleBackColor = True
        '
        'txt_factor
        '
        Me.txt_factor.Location = New System.Drawing.Point(145, 69)
        Me.txt_factor.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_factor.Name = "txt_factor"
        Me.txt_factor.Size = New System.Drawing.Size(187, 20)
        Me.txt_factor.TabIndex = 3
        Me.txt_factor.Text = "1"
        Me.txt_factor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_factor.Value = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Factor"
        '
        'cmb_unit_master
        '
        Me.cmb_unit_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_unit_master.FormattingEnabled = True
        Me.cmb_unit_master.Location = New System.Drawing.Point(145, 40)
        Me.cmb_unit_master.Name = "cmb_unit_master"
        Me.cmb_unit_master.Size = New System.Drawing.Size(162, 21)
        Me.cmb_unit_master.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Select Unit"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.add
        Me.Button1.Location = New System.Drawing.Point(307, 39)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 24)
        Me.Button1.TabIndex = 2
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_qty
        '
        Me.txt_qty.Location = New System.Drawing.Point(145, 14)
        Me.txt_qty.Mode = MelriLio.STextBox.TextMode.Numbers
        Me.txt_qty.Name = "txt_qty"
        Me.txt_qty.Size = New System.Drawing.Size(187, 20)
        Me.txt_qty.TabIndex = 0
        Me.txt_qty.Text = "1"
        Me.txt_qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_qty.Value = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Qty"
        '
        'lblbasic_unit
        '
        Me.lblbasic_unit.AutoSize = True
        Me.lblbasic_unit.Location = New System.Drawing.Point(345, 73)
        Me.lblbasic_unit.Name = "lblbasic_unit"
        Me.lblbasic_unit.Size = New System.Drawing.Size(0, 13)
        Me.lblbasic_unit.TabIndex = 29
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GroupBox3)
        Me.Panel5.Controls.Add(Me.lblbasic_unit)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.txt_qty)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.cmb_unit_master)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.txt_factor)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 444)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(859, 100)
        Me.Panel5.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lst_item_specifications)
        Me.GroupBox3.Location = New System.Drawing.Point(633, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(214, 91)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Item Specifications"
        '
        'lst_item_specifications
        '
        Me.lst_item_specifications.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_item_specifications.FormattingEnabled = True
        Me.lst_item_specifications.Location = New System.Drawing.Point(3, 16)
        Me.lst_item_specifications.Name = "lst_item_specifications"
        Me.lst_item_specifications.Size = New System.Drawing.Size(208, 72)
        Me.lst_item_specifications.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(510, 9)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(154, 29)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Item History"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'frm_select_item_modifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(859, 585)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.KeyPreview = True
        Me.Name = "frm_select_item_modifier"
        Me.Text = "Find Item Master"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txt_find As MelriLio.STextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_select As System.Windows.Forms.Button
    Friend WithEvents rd_name As System.Windows.Forms.RadioButton
    Friend WithEvents rd_item_code As System.Windows.Forms.RadioButton
    Friend WithEvents rd_barcode As System.Windows.Forms.RadioButton
    Friend WithEvents rd_any As System.Windows.Forms.RadioButton
    Friend WithEvents rd_other_name As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txt_factor As MelriLio.STextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_unit_master As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txt_qty As MelriLio.STextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblbasic_unit As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lst_item_specifications As System.Windows.Forms.ListBox
    Friend WithEvents btn_repalce_with As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
