<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sys_company_master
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_sys_company_master))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_header3 = New System.Windows.Forms.Label()
        Me.lbl_footer2 = New System.Windows.Forms.Label()
        Me.lbl_header2 = New System.Windows.Forms.Label()
        Me.lbl_footer1 = New System.Windows.Forms.Label()
        Me.lbl_header1 = New System.Windows.Forms.Label()
        Me.chk_print_qr = New System.Windows.Forms.CheckBox()
        Me.txt_vat_trn = New MelriLio.STextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_cr_no = New MelriLio.STextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb_bussiness_type = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chk_active = New System.Windows.Forms.CheckBox()
        Me.txt_other_name = New MelriLio.STextBox()
        Me.txt_Company_name = New MelriLio.STextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.btn_save = New System.Windows.Forms.ToolStripButton()
        Me.btn_close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dg_branches = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txt_header1 = New System.Windows.Forms.RichTextBox()
        Me.txt_header2 = New System.Windows.Forms.RichTextBox()
        Me.txt_header3 = New System.Windows.Forms.RichTextBox()
        Me.txt_footer1 = New System.Windows.Forms.RichTextBox()
        Me.txt_footer2 = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dg_branches, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 71)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Company Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 118)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Arabic Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txt_footer2)
        Me.GroupBox1.Controls.Add(Me.txt_footer1)
        Me.GroupBox1.Controls.Add(Me.txt_header3)
        Me.GroupBox1.Controls.Add(Me.txt_header2)
        Me.GroupBox1.Controls.Add(Me.txt_header1)
        Me.GroupBox1.Controls.Add(Me.lbl_header3)
        Me.GroupBox1.Controls.Add(Me.lbl_footer2)
        Me.GroupBox1.Controls.Add(Me.lbl_header2)
        Me.GroupBox1.Controls.Add(Me.lbl_footer1)
        Me.GroupBox1.Controls.Add(Me.lbl_header1)
        Me.GroupBox1.Controls.Add(Me.chk_print_qr)
        Me.GroupBox1.Controls.Add(Me.txt_vat_trn)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_cr_no)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmb_bussiness_type)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chk_active)
        Me.GroupBox1.Controls.Add(Me.txt_other_name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_Company_name)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 90)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1236, 336)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Company Details"
        '
        'lbl_header3
        '
        Me.lbl_header3.AutoSize = True
        Me.lbl_header3.Location = New System.Drawing.Point(19, 286)
        Me.lbl_header3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_header3.Name = "lbl_header3"
        Me.lbl_header3.Size = New System.Drawing.Size(67, 17)
        Me.lbl_header3.TabIndex = 19
        Me.lbl_header3.Text = "Header 3"
        '
        'lbl_footer2
        '
        Me.lbl_footer2.AutoSize = True
        Me.lbl_footer2.Location = New System.Drawing.Point(652, 286)
        Me.lbl_footer2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_footer2.Name = "lbl_footer2"
        Me.lbl_footer2.Size = New System.Drawing.Size(57, 17)
        Me.lbl_footer2.TabIndex = 19
        Me.lbl_footer2.Text = "Footer2"
        '
        'lbl_header2
        '
        Me.lbl_header2.AutoSize = True
        Me.lbl_header2.Location = New System.Drawing.Point(19, 221)
        Me.lbl_header2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_header2.Name = "lbl_header2"
        Me.lbl_header2.Size = New System.Drawing.Size(67, 17)
        Me.lbl_header2.TabIndex = 19
        Me.lbl_header2.Text = "Header 2"
        '
        'lbl_footer1
        '
        Me.lbl_footer1.AutoSize = True
        Me.lbl_footer1.Location = New System.Drawing.Point(652, 221)
        Me.lbl_footer1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_footer1.Name = "lbl_footer1"
        Me.lbl_footer1.Size = New System.Drawing.Size(60, 17)
        Me.lbl_footer1.TabIndex = 17
        Me.lbl_footer1.Text = "Fiooter1"
        '
        'lbl_header1
        '
        Me.lbl_header1.AutoSize = True
        Me.lbl_header1.Location = New System.Drawing.Point(19, 170)
        Me.lbl_header1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_header1.Name = "lbl_header1"
        Me.lbl_header1.Size = New System.Drawing.Size(67, 17)
        Me.lbl_header1.TabIndex = 17
        Me.lbl_header1.Text = "Header 1"
        '
        'chk_print_qr
        '
        Me.chk_print_qr.AutoSize = True
        Me.chk_print_qr.Location = New System.Drawing.Point(732, 133)
        Me.chk_print_qr.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_print_qr.Name = "chk_print_qr"
        Me.chk_print_qr.Size = New System.Drawing.Size(82, 21)
        Me.chk_print_qr.TabIndex = 15
        Me.chk_print_qr.Text = "KSA QR"
        Me.chk_print_qr.UseVisualStyleBackColor = True
        '
        'txt_vat_trn
        '
        Me.txt_vat_trn.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txt_vat_trn.Location = New System.Drawing.Point(732, 64)
        Me.txt_vat_trn.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_vat_trn.Name = "txt_vat_trn"
        Me.txt_vat_trn.Size = New System.Drawing.Size(459, 32)
        Me.txt_vat_trn.TabIndex = 14
        Me.txt_vat_trn.Value = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(652, 79)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "VAT TRN."
        '
        'txt_cr_no
        '
        Me.txt_cr_no.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txt_cr_no.Location = New System.Drawing.Point(732, 17)
        Me.txt_cr_no.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_cr_no.Name = "txt_cr_no"
        Me.txt_cr_no.Size = New System.Drawing.Size(459, 32)
        Me.txt_cr_no.TabIndex = 11
        Me.txt_cr_no.Value = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(652, 33)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "CR No."
        '
        'cmb_bussiness_type
        '
        Me.cmb_bussiness_type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_bussiness_type.FormattingEnabled = True
        Me.cmb_bussiness_type.Location = New System.Drawing.Point(148, 20)
        Me.cmb_bussiness_type.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_bussiness_type.Name = "cmb_bussiness_type"
        Me.cmb_bussiness_type.Size = New System.Drawing.Size(236, 24)
        Me.cmb_bussiness_type.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 25)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Bussiness Type"
        '
        'chk_active
        '
        Me.chk_active.AutoSize = True
        Me.chk_active.Location = New System.Drawing.Point(889, 133)
        Me.chk_active.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_active.Name = "chk_active"
        Me.chk_active.Size = New System.Drawing.Size(68, 21)
        Me.chk_active.TabIndex = 5
        Me.chk_active.Text = "Active"
        Me.chk_active.UseVisualStyleBackColor = True
        '
        'txt_other_name
        '
        Me.txt_other_name.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txt_other_name.Location = New System.Drawing.Point(148, 106)
        Me.txt_other_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_other_name.Name = "txt_other_name"
        Me.txt_other_name.Size = New System.Drawing.Size(459, 32)
        Me.txt_other_name.TabIndex = 3
        Me.txt_other_name.Value = ""
        '
        'txt_Company_name
        '
        Me.txt_Company_name.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txt_Company_name.Location = New System.Drawing.Point(148, 59)
        Me.txt_Company_name.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Company_name.Name = "txt_Company_name"
        Me.txt_Company_name.Size = New System.Drawing.Size(459, 32)
        Me.txt_Company_name.TabIndex = 2
        Me.txt_Company_name.Value = ""
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip2.BackgroundImage = My.Resources.Resources.light
        Me.ToolStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.btn_save, Me.btn_close, Me.ToolStripButton6, Me.ToolStripButton7})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0, 7, 1, 0)
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(1268, 70)
        Me.ToolStrip2.TabIndex = 39
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.light
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(10, 1, 0, 10)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(103, 52)
        Me.ToolStripLabel1.Text = "Settings"
        '
        'btn_save
        '
        Me.btn_save.AutoSize = False
        Me.btn_save.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_save.Image = My.Resources.Resources.icons8_save_as_32
        Me.btn_save.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_save.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(80, 60)
        Me.btn_save.Text = "&Save"
        Me.btn_save.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_save.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_close
        '
        Me.btn_close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_close.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_close.Image = My.Resources.Resources.icons8_cancel_48__3_
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_close.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(52, 60)
        Me.btn_close.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_close.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton6.Image = My.Resources.Resources.icons8_minimize_window_48
        Me.ToolStripButton6.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(52, 60)
        Me.ToolStripButton6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton7.Image = My.Resources.Resources.icons8_keyboard_48
        Me.ToolStripButton7.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(52, 60)
        Me.ToolStripButton7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.dg_branches)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 434)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(1236, 308)
        Me.GroupBox3.TabIndex = 40
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Branches"
        '
        'dg_branches
        '
        Me.dg_branches.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_branches.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_branches.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_branches.Location = New System.Drawing.Point(4, 19)
        Me.dg_branches.Margin = New System.Windows.Forms.Padding(4)
        Me.dg_branches.Name = "dg_branches"
        Me.dg_branches.RowHeadersWidth = 51
        Me.dg_branches.RowTemplate.Height = 35
        Me.dg_branches.Size = New System.Drawing.Size(1228, 252)
        Me.dg_branches.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 271)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1228, 33)
        Me.Panel1.TabIndex = 41
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(0, 0)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(148, 32)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "Delete Branch"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txt_header1
        '
        Me.txt_header1.Location = New System.Drawing.Point(148, 156)
        Me.txt_header1.Name = "txt_header1"
        Me.txt_header1.Size = New System.Drawing.Size(459, 45)
        Me.txt_header1.TabIndex = 20
        Me.txt_header1.Text = ""
        '
        'txt_header2
        '
        Me.txt_header2.Location = New System.Drawing.Point(148, 207)
        Me.txt_header2.Name = "txt_header2"
        Me.txt_header2.Size = New System.Drawing.Size(459, 45)
        Me.txt_header2.TabIndex = 21
        Me.txt_header2.Text = ""
        '
        'txt_header3
        '
        Me.txt_header3.Location = New System.Drawing.Point(148, 272)
        Me.txt_header3.Name = "txt_header3"
        Me.txt_header3.Size = New System.Drawing.Size(459, 45)
        Me.txt_header3.TabIndex = 22
        Me.txt_header3.Text = ""
        '
        'txt_footer1
        '
        Me.txt_footer1.Location = New System.Drawing.Point(732, 207)
        Me.txt_footer1.Name = "txt_footer1"
        Me.txt_footer1.Size = New System.Drawing.Size(459, 45)
        Me.txt_footer1.TabIndex = 23
        Me.txt_footer1.Text = ""
        '
        'txt_footer2
        '
        Me.txt_footer2.Location = New System.Drawing.Point(732, 272)
        Me.txt_footer2.Name = "txt_footer2"
        Me.txt_footer2.Size = New System.Drawing.Size(459, 45)
        Me.txt_footer2.TabIndex = 24
        Me.txt_footer2.Text = ""
        '
        'frm_sys_company_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1268, 756)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MinimizeBox = False
        Me.Name = "frm_sys_company_master"
        Me.Text = "Company Master"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dg_branches, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txt_Company_name As MelriLio.STextBox
    Friend WithEvents txt_other_name As MelriLio.STextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chk_active As CheckBox
    Friend WithEvents txt_cr_no As MelriLio.STextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmb_bussiness_type As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_vat_trn As MelriLio.STextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btn_save As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents dg_branches As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button4 As Button
    Friend WithEvents chk_print_qr As CheckBox
    Friend WithEvents lbl_header3 As Label
    Friend WithEvents lbl_footer2 As Label
    Friend WithEvents lbl_header2 As Label
    Friend WithEvents lbl_footer1 As Label
    Friend WithEvents lbl_header1 As Label
    Friend WithEvents txt_header1 As RichTextBox
    Friend WithEvents txt_footer2 As RichTextBox
    Friend WithEvents txt_footer1 As RichTextBox
    Friend WithEvents txt_header3 As RichTextBox
    Friend WithEvents txt_header2 As RichTextBox
End Class
