<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_member_master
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_find_record = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_member_ref = New System.Windows.Forms.TextBox()
        Me.txt_en_name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_ar_name = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_credit_limit = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_reservation_limit = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chk_point_system = New System.Windows.Forms.CheckBox()
        Me.nm_discount = New System.Windows.Forms.NumericUpDown()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nm_discount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.MelriLio.My.Resources.Resources.toolstrip_background
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_clear_record, Me.btn_update_record, Me.btn_delete_record, Me.btn_find_record, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(722, 63)
        Me.ToolStrip1.TabIndex = 1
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
        Me.btn_delete_record.Text = "&Delete"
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
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.Image = Global.MelriLio.My.Resources.Resources.exit_1
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(80, 60)
        Me.ToolStripButton2.Text = "Close"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Member Ref."
        '
        'txt_member_ref
        '
        Me.txt_member_ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_member_ref.Location = New System.Drawing.Point(93, 18)
        Me.txt_member_ref.Name = "txt_member_ref"
        Me.txt_member_ref.ReadOnly = True
        Me.txt_member_ref.Size = New System.Drawing.Size(224, 30)
        Me.txt_member_ref.TabIndex = 3
        '
        'txt_en_name
        '
        Me.txt_en_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_en_name.Location = New System.Drawing.Point(93, 54)
        Me.txt_en_name.Name = "txt_en_name"
        Me.txt_en_name.Size = New System.Drawing.Size(224, 30)
        Me.txt_en_name.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "En. Name"
        '
        'txt_ar_name
        '
        Me.txt_ar_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ar_name.Location = New System.Drawing.Point(93, 90)
        Me.txt_ar_name.Name = "txt_ar_name"
        Me.txt_ar_name.Size = New System.Drawing.Size(224, 30)
        Me.txt_ar_name.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Ar. Name"
        '
        'txt_credit_limit
        '
        Me.txt_credit_limit.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_credit_limit.Location = New System.Drawing.Point(533, 18)
        Me.txt_credit_limit.Name = "txt_credit_limit"
        Me.txt_credit_limit.Size = New System.Drawing.Size(148, 30)
        Me.txt_credit_limit.TabIndex = 9
        Me.txt_credit_limit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(402, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Credit Limit"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(402, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Discount Perc %"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(402, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Point System"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txt_reservation_limit)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.chk_point_system)
        Me.GroupBox1.Controls.Add(Me.nm_discount)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txt_credit_limit)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_ar_name)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_en_name)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_member_ref)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 72)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(699, 160)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Info"
        '
        'txt_reservation_limit
        '
        Me.txt_reservation_limit.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_reservation_limit.Location = New System.Drawing.Point(533, 54)
        Me.txt_reservation_limit.Name = "txt_reservation_limit"
        Me.txt_reservation_limit.Size = New System.Drawing.Size(148, 30)
        Me.txt_reservation_limit.TabIndex = 15
        Me.txt_reservation_limit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(402, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 30)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Reservation Late Limit Per Minutes"
        '
        'chk_point_system
        '
        Me.chk_point_system.Appearance = System.Windows.Forms.Appearance.Button
        Me.chk_point_system.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chk_point_system.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_point_system.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_point_system.Location = New System.Drawing.Point(534, 126)
        Me.chk_point_system.Name = "chk_point_system"
        Me.chk_point_system.Size = New System.Drawing.Size(145, 30)
        Me.chk_point_system.TabIndex = 13
        Me.chk_point_system.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chk_point_system.UseVisualStyleBackColor = True
        '
        'nm_discount
        '
        Me.nm_discount.DecimalPlaces = 2
        Me.nm_discount.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nm_discount.Location = New System.Drawing.Point(533, 90)
        Me.nm_discount.Name = "nm_discount"
        Me.nm_discount.Size = New System.Drawing.Size(148, 30)
        Me.nm_discount.TabIndex = 12
        Me.nm_discount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.DataGridView1.Location = New System.Drawing.Point(12, 238)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 32
        Me.DataGridView1.Size = New System.Drawing.Size(697, 189)
        Me.DataGridView1.TabIndex = 13
        '
        'frm_member_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 439)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frm_member_master"
        Me.Text = "Member Master"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nm_discount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_clear_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_update_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_delete_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_find_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_member_ref As System.Windows.Forms.TextBox
    Friend WithEvents txt_en_name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_ar_name As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_credit_limit As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_point_system As System.Windows.Forms.CheckBox
    Friend WithEvents nm_discount As System.Windows.Forms.NumericUpDown
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents txt_reservation_limit As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
