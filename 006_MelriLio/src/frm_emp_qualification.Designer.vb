<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_emp_qualification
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_emp_qualification))
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtqualificationsdescription = New System.Windows.Forms.TextBox()
        Me.txtqualdegree = New System.Windows.Forms.TextBox()
        Me.dtqualification = New System.Windows.Forms.DateTimePicker()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.cmbqualcountry = New System.Windows.Forms.ComboBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmbqualificationspecialist = New System.Windows.Forms.ComboBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.txtqualname = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbQualification = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_save_contact = New System.Windows.Forms.Button()
        Me.btn_delete_contact = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(15, 191)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(82, 13)
        Me.Label37.TabIndex = 69
        Me.Label37.Text = "Additional notes"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(15, 167)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(116, 13)
        Me.Label32.TabIndex = 70
        Me.Label32.Text = "The degree of success"
        '
        'txtqualificationsdescription
        '
        Me.txtqualificationsdescription.Location = New System.Drawing.Point(178, 189)
        Me.txtqualificationsdescription.Multiline = True
        Me.txtqualificationsdescription.Name = "txtqualificationsdescription"
        Me.txtqualificationsdescription.Size = New System.Drawing.Size(254, 59)
        Me.txtqualificationsdescription.TabIndex = 63
        '
        'txtqualdegree
        '
        Me.txtqualdegree.Location = New System.Drawing.Point(178, 163)
        Me.txtqualdegree.Name = "txtqualdegree"
        Me.txtqualdegree.Size = New System.Drawing.Size(254, 20)
        Me.txtqualdegree.TabIndex = 62
        '
        'dtqualification
        '
        Me.dtqualification.Location = New System.Drawing.Point(178, 134)
        Me.dtqualification.Name = "dtqualification"
        Me.dtqualification.Size = New System.Drawing.Size(254, 20)
        Me.dtqualification.TabIndex = 61
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(15, 138)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 13)
        Me.Label30.TabIndex = 68
        Me.Label30.Text = "At Date"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(15, 109)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(69, 13)
        Me.Label29.TabIndex = 67
        Me.Label29.Text = "From Country"
        '
        'Button15
        '
        Me.Button15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button15.Image = Global.MelriLio.My.Resources.Resources.add
        Me.Button15.Location = New System.Drawing.Point(402, 103)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(30, 25)
        Me.Button15.TabIndex = 60
        Me.Button15.UseVisualStyleBackColor = True
        '
        'cmbqualcountry
        '
        Me.cmbqualcountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbqualcountry.FormattingEnabled = True
        Me.cmbqualcountry.Location = New System.Drawing.Point(178, 105)
        Me.cmbqualcountry.Name = "cmbqualcountry"
        Me.cmbqualcountry.Size = New System.Drawing.Size(222, 21)
        Me.cmbqualcountry.TabIndex = 59
        '
        'Button14
        '
        Me.Button14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button14.Image = Global.MelriLio.My.Resources.Resources.add
        Me.Button14.Location = New System.Drawing.Point(402, 73)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(30, 25)
        Me.Button14.TabIndex = 58
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(15, 79)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 13)
        Me.Label28.TabIndex = 66
        Me.Label28.Text = "Specialist"
        '
        'cmbqualificationspecialist
        '
        Me.cmbqualificationspecialist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbqualificationspecialist.FormattingEnabled = True
        Me.cmbqualificationspecialist.Location = New System.Drawing.Point(178, 75)
        Me.cmbqualificationspecialist.Name = "cmbqualificationspecialist"
        Me.cmbqualificationspecialist.Size = New System.Drawing.Size(222, 21)
        Me.cmbqualificationspecialist.TabIndex = 57
        '
        'Button13
        '
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.Image = Global.MelriLio.My.Resources.Resources.add
        Me.Button13.Location = New System.Drawing.Point(402, 43)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(30, 25)
        Me.Button13.TabIndex = 56
        Me.Button13.UseVisualStyleBackColor = True
        '
        'txtqualname
        '
        Me.txtqualname.Location = New System.Drawing.Point(178, 19)
        Me.txtqualname.Name = "txtqualname"
        Me.txtqualname.Size = New System.Drawing.Size(222, 20)
        Me.txtqualname.TabIndex = 54
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 13)
        Me.Label16.TabIndex = 65
        Me.Label16.Text = "College or School name"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(15, 49)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 13)
        Me.Label27.TabIndex = 64
        Me.Label27.Text = "Qualification"
        '
        'cmbQualification
        '
        Me.cmbQualification.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQualification.FormattingEnabled = True
        Me.cmbQualification.Location = New System.Drawing.Point(178, 45)
        Me.cmbQualification.Name = "cmbQualification"
        Me.cmbQualification.Size = New System.Drawing.Size(222, 21)
        Me.cmbQualification.TabIndex = 55
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.txtqualificationsdescription)
        Me.GroupBox1.Controls.Add(Me.txtqualdegree)
        Me.GroupBox1.Controls.Add(Me.dtqualification)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Button15)
        Me.GroupBox1.Controls.Add(Me.cmbqualcountry)
        Me.GroupBox1.Controls.Add(Me.Button14)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.cmbqualificationspecialist)
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Controls.Add(Me.txtqualname)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.cmbQualification)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(442, 270)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Qualification Details"
        '
        'btn_save_contact
        '
        Me.btn_save_contact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save_contact.Image = Global.MelriLio.My.Resources.Resources.Save_16x16
        Me.btn_save_contact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_save_contact.Location = New System.Drawing.Point(328, 305)
        Me.btn_save_contact.Name = "btn_save_contact"
        Me.btn_save_contact.Size = New System.Drawing.Size(115, 34)
        Me.btn_save_contact.TabIndex = 72
        Me.btn_save_contact.Text = "Save"
        Me.btn_save_contact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_save_contact.UseVisualStyleBackColor = True
        '
        'btn_delete_contact
        '
        Me.btn_delete_contact.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_delete_contact.Image = CType(resources.GetObject("btn_delete_contact.Image"), System.Drawing.Image)
        Me.btn_delete_contact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_delete_contact.Location = New System.Drawing.Point(17, 305)
        Me.btn_delete_contact.Name = "btn_delete_contact"
        Me.btn_delete_contact.Size = New System.Drawing.Size(115, 34)
        Me.btn_delete_contact.TabIndex = 73
        Me.btn_delete_contact.Text = "Cancel"
        Me.btn_delete_contact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_delete_contact.UseVisualStyleBackColor = True
        '
        'frm_emp_qualification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 343)
        Me.Controls.Add(Me.btn_delete_contact)
        Me.Controls.Add(Me.btn_save_contact)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.Name = "frm_emp_qualification"
        Me.Text = "Employee Qualification"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label37 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents txtqualificationsdescription As TextBox
    Friend WithEvents txtqualdegree As TextBox
    Friend WithEvents dtqualification As DateTimePicker
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Button15 As Button
    Friend WithEvents cmbqualcountry As ComboBox
    Friend WithEvents Button14 As Button
    Friend WithEvents Label28 As Label
    Friend WithEvents cmbqualificationspecialist As ComboBox
    Friend WithEvents Button13 As Button
    Friend WithEvents txtqualname As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents cmbQualification As ComboBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btn_save_contact As Button
    Friend WithEvents btn_delete_contact As Button
End Class
