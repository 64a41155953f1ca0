<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_find_pr_item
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
        Me.rd_name = New System.Windows.Forms.RadioButton()
        Me.rd_other_name = New System.Windows.Forms.RadioButton()
        Me.rd_item_code = New System.Windows.Forms.RadioButton()
        Me.rd_barcode = New System.Windows.Forms.RadioButton()
        Me.rd_doc_ref = New System.Windows.Forms.RadioButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rd_doc_date = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_find = New MelriLio.STextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_select = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'rd_name
        '
        Me.rd_name.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_name.Location = New System.Drawing.Point(302, 16)
        Me.rd_name.Name = "rd_name"
        Me.rd_name.Size = New System.Drawing.Size(98, 34)
        Me.rd_name.TabIndex = 0
        Me.rd_name.Tag = ""
        Me.rd_name.Text = "Item Name"
        Me.rd_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_name.UseVisualStyleBackColor = True
        '
        'rd_other_name
        '
        Me.rd_other_name.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_other_name.Location = New System.Drawing.Point(400, 16)
        Me.rd_other_name.Name = "rd_other_name"
        Me.rd_other_name.Size = New System.Drawing.Size(98, 34)
        Me.rd_other_name.TabIndex = 4
        Me.rd_other_name.Tag = ""
        Me.rd_other_name.Text = "Item Other Name"
        Me.rd_other_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_other_name.UseVisualStyleBackColor = True
        '
        'rd_item_code
        '
        Me.rd_item_code.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_item_code.Location = New System.Drawing.Point(498, 16)
        Me.rd_item_code.Name = "rd_item_code"
        Me.rd_item_code.Size = New System.Drawing.Size(98, 34)
        Me.rd_item_code.TabIndex = 1
        Me.rd_item_code.Text = "Item Code"
        Me.rd_item_code.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_item_code.UseVisualStyleBackColor = True
        '
        'rd_barcode
        '
        Me.rd_barcode.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_barcode.Location = New System.Drawing.Point(204, 16)
        Me.rd_barcode.Name = "rd_barcode"
        Me.rd_barcode.Size = New System.Drawing.Size(98, 34)
        Me.rd_barcode.TabIndex = 2
        Me.rd_barcode.Text = "Branch"
        Me.rd_barcode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_barcode.UseVisualStyleBackColor = True
        '
        'rd_doc_ref
        '
        Me.rd_doc_ref.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_doc_ref.Checked = True
        Me.rd_doc_ref.Location = New System.Drawing.Point(8, 16)
        Me.rd_doc_ref.Name = "rd_doc_ref"
        Me.rd_doc_ref.Size = New System.Drawing.Size(98, 34)
        Me.rd_doc_ref.TabIndex = 3
        Me.rd_doc_ref.TabStop = True
        Me.rd_doc_ref.Text = "Doc. Ref."
        Me.rd_doc_ref.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_doc_ref.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(9, 19)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(805, 156)
        Me.DataGridView1.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(834, 76)
        Me.Panel1.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rd_doc_date)
        Me.GroupBox2.Controls.Add(Me.rd_name)
        Me.GroupBox2.Controls.Add(Me.rd_other_name)
        Me.GroupBox2.Controls.Add(Me.rd_doc_ref)
        Me.GroupBox2.Controls.Add(Me.rd_item_code)
        Me.GroupBox2.Controls.Add(Me.rd_barcode)
        Me.GroupBox2.Location = New System.Drawing.Point(225, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(602, 57)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Find By"
        '
        'rd_doc_date
        '
        Me.rd_doc_date.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_doc_date.Location = New System.Drawing.Point(106, 16)
        Me.rd_doc_date.Name = "rd_doc_date"
        Me.rd_doc_date.Size = New System.Drawing.Size(98, 34)
        Me.rd_doc_date.TabIndex = 5
        Me.rd_doc_date.Text = "Doc. Date"
        Me.rd_doc_date.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_doc_date.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_find)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 57)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Find"
        '
        'txt_find
        '
        Me.txt_find.Location = New System.Drawing.Point(9, 23)
        Me.txt_find.Mode = MelriLio.STextBox.TextMode.Text
        Me.txt_find.Name = "txt_find"
        Me.txt_find.Size = New System.Drawing.Size(188, 20)
        Me.txt_find.TabIndex = 0
        Me.txt_find.Value = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btn_cancel)
        Me.Panel2.Controls.Add(Me.btn_select)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 502)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(834, 41)
        Me.Panel2.TabIndex = 5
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
        Me.btn_select.Location = New System.Drawing.Point(728, 5)
        Me.btn_select.Name = "btn_select"
        Me.btn_select.Size = New System.Drawing.Size(102, 31)
        Me.btn_select.TabIndex = 0
        Me.btn_select.Text = "Select"
        Me.btn_select.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 86)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(820, 186)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Purchase Request Documents"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(11, 19)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(800, 185)
        Me.DataGridView2.TabIndex = 5
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.DataGridView2)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 279)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(821, 214)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Selected PR Items"
        '
        'frm_find_pr_item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 543)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_find_pr_item"
        Me.Text = "Find Item Master"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_find As STextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_select As System.Windows.Forms.Button
    Friend WithEvents rd_name As System.Windows.Forms.RadioButton
    Friend WithEvents rd_item_code As System.Windows.Forms.RadioButton
    Friend WithEvents rd_barcode As System.Windows.Forms.RadioButton
    Friend WithEvents rd_doc_ref As System.Windows.Forms.RadioButton
    Friend WithEvents rd_other_name As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rd_doc_date As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
End Class
