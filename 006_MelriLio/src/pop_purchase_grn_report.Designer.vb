<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pop_purchase_grn_report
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_items = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dt_todate = New System.Windows.Forms.DateTimePicker()
        Me.dt_fromdate = New System.Windows.Forms.DateTimePicker()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txt_employee = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txt_supplier = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_preview_report = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rd_open = New System.Windows.Forms.RadioButton()
        Me.rd_posted = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rd_supplier_date_grn = New System.Windows.Forms.RadioButton()
        Me.rd_supplier_Date = New System.Windows.Forms.RadioButton()
        Me.rd_bydocref = New System.Windows.Forms.RadioButton()
        Me.rd_bydate = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Item ID"
        '
        'txt_items
        '
        Me.txt_items.Location = New System.Drawing.Point(86, 88)
        Me.txt_items.Name = "txt_items"
        Me.txt_items.Size = New System.Drawing.Size(298, 20)
        Me.txt_items.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "To Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "From Date"
        '
        'Button1
        '
        Me.Button1.Image = Global.MelriLio.My.Resources.Resources.find16
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(384, 87)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 22)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Select"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.dt_todate)
        Me.GroupBox1.Controls.Add(Me.dt_fromdate)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.txt_employee)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.txt_supplier)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_items)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 210)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(571, 187)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Report Options"
        '
        'dt_todate
        '
        Me.dt_todate.Location = New System.Drawing.Point(86, 147)
        Me.dt_todate.Name = "dt_todate"
        Me.dt_todate.Size = New System.Drawing.Size(298, 20)
        Me.dt_todate.TabIndex = 15
        '
        'dt_fromdate
        '
        Me.dt_fromdate.Location = New System.Drawing.Point(86, 118)
        Me.dt_fromdate.Name = "dt_fromdate"
        Me.dt_fromdate.Size = New System.Drawing.Size(298, 20)
        Me.dt_fromdate.TabIndex = 15
        '
        'Button3
        '
        Me.Button3.Image = Global.MelriLio.My.Resources.Resources.find16
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.Location = New System.Drawing.Point(384, 28)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(74, 22)
        Me.Button3.TabIndex = 14
        Me.Button3.Text = "Select"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txt_employee
        '
        Me.txt_employee.Location = New System.Drawing.Point(86, 29)
        Me.txt_employee.Name = "txt_employee"
        Me.txt_employee.Size = New System.Drawing.Size(298, 20)
        Me.txt_employee.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Employee"
        '
        'Button2
        '
        Me.Button2.Image = Global.MelriLio.My.Resources.Resources.find16
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(384, 57)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(74, 22)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "Select"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txt_supplier
        '
        Me.txt_supplier.Location = New System.Drawing.Point(86, 58)
        Me.txt_supplier.Name = "txt_supplier"
        Me.txt_supplier.Size = New System.Drawing.Size(298, 20)
        Me.txt_supplier.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Supplier"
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
        Me.ToolStrip1.Size = New System.Drawing.Size(597, 63)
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rd_open)
        Me.GroupBox3.Controls.Add(Me.rd_posted)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 76)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(571, 45)
        Me.GroupBox3.TabIndex = 17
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
        Me.GroupBox2.Controls.Add(Me.rd_supplier_date_grn)
        Me.GroupBox2.Controls.Add(Me.rd_supplier_Date)
        Me.GroupBox2.Controls.Add(Me.rd_bydocref)
        Me.GroupBox2.Controls.Add(Me.rd_bydate)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 127)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(571, 77)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Report Type"
        '
        'rd_supplier_date_grn
        '
        Me.rd_supplier_date_grn.AutoSize = True
        Me.rd_supplier_date_grn.Location = New System.Drawing.Point(86, 50)
        Me.rd_supplier_date_grn.Name = "rd_supplier_date_grn"
        Me.rd_supplier_date_grn.Size = New System.Drawing.Size(169, 17)
        Me.rd_supplier_date_grn.TabIndex = 11
        Me.rd_supplier_date_grn.Text = "Group By (Supplier,Date,GRN)"
        Me.rd_supplier_date_grn.UseVisualStyleBackColor = True
        '
        'rd_supplier_Date
        '
        Me.rd_supplier_Date.AutoSize = True
        Me.rd_supplier_Date.Location = New System.Drawing.Point(390, 16)
        Me.rd_supplier_Date.Name = "rd_supplier_Date"
        Me.rd_supplier_Date.Size = New System.Drawing.Size(145, 17)
        Me.rd_supplier_Date.TabIndex = 10
        Me.rd_supplier_Date.Text = "Group By (Supplier, Date)"
        Me.rd_supplier_Date.UseVisualStyleBackColor = True
        '
        'rd_bydocref
        '
        Me.rd_bydocref.AutoSize = True
        Me.rd_bydocref.Checked = True
        Me.rd_bydocref.Location = New System.Drawing.Point(86, 16)
        Me.rd_bydocref.Name = "rd_bydocref"
        Me.rd_bydocref.Size = New System.Drawing.Size(115, 17)
        Me.rd_bydocref.TabIndex = 9
        Me.rd_bydocref.TabStop = True
        Me.rd_bydocref.Text = "Group By Doc Ref."
        Me.rd_bydocref.UseVisualStyleBackColor = True
        '
        'rd_bydate
        '
        Me.rd_bydate.AutoSize = True
        Me.rd_bydate.Location = New System.Drawing.Point(251, 16)
        Me.rd_bydate.Name = "rd_bydate"
        Me.rd_bydate.Size = New System.Drawing.Size(95, 17)
        Me.rd_bydate.TabIndex = 9
        Me.rd_bydate.Text = "Group By Date"
        Me.rd_bydate.UseVisualStyleBackColor = True
        '
        'pop_purchase_grn_report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 408)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "pop_purchase_grn_report"
        Me.Text = "Goods Receipt Note Report"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txt_items As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents btn_preview_report As ToolStripButton
    Friend WithEvents Button2 As Button
    Friend WithEvents txt_supplier As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents rd_open As RadioButton
    Friend WithEvents rd_posted As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents rd_bydocref As RadioButton
    Friend WithEvents rd_bydate As RadioButton
    Friend WithEvents rd_supplier_Date As RadioButton
    Friend WithEvents Button3 As Button
    Friend WithEvents txt_employee As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents rd_supplier_date_grn As RadioButton
    Friend WithEvents dt_todate As DateTimePicker
    Friend WithEvents dt_fromdate As DateTimePicker
End Class
