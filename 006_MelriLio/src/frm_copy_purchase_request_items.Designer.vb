<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_copy_purchase_request_items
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.rd_doc_ref = New System.Windows.Forms.RadioButton()
        Me.rd_doc_date = New System.Windows.Forms.RadioButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rd_post_doc = New System.Windows.Forms.RadioButton()
        Me.rd_open_doc = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_find = New MelriLio.STextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_select = New System.Windows.Forms.Button()
        Me.dg_grn_details = New System.Windows.Forms.DataGridView()
        Me.Panel3.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dg_grn_details, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 55)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(106, 422)
        Me.Panel3.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Find By"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.rd_doc_ref)
        Me.FlowLayoutPanel1.Controls.Add(Me.rd_doc_date)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 28)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(98, 388)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'rd_doc_ref
        '
        Me.rd_doc_ref.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_doc_ref.Checked = True
        Me.rd_doc_ref.Location = New System.Drawing.Point(3, 3)
        Me.rd_doc_ref.Name = "rd_doc_ref"
        Me.rd_doc_ref.Size = New System.Drawing.Size(93, 29)
        Me.rd_doc_ref.TabIndex = 0
        Me.rd_doc_ref.TabStop = True
        Me.rd_doc_ref.Tag = ""
        Me.rd_doc_ref.Text = "Doc. Ref."
        Me.rd_doc_ref.UseVisualStyleBackColor = True
        '
        'rd_doc_date
        '
        Me.rd_doc_date.Appearance = System.Windows.Forms.Appearance.Button
        Me.rd_doc_date.Location = New System.Drawing.Point(3, 38)
        Me.rd_doc_date.Name = "rd_doc_date"
        Me.rd_doc_date.Size = New System.Drawing.Size(93, 29)
        Me.rd_doc_date.TabIndex = 1
        Me.rd_doc_date.Text = "Doc. Date"
        Me.rd_doc_date.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(112, 62)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 35
        Me.DataGridView1.Size = New System.Drawing.Size(412, 409)
        Me.DataGridView1.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rd_post_doc)
        Me.Panel1.Controls.Add(Me.rd_open_doc)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txt_find)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(894, 55)
        Me.Panel1.TabIndex = 3
        '
        'rd_post_doc
        '
        Me.rd_post_doc.AutoSize = True
        Me.rd_post_doc.Checked = True
        Me.rd_post_doc.Location = New System.Drawing.Point(380, 20)
        Me.rd_post_doc.Name = "rd_post_doc"
        Me.rd_post_doc.Size = New System.Drawing.Size(103, 17)
        Me.rd_post_doc.TabIndex = 3
        Me.rd_post_doc.TabStop = True
        Me.rd_post_doc.Text = "Post Documents"
        Me.rd_post_doc.UseVisualStyleBackColor = True
        '
        'rd_open_doc
        '
        Me.rd_open_doc.AutoSize = True
        Me.rd_open_doc.Location = New System.Drawing.Point(508, 20)
        Me.rd_open_doc.Name = "rd_open_doc"
        Me.rd_open_doc.Size = New System.Drawing.Size(108, 17)
        Me.rd_open_doc.TabIndex = 2
        Me.rd_open_doc.Text = "Open Documents"
        Me.rd_open_doc.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Looking For"
        '
        'txt_find
        '
        Me.txt_find.Location = New System.Drawing.Point(112, 18)
        Me.txt_find.Name = "txt_find"
        Me.txt_find.Size = New System.Drawing.Size(223, 20)
        Me.txt_find.TabIndex = 0
        Me.txt_find.Value = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btn_cancel)
        Me.Panel2.Controls.Add(Me.btn_select)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 477)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(894, 41)
        Me.Panel2.TabIndex = 5
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(7, 6)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(82, 27)
        Me.btn_cancel.TabIndex = 1
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'btn_select
        '
        Me.btn_select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_select.Location = New System.Drawing.Point(802, 8)
        Me.btn_select.Name = "btn_select"
        Me.btn_select.Size = New System.Drawing.Size(82, 27)
        Me.btn_select.TabIndex = 0
        Me.btn_select.Text = "Select"
        Me.btn_select.UseVisualStyleBackColor = True
        '
        'dg_grn_details
        '
        Me.dg_grn_details.AllowUserToAddRows = False
        Me.dg_grn_details.AllowUserToDeleteRows = False
        Me.dg_grn_details.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg_grn_details.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_grn_details.BackgroundColor = System.Drawing.Color.White
        Me.dg_grn_details.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg_grn_details.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedVertical
        Me.dg_grn_details.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg_grn_details.DefaultCellStyle = DataGridViewCellStyle4
        Me.dg_grn_details.Location = New System.Drawing.Point(530, 63)
        Me.dg_grn_details.Name = "dg_grn_details"
        Me.dg_grn_details.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg_grn_details.Size = New System.Drawing.Size(354, 408)
        Me.dg_grn_details.TabIndex = 7
        '
        'frm_copy_purchase_request_items
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 518)
        Me.Controls.Add(Me.dg_grn_details)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.KeyPreview = True
        Me.Name = "frm_copy_purchase_request_items"
        Me.Text = "Copy Purchase Request"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dg_grn_details, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_find As STextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btn_cancel As Button
    Friend WithEvents btn_select As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents rd_doc_ref As RadioButton
    Friend WithEvents rd_doc_date As RadioButton
    Friend WithEvents rd_post_doc As RadioButton
    Friend WithEvents rd_open_doc As RadioButton
    Friend WithEvents dg_grn_details As DataGridView
End Class
