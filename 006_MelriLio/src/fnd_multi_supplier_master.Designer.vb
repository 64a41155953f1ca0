<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fnd_multi_supplier_master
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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rd_name = New System.Windows.Forms.RadioButton()
        Me.rd_other_name = New System.Windows.Forms.RadioButton()
        Me.rd_item_code = New System.Windows.Forms.RadioButton()
        Me.rd_barcode = New System.Windows.Forms.RadioButton()
        Me.rd_any = New System.Windows.Forms.RadioButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_find = New MelriLio.STextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btn_select = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.rd_name)
        Me.FlowLayoutPanel1.Controls.Add(Me.rd_other_name)
        Me.FlowLayoutPanel1.Controls.Add(Me.rd_item_code)
        Me.FlowLayoutPanel1.Controls.Add(Me.rd_barcode)
        Me.FlowLayoutPanel1.Controls.Add(Me.rd_any)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(6, 14)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(496, 35)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'rd_name
        '
        Me.rd_name.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_name.Checked = True
        Me.rd_name.Location = New System.Drawing.Point(3, 3)
        Me.rd_name.Name = "rd_name"
        Me.rd_name.Size = New System.Drawing.Size(93, 29)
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
        Me.rd_other_name.Location = New System.Drawing.Point(102, 3)
        Me.rd_other_name.Name = "rd_other_name"
        Me.rd_other_name.Size = New System.Drawing.Size(93, 29)
        Me.rd_other_name.TabIndex = 4
        Me.rd_other_name.Tag = ""
        Me.rd_other_name.Text = "Other Name"
        Me.rd_other_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_other_name.UseVisualStyleBackColor = True
        Me.rd_other_name.Visible = False
        '
        'rd_item_code
        '
        Me.rd_item_code.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_item_code.Location = New System.Drawing.Point(201, 3)
        Me.rd_item_code.Name = "rd_item_code"
        Me.rd_item_code.Size = New System.Drawing.Size(93, 29)
        Me.rd_item_code.TabIndex = 1
        Me.rd_item_code.Text = "Item Code"
        Me.rd_item_code.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_item_code.UseVisualStyleBackColor = True
        Me.rd_item_code.Visible = False
        '
        'rd_barcode
        '
        Me.rd_barcode.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_barcode.Location = New System.Drawing.Point(300, 3)
        Me.rd_barcode.Name = "rd_barcode"
        Me.rd_barcode.Size = New System.Drawing.Size(93, 29)
        Me.rd_barcode.TabIndex = 2
        Me.rd_barcode.Text = "Barcode"
        Me.rd_barcode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_barcode.UseVisualStyleBackColor = True
        Me.rd_barcode.Visible = False
        '
        'rd_any
        '
        Me.rd_any.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_any.Location = New System.Drawing.Point(399, 3)
        Me.rd_any.Name = "rd_any"
        Me.rd_any.Size = New System.Drawing.Size(93, 29)
        Me.rd_any.TabIndex = 3
        Me.rd_any.Text = "All"
        Me.rd_any.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rd_any.UseVisualStyleBackColor = True
        Me.rd_any.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 29)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(567, 374)
        Me.DataGridView1.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(977, 74)
        Me.Panel1.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox2.Location = New System.Drawing.Point(262, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(508, 53)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Find By"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_find)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(245, 48)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Looking For"
        '
        'txt_find
        '
        Me.txt_find.Location = New System.Drawing.Point(11, 19)
        Me.txt_find.Name = "txt_find"
        Me.txt_find.Size = New System.Drawing.Size(223, 20)
        Me.txt_find.TabIndex = 0
        Me.txt_find.Value = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btn_select)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 477)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(977, 41)
        Me.Panel2.TabIndex = 5
        '
        'btn_select
        '
        Me.btn_select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_select.Location = New System.Drawing.Point(885, 8)
        Me.btn_select.Name = "btn_select"
        Me.btn_select.Size = New System.Drawing.Size(82, 27)
        Me.btn_select.TabIndex = 0
        Me.btn_select.Text = "Select"
        Me.btn_select.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 74)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Size = New System.Drawing.Size(977, 403)
        Me.SplitContainer1.SplitterDistance = 567
        Me.SplitContainer1.SplitterWidth = 10
        Me.SplitContainer1.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(567, 29)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Item Find"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.Location = New System.Drawing.Point(0, 29)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(400, 374)
        Me.DataGridView2.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(400, 29)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Selected Item"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fnd_multi_supplier_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(977, 518)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.KeyPreview = True
        Me.Name = "fnd_multi_supplier_master"
        Me.Text = "Select Supplier"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_find As MelriLio.STextBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btn_select As System.Windows.Forms.Button
    Friend WithEvents rd_name As System.Windows.Forms.RadioButton
    Friend WithEvents rd_item_code As System.Windows.Forms.RadioButton
    Friend WithEvents rd_barcode As System.Windows.Forms.RadioButton
    Friend WithEvents rd_any As System.Windows.Forms.RadioButton
    Friend WithEvents rd_other_name As System.Windows.Forms.RadioButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
