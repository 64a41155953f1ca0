<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_inv_stock_allocation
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_find_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_post = New System.Windows.Forms.ToolStripButton()
        Me.txt_cost_center_name = New System.Windows.Forms.ToolStripLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dg_po_details = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_upload_photo = New System.Windows.Forms.Button()
        Me.btn_edit_record = New System.Windows.Forms.Button()
        Me.btn_sub_add = New System.Windows.Forms.Button()
        Me.btn_sub_delete = New System.Windows.Forms.Button()
        Me.cmb_branch_master = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dt_doc_date = New System.Windows.Forms.DateTimePicker()
        Me.txt_doc_ref = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txt_description = New MelriLio.STextBox()
        Me.txt_supp_ref = New MelriLio.STextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_po_details, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.MelriLio.My.Resources.Resources.toolstrip_background
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_clear_record, Me.btn_update_record, Me.btn_delete_record, Me.btn_find_record, Me.btn_post, Me.txt_cost_center_name})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 63)
        Me.ToolStrip1.TabIndex = 11
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_clear_record
        '
        Me.btn_clear_record.AutoSize = False
        Me.btn_clear_record.Image = Global.MelriLio.My.Resources.Resources.clear_copmonents
        Me.btn_clear_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_clear_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_clear_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_clear_record.Name = "btn_clear_record"
        Me.btn_clear_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_clear_record.Text = "&Clear"
        Me.btn_clear_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_clear_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_update_record
        '
        Me.btn_update_record.AutoSize = False
        Me.btn_update_record.Image = Global.MelriLio.My.Resources.Resources.save_record
        Me.btn_update_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_update_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_update_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_update_record.Name = "btn_update_record"
        Me.btn_update_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_update_record.Text = "&Save"
        Me.btn_update_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_update_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_delete_record
        '
        Me.btn_delete_record.AutoSize = False
        Me.btn_delete_record.Image = Global.MelriLio.My.Resources.Resources.delete_record
        Me.btn_delete_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_delete_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_delete_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_delete_record.Name = "btn_delete_record"
        Me.btn_delete_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_delete_record.Text = "Cance&l"
        Me.btn_delete_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_delete_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_find_record
        '
        Me.btn_find_record.AutoSize = False
        Me.btn_find_record.Image = Global.MelriLio.My.Resources.Resources.find_record
        Me.btn_find_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_find_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_find_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_find_record.Name = "btn_find_record"
        Me.btn_find_record.Size = New System.Drawing.Size(80, 60)
        Me.btn_find_record.Text = "&Find"
        Me.btn_find_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_find_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_post
        '
        Me.btn_post.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Underline)
        Me.btn_post.Image = Global.MelriLio.My.Resources.Resources.post_32
        Me.btn_post.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_post.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_post.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_post.Name = "btn_post"
        Me.btn_post.Size = New System.Drawing.Size(99, 60)
        Me.btn_post.Text = "Post To Account"
        Me.btn_post.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_post.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'txt_cost_center_name
        '
        Me.txt_cost_center_name.ActiveLinkColor = System.Drawing.Color.Red
        Me.txt_cost_center_name.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txt_cost_center_name.Name = "txt_cost_center_name"
        Me.txt_cost_center_name.Padding = New System.Windows.Forms.Padding(20)
        Me.txt_cost_center_name.Size = New System.Drawing.Size(40, 60)
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.dg_po_details)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 239)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(760, 221)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Document Details"
        '
        'dg_po_details
        '
        Me.dg_po_details.AllowUserToAddRows = False
        Me.dg_po_details.AllowUserToDeleteRows = False
        Me.dg_po_details.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_po_details.BackgroundColor = System.Drawing.Color.White
        Me.dg_po_details.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg_po_details.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_po_details.DefaultCellStyle = DataGridViewCellStyle1
        Me.dg_po_details.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_po_details.Location = New System.Drawing.Point(3, 16)
        Me.dg_po_details.MultiSelect = False
        Me.dg_po_details.Name = "dg_po_details"
        Me.dg_po_details.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg_po_details.Size = New System.Drawing.Size(754, 168)
        Me.dg_po_details.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_upload_photo)
        Me.Panel1.Controls.Add(Me.btn_edit_record)
        Me.Panel1.Controls.Add(Me.btn_sub_add)
        Me.Panel1.Controls.Add(Me.btn_sub_delete)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 184)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(754, 34)
        Me.Panel1.TabIndex = 1
        '
        'btn_upload_photo
        '
        Me.btn_upload_photo.Image = Global.MelriLio.My.Resources.Resources.load_document16
        Me.btn_upload_photo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_upload_photo.Location = New System.Drawing.Point(424, 4)
        Me.btn_upload_photo.Name = "btn_upload_photo"
        Me.btn_upload_photo.Size = New System.Drawing.Size(126, 26)
        Me.btn_upload_photo.TabIndex = 6
        Me.btn_upload_photo.Text = "Upload Photo"
        Me.btn_upload_photo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_upload_photo.UseVisualStyleBackColor = True
        '
        'btn_edit_record
        '
        Me.btn_edit_record.Image = Global.MelriLio.My.Resources.Resources.edit
        Me.btn_edit_record.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_edit_record.Location = New System.Drawing.Point(292, 4)
        Me.btn_edit_record.Name = "btn_edit_record"
        Me.btn_edit_record.Size = New System.Drawing.Size(126, 26)
        Me.btn_edit_record.TabIndex = 5
        Me.btn_edit_record.Text = "Edit Record"
        Me.btn_edit_record.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_edit_record.UseVisualStyleBackColor = True
        '
        'btn_sub_add
        '
        Me.btn_sub_add.Image = Global.MelriLio.My.Resources.Resources.add
        Me.btn_sub_add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_add.Location = New System.Drawing.Point(4, 4)
        Me.btn_sub_add.Name = "btn_sub_add"
        Me.btn_sub_add.Size = New System.Drawing.Size(126, 26)
        Me.btn_sub_add.TabIndex = 3
        Me.btn_sub_add.Text = "&Add Item"
        Me.btn_sub_add.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_add.UseVisualStyleBackColor = True
        '
        'btn_sub_delete
        '
        Me.btn_sub_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_sub_delete.Image = Global.MelriLio.My.Resources.Resources.delete
        Me.btn_sub_delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_delete.Location = New System.Drawing.Point(621, 4)
        Me.btn_sub_delete.Name = "btn_sub_delete"
        Me.btn_sub_delete.Size = New System.Drawing.Size(126, 26)
        Me.btn_sub_delete.TabIndex = 1
        Me.btn_sub_delete.Text = "&Remove Item"
        Me.btn_sub_delete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_delete.UseVisualStyleBackColor = True
        '
        'cmb_branch_master
        '
        Me.cmb_branch_master.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_branch_master.FormattingEnabled = True
        Me.cmb_branch_master.Location = New System.Drawing.Point(123, 67)
        Me.cmb_branch_master.Name = "cmb_branch_master"
        Me.cmb_branch_master.Size = New System.Drawing.Size(167, 21)
        Me.cmb_branch_master.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Branch"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Description"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(363, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Doc. Date"
        '
        'dt_doc_date
        '
        Me.dt_doc_date.Location = New System.Drawing.Point(440, 14)
        Me.dt_doc_date.Name = "dt_doc_date"
        Me.dt_doc_date.Size = New System.Drawing.Size(274, 20)
        Me.dt_doc_date.TabIndex = 2
        '
        'txt_doc_ref
        '
        Me.txt_doc_ref.Location = New System.Drawing.Point(123, 14)
        Me.txt_doc_ref.Name = "txt_doc_ref"
        Me.txt_doc_ref.ReadOnly = True
        Me.txt_doc_ref.Size = New System.Drawing.Size(167, 20)
        Me.txt_doc_ref.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Doc. Ref."
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 75)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(760, 158)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txt_description)
        Me.TabPage1.Controls.Add(Me.txt_supp_ref)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.cmb_branch_master)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txt_doc_ref)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.dt_doc_date)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(752, 132)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Document Header"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txt_description
        '
        Me.txt_description.Location = New System.Drawing.Point(123, 94)
        Me.txt_description.Multiline = True
        Me.txt_description.Name = "txt_description"
        Me.txt_description.Size = New System.Drawing.Size(591, 23)
        Me.txt_description.TabIndex = 29
        Me.txt_description.Value = ""
        '
        'txt_supp_ref
        '
        Me.txt_supp_ref.Location = New System.Drawing.Point(123, 40)
        Me.txt_supp_ref.Name = "txt_supp_ref"
        Me.txt_supp_ref.Size = New System.Drawing.Size(167, 20)
        Me.txt_supp_ref.TabIndex = 21
        Me.txt_supp_ref.Value = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Supplier Ref."
        '
        'frm_inv_stock_allocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 471)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.Name = "frm_inv_stock_allocation"
        Me.Text = "Stock Allocation"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg_po_details, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btn_clear_record As ToolStripButton
    Friend WithEvents btn_update_record As ToolStripButton
    Friend WithEvents btn_delete_record As ToolStripButton
    Friend WithEvents btn_find_record As ToolStripButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btn_sub_add As Button
    Friend WithEvents btn_sub_delete As Button
    Friend WithEvents dg_po_details As DataGridView
    Friend WithEvents txt_doc_ref As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents dt_doc_date As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmb_branch_master As ComboBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label11 As Label
    Friend WithEvents txt_supp_ref As STextBox
    Friend WithEvents btn_post As ToolStripButton
    Friend WithEvents txt_description As STextBox
    Friend WithEvents btn_edit_record As Button
    Friend WithEvents btn_upload_photo As Button
    Friend WithEvents txt_cost_center_name As ToolStripLabel
End Class
