<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_bill
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btn_guest = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_alias = New System.Windows.Forms.Label()
        Me.txt_alias = New System.Windows.Forms.TextBox()
        Me.lable_net = New System.Windows.Forms.Label()
        Me.lbl_net = New System.Windows.Forms.Label()
        Me.lable_service = New System.Windows.Forms.Label()
        Me.btn_service_charge = New System.Windows.Forms.Label()
        Me.lable_totalbill = New System.Windows.Forms.Label()
        Me.txt_total_bill = New System.Windows.Forms.Label()
        Me.btn_discount = New System.Windows.Forms.Button()
        Me.lable_discount = New System.Windows.Forms.Label()
        Me.dg_bill = New System.Windows.Forms.DataGridView()
        Me.Panel2.SuspendLayout()
        CType(Me.dg_bill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Controls.Add(Me.btn_guest)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lbl_alias)
        Me.Panel2.Controls.Add(Me.txt_alias)
        Me.Panel2.Controls.Add(Me.lable_net)
        Me.Panel2.Controls.Add(Me.lbl_net)
        Me.Panel2.Controls.Add(Me.lable_service)
        Me.Panel2.Controls.Add(Me.btn_service_charge)
        Me.Panel2.Controls.Add(Me.lable_totalbill)
        Me.Panel2.Controls.Add(Me.txt_total_bill)
        Me.Panel2.Controls.Add(Me.btn_discount)
        Me.Panel2.Controls.Add(Me.lable_discount)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 531)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1045, 66)
        Me.Panel2.TabIndex = 7
        '
        'btn_guest
        '
        Me.btn_guest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_guest.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.btn_guest.ForeColor = System.Drawing.Color.Yellow
        Me.btn_guest.Location = New System.Drawing.Point(759, 25)
        Me.btn_guest.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_guest.Name = "btn_guest"
        Me.btn_guest.Size = New System.Drawing.Size(176, 36)
        Me.btn_guest.TabIndex = 28
        Me.btn_guest.Text = "0"
        Me.btn_guest.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(771, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 20)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Count Of Guest"
        '
        'lbl_alias
        '
        Me.lbl_alias.AutoSize = True
        Me.lbl_alias.BackColor = System.Drawing.Color.Transparent
        Me.lbl_alias.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_alias.ForeColor = System.Drawing.Color.Yellow
        Me.lbl_alias.Location = New System.Drawing.Point(628, 2)
        Me.lbl_alias.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_alias.Name = "lbl_alias"
        Me.lbl_alias.Size = New System.Drawing.Size(46, 20)
        Me.lbl_alias.TabIndex = 25
        Me.lbl_alias.Text = "Alias"
        '
        'txt_alias
        '
        Me.txt_alias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_alias.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_alias.Location = New System.Drawing.Point(579, 27)
        Me.txt_alias.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_alias.Name = "txt_alias"
        Me.txt_alias.Size = New System.Drawing.Size(158, 30)
        Me.txt_alias.TabIndex = 26
        '
        'lable_net
        '
        Me.lable_net.AutoSize = True
        Me.lable_net.BackColor = System.Drawing.Color.Transparent
        Me.lable_net.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lable_net.ForeColor = System.Drawing.Color.Yellow
        Me.lable_net.Location = New System.Drawing.Point(448, 6)
        Me.lable_net.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lable_net.Name = "lable_net"
        Me.lable_net.Size = New System.Drawing.Size(77, 20)
        Me.lable_net.TabIndex = 24
        Me.lable_net.Text = "Net. Bill"
        '
        'lbl_net
        '
        Me.lbl_net.BackColor = System.Drawing.Color.Black
        Me.lbl_net.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_net.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_net.ForeColor = System.Drawing.Color.Yellow
        Me.lbl_net.Location = New System.Drawing.Point(432, 28)
        Me.lbl_net.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_net.Name = "lbl_net"
        Me.lbl_net.Size = New System.Drawing.Size(118, 29)
        Me.lbl_net.TabIndex = 25
        Me.lbl_net.Text = "0"
        Me.lbl_net.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lable_service
        '
        Me.lable_service.AutoSize = True
        Me.lable_service.BackColor = System.Drawing.Color.Transparent
        Me.lable_service.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lable_service.ForeColor = System.Drawing.Color.Lime
        Me.lable_service.Location = New System.Drawing.Point(161, 6)
        Me.lable_service.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lable_service.Name = "lable_service"
        Me.lable_service.Size = New System.Drawing.Size(86, 20)
        Me.lable_service.TabIndex = 22
        Me.lable_service.Text = "S.Charge"
        '
        'btn_service_charge
        '
        Me.btn_service_charge.BackColor = System.Drawing.Color.Black
        Me.btn_service_charge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btn_service_charge.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_service_charge.ForeColor = System.Drawing.Color.Lime
        Me.btn_service_charge.Location = New System.Drawing.Point(161, 28)
        Me.btn_service_charge.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.btn_service_charge.Name = "btn_service_charge"
        Me.btn_service_charge.Size = New System.Drawing.Size(101, 29)
        Me.btn_service_charge.TabIndex = 23
        Me.btn_service_charge.Text = "0"
        Me.btn_service_charge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lable_totalbill
        '
        Me.lable_totalbill.AutoSize = True
        Me.lable_totalbill.BackColor = System.Drawing.Color.Transparent
        Me.lable_totalbill.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lable_totalbill.ForeColor = System.Drawing.Color.Lime
        Me.lable_totalbill.Location = New System.Drawing.Point(16, 6)
        Me.lable_totalbill.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lable_totalbill.Name = "lable_totalbill"
        Me.lable_totalbill.Size = New System.Drawing.Size(85, 20)
        Me.lable_totalbill.TabIndex = 19
        Me.lable_totalbill.Text = "Total Bill"
        '
        'txt_total_bill
        '
        Me.txt_total_bill.BackColor = System.Drawing.Color.Black
        Me.txt_total_bill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_total_bill.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_total_bill.ForeColor = System.Drawing.Color.Lime
        Me.txt_total_bill.Location = New System.Drawing.Point(15, 28)
        Me.txt_total_bill.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txt_total_bill.Name = "txt_total_bill"
        Me.txt_total_bill.Size = New System.Drawing.Size(101, 29)
        Me.txt_total_bill.TabIndex = 20
        Me.txt_total_bill.Text = "0"
        Me.txt_total_bill.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_discount
        '
        Me.btn_discount.BackColor = System.Drawing.Color.Black
        Me.btn_discount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_discount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_discount.ForeColor = System.Drawing.Color.Lime
        Me.btn_discount.Location = New System.Drawing.Point(295, 28)
        Me.btn_discount.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_discount.Name = "btn_discount"
        Me.btn_discount.Size = New System.Drawing.Size(101, 30)
        Me.btn_discount.TabIndex = 21
        Me.btn_discount.Text = "0"
        Me.btn_discount.UseVisualStyleBackColor = False
        '
        'lable_discount
        '
        Me.lable_discount.AutoSize = True
        Me.lable_discount.BackColor = System.Drawing.Color.Transparent
        Me.lable_discount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lable_discount.ForeColor = System.Drawing.Color.Lime
        Me.lable_discount.Location = New System.Drawing.Point(297, 6)
        Me.lable_discount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lable_discount.Name = "lable_discount"
        Me.lable_discount.Size = New System.Drawing.Size(84, 20)
        Me.lable_discount.TabIndex = 18
        Me.lable_discount.Text = "Discount"
        '
        'dg_bill
        '
        Me.dg_bill.AllowUserToAddRows = False
        Me.dg_bill.AllowUserToDeleteRows = False
        Me.dg_bill.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_bill.ColumnHeadersHeight = 22
        Me.dg_bill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_bill.Location = New System.Drawing.Point(0, 0)
        Me.dg_bill.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dg_bill.MultiSelect = False
        Me.dg_bill.Name = "dg_bill"
        Me.dg_bill.ReadOnly = True
        Me.dg_bill.RowHeadersVisible = False
        Me.dg_bill.RowTemplate.Height = 40
        Me.dg_bill.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_bill.Size = New System.Drawing.Size(1045, 531)
        Me.dg_bill.StandardTab = True
        Me.dg_bill.TabIndex = 6
        '
        'usr_bill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dg_bill)
        Me.Controls.Add(Me.Panel2)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "usr_bill"
        Me.Size = New System.Drawing.Size(1045, 597)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dg_bill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lable_service As System.Windows.Forms.Label
    Friend WithEvents lable_totalbill As System.Windows.Forms.Label
    Friend WithEvents lable_discount As System.Windows.Forms.Label
    Friend WithEvents dg_bill As System.Windows.Forms.DataGridView
    Public WithEvents btn_service_charge As System.Windows.Forms.Label

    Public WithEvents txt_total_bill As System.Windows.Forms.Label
    Public WithEvents btn_discount As System.Windows.Forms.Button
    Friend WithEvents lable_net As Label
    Public WithEvents lbl_net As Label
    Friend WithEvents lbl_alias As Label
    Friend WithEvents txt_alias As TextBox
    Friend WithEvents btn_guest As Button
    Friend WithEvents Label1 As Label
End Class
