<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_employee_language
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_employee_language))
        Me.btn_delete_contact = New System.Windows.Forms.Button()
        Me.btn_save_contact = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.vl_conv = New System.Windows.Forms.NumericUpDown()
        Me.vl_write = New System.Windows.Forms.NumericUpDown()
        Me.vl_read = New System.Windows.Forms.NumericUpDown()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmblanguage = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.vl_conv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vl_write, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vl_read, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'btn_delete_contact
        Me.btn_delete_contact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_delete_contact.Image = CType(resources.GetObject("btn_delete_contact.Image"), System.Drawing.Image)
        Me.btn_delete_contact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_delete_contact.Location = New System.Drawing.Point(12, 174)
        Me.btn_delete_contact.Name = "btn_delete_contact"
        Me.btn_delete_contact.Size = New System.Drawing.Size(115, 34)
        Me.btn_delete_contact.TabIndex = 2
        Me.btn_delete_contact.Text = "Cancel"
        Me.btn_delete_contact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_delete_contact.UseVisualStyleBackColor = True
        'btn_save_contact
        Me.btn_save_contact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save_contact.Image = My.Resources.Resources.Save_16x16
        Me.btn_save_contact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_save_contact.Location = New System.Drawing.Point(250, 174)
        Me.btn_save_contact.Name = "btn_save_contact"
        Me.btn_save_contact.Size = New System.Drawing.Size(115, 34)
        Me.btn_save_contact.TabIndex = 1
        Me.btn_save_contact.Text = "Save"
        Me.btn_save_contact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_save_contact.UseVisualStyleBackColor = True
        'GroupBox1
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.vl_conv)
        Me.GroupBox1.Controls.Add(Me.vl_write)
        Me.GroupBox1.Controls.Add(Me.vl_read)
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.cmblanguage)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(353, 156)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Language Details"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Conversion Level"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Write Level"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Read Level"
        'vl_conv
        Me.vl_conv.Location = New System.Drawing.Point(178, 110)
        Me.vl_conv.Name = "vl_conv"
        Me.vl_conv.Size = New System.Drawing.Size(120, 20)
        Me.vl_conv.TabIndex = 4
        Me.vl_conv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'vl_write
        Me.vl_write.Location = New System.Drawing.Point(178, 84)
        Me.vl_write.Name = "vl_write"
        Me.vl_write.Size = New System.Drawing.Size(120, 20)
        Me.vl_write.TabIndex = 3
        Me.vl_write.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'vl_read
        Me.vl_read.Location = New System.Drawing.Point(178, 58)
        Me.vl_read.Name = "vl_read"
        Me.vl_read.Size = New System.Drawing.Size(120, 20)
        Me.vl_read.TabIndex = 2
        Me.vl_read.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Button13
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.Image = My.Resources.Resources.add
        Me.Button13.Location = New System.Drawing.Point(298, 19)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(30, 24)
        Me.Button13.TabIndex = 1
        Me.Button13.UseVisualStyleBackColor = True
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(15, 25)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 13)
        Me.Label27.TabIndex = 64
        Me.Label27.Text = "Language"
        'cmblanguage
        Me.cmblanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblanguage.FormattingEnabled = True
        Me.cmblanguage.Location = New System.Drawing.Point(178, 21)
        Me.cmblanguage.Name = "cmblanguage"
        Me.cmblanguage.Size = New System.Drawing.Size(120, 21)
        Me.cmblanguage.TabIndex = 0
        'frm_employee_language
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 220)
        Me.Controls.Add(Me.btn_delete_contact)
        Me.Controls.Add(Me.btn_save_contact)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_employee_language"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employe Language"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.vl_conv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vl_write, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vl_read, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_delete_contact As Button
    Friend WithEvents btn_save_contact As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button13 As Button
    Friend WithEvents Label27 As Label
    Friend WithEvents cmblanguage As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents vl_conv As NumericUpDown
    Friend WithEvents vl_write As NumericUpDown
    Friend WithEvents vl_read As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
End Class
