<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pos_kitchen_printer_master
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_pos_kitchen_printer_master))
        Me.cmb_branches = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_company = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_sub_add = New System.Windows.Forms.Button()
        Me.btn_sub_edit = New System.Windows.Forms.Button()
        Me.btn_sub_delete = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_display_price = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nm_refresh_rate = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dg_groups = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btn_status = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btn_paus = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_stop = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_start = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_install_service = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Timers.Timer()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nm_refresh_rate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg_groups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmb_branches
        '
        Me.cmb_branches.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_branches.FormattingEnabled = True
        Me.cmb_branches.Location = New System.Drawing.Point(159, 62)
        Me.cmb_branches.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmb_branches.Name = "cmb_branches"
        Me.cmb_branches.Size = New System.Drawing.Size(319, 24)
        Me.cmb_branches.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 65)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Branch"
        '
        'cmb_company
        '
        Me.cmb_company.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_company.FormattingEnabled = True
        Me.cmb_company.Location = New System.Drawing.Point(159, 23)
        Me.cmb_company.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmb_company.Name = "cmb_company"
        Me.cmb_company.Size = New System.Drawing.Size(319, 24)
        Me.cmb_company.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Company"
        '
        'btn_sub_add
        '
        Me.btn_sub_add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_sub_add.Image = CType(resources.GetObject("btn_sub_add.Image"), System.Drawing.Image)
        Me.btn_sub_add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_add.Location = New System.Drawing.Point(17, 380)
        Me.btn_sub_add.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_sub_add.Name = "btn_sub_add"
        Me.btn_sub_add.Size = New System.Drawing.Size(148, 32)
        Me.btn_sub_add.TabIndex = 20
        Me.btn_sub_add.Text = "Add Printer"
        Me.btn_sub_add.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_add.UseVisualStyleBackColor = True
        '
        'btn_sub_edit
        '
        Me.btn_sub_edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_sub_edit.Image = CType(resources.GetObject("btn_sub_edit.Image"), System.Drawing.Image)
        Me.btn_sub_edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_edit.Location = New System.Drawing.Point(219, 380)
        Me.btn_sub_edit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_sub_edit.Name = "btn_sub_edit"
        Me.btn_sub_edit.Size = New System.Drawing.Size(148, 32)
        Me.btn_sub_edit.TabIndex = 19
        Me.btn_sub_edit.Text = "Edit Printer"
        Me.btn_sub_edit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_edit.UseVisualStyleBackColor = True
        '
        'btn_sub_delete
        '
        Me.btn_sub_delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_sub_delete.Image = CType(resources.GetObject("btn_sub_delete.Image"), System.Drawing.Image)
        Me.btn_sub_delete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_sub_delete.Location = New System.Drawing.Point(423, 380)
        Me.btn_sub_delete.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_sub_delete.Name = "btn_sub_delete"
        Me.btn_sub_delete.Size = New System.Drawing.Size(148, 32)
        Me.btn_sub_delete.TabIndex = 18
        Me.btn_sub_delete.Text = "Delete Printer"
        Me.btn_sub_delete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_sub_delete.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chk_display_price)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nm_refresh_rate)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Controls.Add(Me.btn_sub_add)
        Me.GroupBox1.Controls.Add(Me.btn_sub_edit)
        Me.GroupBox1.Controls.Add(Me.cmb_company)
        Me.GroupBox1.Controls.Add(Me.btn_sub_delete)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmb_branches)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 20)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1040, 432)
        Me.GroupBox1.TabIndex = 21
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Printer Options"
        '
        'chk_display_price
        '
        Me.chk_display_price.AutoSize = True
        Me.chk_display_price.Location = New System.Drawing.Point(736, 52)
        Me.chk_display_price.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_display_price.Name = "chk_display_price"
        Me.chk_display_price.Size = New System.Drawing.Size(112, 21)
        Me.chk_display_price.TabIndex = 26
        Me.chk_display_price.Text = "Display Price"
        Me.chk_display_price.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(635, 25)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 17)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Refresh Rate"
        '
        'nm_refresh_rate
        '
        Me.nm_refresh_rate.Location = New System.Drawing.Point(736, 20)
        Me.nm_refresh_rate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nm_refresh_rate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nm_refresh_rate.Name = "nm_refresh_rate"
        Me.nm_refresh_rate.Size = New System.Drawing.Size(160, 22)
        Me.nm_refresh_rate.TabIndex = 24
        Me.nm_refresh_rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nm_refresh_rate.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dg_groups)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(583, 96)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(437, 326)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Selected Printer Groups"
        '
        'dg_groups
        '
        Me.dg_groups.AllowUserToAddRows = False
        Me.dg_groups.AllowUserToDeleteRows = False
        Me.dg_groups.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_groups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_groups.Location = New System.Drawing.Point(16, 25)
        Me.dg_groups.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dg_groups.Name = "dg_groups"
        Me.dg_groups.ReadOnly = True
        Me.dg_groups.Size = New System.Drawing.Size(408, 252)
        Me.dg_groups.TabIndex = 23
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(283, 284)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(141, 32)
        Me.Button2.TabIndex = 22
        Me.Button2.Text = "Delete Items"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(16, 284)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(141, 32)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Add Items"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(17, 108)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 30
        Me.DataGridView1.Size = New System.Drawing.Size(553, 265)
        Me.DataGridView1.TabIndex = 18
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.btn_status, Me.lbl_install_service})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 468)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1075, 29)
        Me.StatusStrip1.TabIndex = 22
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(100, 24)
        Me.ToolStripStatusLabel1.Text = "Service Status"
        '
        'btn_status
        '
        Me.btn_status.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_status.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_paus, Me.btn_stop, Me.btn_start})
        Me.btn_status.Image = CType(resources.GetObject("btn_status.Image"), System.Drawing.Image)
        Me.btn_status.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_status.Name = "btn_status"
        Me.btn_status.Size = New System.Drawing.Size(14, 27)
        '
        'btn_paus
        '
        Me.btn_paus.Name = "btn_paus"
        Me.btn_paus.Size = New System.Drawing.Size(121, 26)
        Me.btn_paus.Text = "Pause"
        '
        'btn_stop
        '
        Me.btn_stop.Name = "btn_stop"
        Me.btn_stop.Size = New System.Drawing.Size(121, 26)
        Me.btn_stop.Text = "Stop"
        '
        'btn_start
        '
        Me.btn_start.Name = "btn_start"
        Me.btn_start.Size = New System.Drawing.Size(121, 26)
        Me.btn_start.Text = "Start"
        '
        'lbl_install_service
        '
        Me.lbl_install_service.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lbl_install_service.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.lbl_install_service.ForeColor = System.Drawing.Color.Blue
        Me.lbl_install_service.Name = "lbl_install_service"
        Me.lbl_install_service.Size = New System.Drawing.Size(158, 24)
        Me.lbl_install_service.Text = "Install Printing Service"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500.0R
        Me.Timer1.SynchronizingObject = Me
        '
        'frm_pos_kitchen_printer_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1075, 497)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_pos_kitchen_printer_master"
        Me.Text = "Kitchen Printer"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nm_refresh_rate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg_groups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmb_branches As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_company As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btn_sub_add As Button
    Friend WithEvents btn_sub_edit As Button
    Friend WithEvents btn_sub_delete As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents dg_groups As DataGridView
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents btn_status As ToolStripDropDownButton
    Friend WithEvents btn_paus As ToolStripMenuItem
    Friend WithEvents btn_stop As ToolStripMenuItem
    Friend WithEvents btn_start As ToolStripMenuItem
    Friend WithEvents Timer1 As Timers.Timer
    Friend WithEvents lbl_install_service As ToolStripStatusLabel
    Friend WithEvents nm_refresh_rate As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents chk_display_price As CheckBox
End Class
