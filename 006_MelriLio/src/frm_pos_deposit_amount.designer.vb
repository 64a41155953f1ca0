<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pos_deposit_amount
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
        Me.cmb_company = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_branches = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_to_shift_id = New System.Windows.Forms.TextBox()
        Me.txt_to_shift_date = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmb_company
        '
        Me.cmb_company.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_company.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_company.FormattingEnabled = True
        Me.cmb_company.Location = New System.Drawing.Point(118, 16)
        Me.cmb_company.Name = "cmb_company"
        Me.cmb_company.Size = New System.Drawing.Size(240, 28)
        Me.cmb_company.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Company"
        '
        'cmb_branches
        '
        Me.cmb_branches.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_branches.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_branches.FormattingEnabled = True
        Me.cmb_branches.Location = New System.Drawing.Point(118, 55)
        Me.cmb_branches.Name = "cmb_branches"
        Me.cmb_branches.Size = New System.Drawing.Size(240, 28)
        Me.cmb_branches.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Branch"
        '
        'txt_to_shift_id
        '
        Me.txt_to_shift_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_to_shift_id.Location = New System.Drawing.Point(23, 110)
        Me.txt_to_shift_id.Name = "txt_to_shift_id"
        Me.txt_to_shift_id.ReadOnly = True
        Me.txt_to_shift_id.Size = New System.Drawing.Size(93, 30)
        Me.txt_to_shift_id.TabIndex = 22
        '
        'txt_to_shift_date
        '
        Me.txt_to_shift_date.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_to_shift_date.Location = New System.Drawing.Point(118, 110)
        Me.txt_to_shift_date.Name = "txt_to_shift_date"
        Me.txt_to_shift_date.ReadOnly = True
        Me.txt_to_shift_date.Size = New System.Drawing.Size(193, 30)
        Me.txt_to_shift_date.TabIndex = 21
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.find16
        Me.Button2.Location = New System.Drawing.Point(312, 109)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(46, 32)
        Me.Button2.TabIndex = 20
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(118, 170)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(240, 30)
        Me.TextBox1.TabIndex = 23
        Me.TextBox1.Text = "0"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Deposited"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.dollar
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(22, 242)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(336, 44)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "Save Deposit Amount (G4S)"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frm_pos_deposit_amount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 305)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.txt_to_shift_id)
        Me.Controls.Add(Me.txt_to_shift_date)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmb_company)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmb_branches)
        Me.Controls.Add(Me.Label3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_pos_deposit_amount"
        Me.Text = "Pos Deposit Form"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmb_company As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_branches As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_to_shift_id As System.Windows.Forms.TextBox
    Friend WithEvents txt_to_shift_date As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
