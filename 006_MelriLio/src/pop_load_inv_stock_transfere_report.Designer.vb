<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pop_load_inv_stock_transfere_report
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rd_open = New System.Windows.Forms.RadioButton()
        Me.rd_posted = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rd_date_branch_column2 = New System.Windows.Forms.RadioButton()
        Me.rd_date_branch_column = New System.Windows.Forms.RadioButton()
        Me.rd_bydocref = New System.Windows.Forms.RadioButton()
        Me.rd_bydate = New System.Windows.Forms.RadioButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.dt_to = New MelriLio.MyDate()
        Me.dt_from = New MelriLio.MyDate()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_preview_report = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(300, 238)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "To Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 238)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "From Date"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dt_to)
        Me.GroupBox1.Controls.Add(Me.dt_from)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(633, 334)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Report Options"
        '
        'Button1
        '
        Me.Button1.Image = Global.MelriLio.My.Resources.Resources.find16
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(526, 172)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 22)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "Select"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(115, 173)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(409, 20)
        Me.TextBox1.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Specific Category"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rd_open)
        Me.GroupBox3.Controls.Add(Me.rd_posted)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 106)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(606, 45)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Document Status"
        '
        'rd_open
        '
        Me.rd_open.AutoSize = True
        Me.rd_open.Location = New System.Drawing.Point(222, 16)
        Me.rd_open.Name = "rd_open"
        Me.rd_open.Size = New System.Drawing.Size(51, 17)
        Me.rd_open.TabIndex = 9
        Me.rd_open.Text = "Open"
        Me.rd_open.UseVisualStyleBackColor = True
        '
        'rd_posted
        '
        Me.rd_posted.AutoSize = True
        Me.rd_posted.Checked = True
        Me.rd_posted.Location = New System.Drawing.Point(86, 16)
        Me.rd_posted.Name = "rd_posted"
        Me.rd_posted.Size = New System.Drawing.Size(82, 17)
        Me.rd_posted.TabIndex = 9
        Me.rd_posted.TabStop = True
        Me.rd_posted.Text = "Posted Only"
        Me.rd_posted.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rd_date_branch_column2)
        Me.GroupBox2.Controls.Add(Me.rd_date_branch_column)
        Me.GroupBox2.Controls.Add(Me.rd_bydocref)
        Me.GroupBox2.Controls.Add(Me.rd_bydate)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(606, 74)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Report Type"
        '
        'rd_date_branch_column2
        '
        Me.rd_date_branch_column2.AutoSize = True
        Me.rd_date_branch_column2.Checked = True
        Me.rd_date_branch_column2.Location = New System.Drawing.Point(23, 19)
        Me.rd_date_branch_column2.Name = "rd_date_branch_column2"
        Me.rd_date_branch_column2.Size = New System.Drawing.Size(182, 17)
        Me.rd_date_branch_column2.TabIndex = 11
        Me.rd_date_branch_column2.TabStop = True
        Me.rd_date_branch_column2.Text = "Group By Date , Branch Column2"
        Me.rd_date_branch_column2.UseVisualStyleBackColor = True
        '
        'rd_date_branch_column
        '
        Me.rd_date_branch_column.AutoSize = True
        Me.rd_date_branch_column.Location = New System.Drawing.Point(384, 19)
        Me.rd_date_branch_column.Name = "rd_date_branch_column"
        Me.rd_date_branch_column.Size = New System.Drawing.Size(176, 17)
        Me.rd_date_branch_column.TabIndex = 10
        Me.rd_date_branch_column.Text = "Group By Date , Branch Column"
        Me.rd_date_branch_column.UseVisualStyleBackColor = True
        '
        'rd_bydocref
        '
        Me.rd_bydocref.AutoSize = True
        Me.rd_bydocref.Location = New System.Drawing.Point(237, 19)
        Me.rd_bydocref.Name = "rd_bydocref"
        Me.rd_bydocref.Size = New System.Drawing.Size(115, 17)
        Me.rd_bydocref.TabIndex = 9
        Me.rd_bydocref.Text = "Group By Doc Ref."
        Me.rd_bydocref.UseVisualStyleBackColor = True
        '
        'rd_bydate
        '
        Me.rd_bydate.AutoSize = True
        Me.rd_bydate.Location = New System.Drawing.Point(23, 46)
        Me.rd_bydate.Name = "rd_bydate"
        Me.rd_bydate.Size = New System.Drawing.Size(95, 17)
        Me.rd_bydate.TabIndex = 9
        Me.rd_bydate.Text = "Group By Date"
        Me.rd_bydate.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(115, 287)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.Text = "See Cost Field ?"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'dt_to
        '
        Me.dt_to.AutoSize = True
        Me.dt_to.Font = New System.Drawing.Font("Arial", 7.75!)
        Me.dt_to.Location = New System.Drawing.Point(371, 232)
        Me.dt_to.Name = "dt_to"
        Me.dt_to.Size = New System.Drawing.Size(127, 24)
        Me.dt_to.TabIndex = 5
        Me.dt_to.Value = New Date(2015, 10, 28, 0, 0, 0, 0)
        '
        'dt_from
        '
        Me.dt_from.AutoSize = True
        Me.dt_from.Font = New System.Drawing.Font("Arial", 7.75!)
        Me.dt_from.Location = New System.Drawing.Point(115, 232)
        Me.dt_from.Name = "dt_from"
        Me.dt_from.Size = New System.Drawing.Size(127, 24)
        Me.dt_from.TabIndex = 4
        Me.dt_from.Value = New Date(2015, 10, 28, 0, 0, 0, 0)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackgroundImage = Global.MelriLio.My.Resources.Resources.toolstrip_background
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_preview_report})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(658, 63)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_preview_report
        '
        Me.btn_preview_report.Image = Global.MelriLio.My.Resources.Resources.find_record
        Me.btn_preview_report.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_preview_report.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_preview_report.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_preview_report.Name = "btn_preview_report"
        Me.btn_preview_report.Size = New System.Drawing.Size(90, 60)
        Me.btn_preview_report.Text = "Preview Report"
        Me.btn_preview_report.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_preview_report.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'pop_load_inv_stock_transfere_report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 415)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "pop_load_inv_stock_transfere_report"
        Me.Text = "Inventory Transfere Report"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dt_to As MelriLio.MyDate
    Friend WithEvents dt_from As MelriLio.MyDate
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_preview_report As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rd_bydocref As System.Windows.Forms.RadioButton
    Friend WithEvents rd_bydate As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rd_open As System.Windows.Forms.RadioButton
    Friend WithEvents rd_posted As System.Windows.Forms.RadioButton
    Friend WithEvents rd_date_branch_column As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rd_date_branch_column2 As System.Windows.Forms.RadioButton
End Class
