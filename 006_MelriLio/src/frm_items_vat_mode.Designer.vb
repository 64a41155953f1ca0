<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_items_vat_mode
    Inherits System.Windows.Forms.Form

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
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rd_vat_inclued = New System.Windows.Forms.RadioButton()
        Me.rd_autovat = New System.Windows.Forms.RadioButton()
        Me.rd_no_vat = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lbl_tax_group = New System.Windows.Forms.Label()
        Me.cmb_tax_group = New System.Windows.Forms.ComboBox()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rd_vat_inclued)
        Me.GroupBox5.Controls.Add(Me.rd_autovat)
        Me.GroupBox5.Controls.Add(Me.rd_no_vat)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 13)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(383, 133)
        Me.GroupBox5.TabIndex = 23
        Me.GroupBox5.TabStop = False
        '
        'rd_vat_inclued
        '
        Me.rd_vat_inclued.AutoSize = True
        Me.rd_vat_inclued.Location = New System.Drawing.Point(19, 85)
        Me.rd_vat_inclued.Margin = New System.Windows.Forms.Padding(4)
        Me.rd_vat_inclued.Name = "rd_vat_inclued"
        Me.rd_vat_inclued.Size = New System.Drawing.Size(136, 17)
        Me.rd_vat_inclued.TabIndex = 2
        Me.rd_vat_inclued.Text = "VAT Include Sales Price"
        Me.rd_vat_inclued.UseVisualStyleBackColor = True
        '
        'rd_autovat
        '
        Me.rd_autovat.AutoSize = True
        Me.rd_autovat.Location = New System.Drawing.Point(19, 53)
        Me.rd_autovat.Margin = New System.Windows.Forms.Padding(4)
        Me.rd_autovat.Name = "rd_autovat"
        Me.rd_autovat.Size = New System.Drawing.Size(138, 17)
        Me.rd_autovat.TabIndex = 1
        Me.rd_autovat.Text = "VAT Exclude Sales Price"
        Me.rd_autovat.UseVisualStyleBackColor = True
        '
        'rd_no_vat
        '
        Me.rd_no_vat.AutoSize = True
        Me.rd_no_vat.Checked = True
        Me.rd_no_vat.Location = New System.Drawing.Point(19, 21)
        Me.rd_no_vat.Margin = New System.Windows.Forms.Padding(4)
        Me.rd_no_vat.Name = "rd_no_vat"
        Me.rd_no_vat.Size = New System.Drawing.Size(66, 17)
        Me.rd_no_vat.TabIndex = 0
        Me.rd_no_vat.TabStop = True
        Me.rd_no_vat.Text = "Non VAT"
        Me.rd_no_vat.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(305, 267)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 35)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(13, 267)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(98, 35)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lbl_tax_group
        '
        Me.lbl_tax_group.AutoSize = True
        Me.lbl_tax_group.Font = New System.Drawing.Font("Tahoma", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tax_group.Location = New System.Drawing.Point(36, 182)
        Me.lbl_tax_group.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_tax_group.Name = "lbl_tax_group"
        Me.lbl_tax_group.Size = New System.Drawing.Size(64, 14)
        Me.lbl_tax_group.TabIndex = 35
        Me.lbl_tax_group.Text = "Tax Group"
        '
        'cmb_tax_group
        '
        Me.cmb_tax_group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_tax_group.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_tax_group.FormattingEnabled = True
        Me.cmb_tax_group.Location = New System.Drawing.Point(134, 175)
        Me.cmb_tax_group.Margin = New System.Windows.Forms.Padding(4)
        Me.cmb_tax_group.Name = "cmb_tax_group"
        Me.cmb_tax_group.Size = New System.Drawing.Size(269, 28)
        Me.cmb_tax_group.TabIndex = 34
        '
        'frm_items_vat_mode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(415, 314)
        Me.Controls.Add(Me.lbl_tax_group)
        Me.Controls.Add(Me.cmb_tax_group)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_items_vat_mode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VAT Mode"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents rd_vat_inclued As RadioButton
    Friend WithEvents rd_autovat As RadioButton
    Friend WithEvents rd_no_vat As RadioButton
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents lbl_tax_group As Label
    Friend WithEvents cmb_tax_group As ComboBox
End Class
