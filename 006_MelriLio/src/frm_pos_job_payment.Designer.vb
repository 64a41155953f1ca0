<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_pos_job_payment
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_total_bill = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_total_to_pay = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_discount = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_total_paid = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_total_balance = New System.Windows.Forms.TextBox()
        Me.Ctn_payment_types1 = New MelriLio.ctn_payment_types()
        Me.dg_payment = New System.Windows.Forms.DataGridView()
        Me.txt_collect = New System.Windows.Forms.TextBox()
        Me.MyKeys1 = New MelriLio.MyKeys()
        Me.btn_sub_add = New System.Windows.Forms.Button()
        Me.btn_delete_payment = New System.Windows.Forms.Button()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.btn_save_print = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 24)
        Me.Label1.Text = "Total Bill"
        '
        'txt_total_bill
        '
        Me.txt_total_bill.Location = New System.Drawing.Point(125, 10)
        Me.txt_total_bill.Name = "txt_total_bill"
        Me.txt_total_bill.Size = New System.Drawing.Size(150, 24)
        Me.txt_total_bill.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 24)
        Me.Label2.Text = "To Pay"
        '
        'txt_total_to_pay
        '
        Me.txt_total_to_pay.Location = New System.Drawing.Point(125, 40)
        Me.txt_total_to_pay.Name = "txt_total_to_pay"
        Me.txt_total_to_pay.Size = New System.Drawing.Size(150, 24)
        Me.txt_total_to_pay.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 24)
        Me.Label3.Text = "Discount"
        '
        'btn_discount
        '
        Me.btn_discount.Location = New System.Drawing.Point(125, 70)
        Me.btn_discount.Name = "btn_discount"
        Me.btn_discount.Size = New System.Drawing.Size(150, 26)
        Me.btn_discount.Text = "0"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 24)
        Me.Label4.Text = "Paid"
        '
        'txt_total_paid
        '
        Me.txt_total_paid.Location = New System.Drawing.Point(125, 102)
        Me.txt_total_paid.Name = "txt_total_paid"
        Me.txt_total_paid.Size = New System.Drawing.Size(150, 24)
        Me.txt_total_paid.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 24)
        Me.Label5.Text = "Balance"
        '
        'txt_total_balance
        '
        Me.txt_total_balance.Location = New System.Drawing.Point(125, 132)
        Me.txt_total_balance.Name = "txt_total_balance"
        Me.txt_total_balance.Size = New System.Drawing.Size(150, 24)
        Me.txt_total_balance.ReadOnly = True
        '
        'Ctn_payment_types1
        '
        Me.Ctn_payment_types1.Location = New System.Drawing.Point(290, 10)
        Me.Ctn_payment_types1.Name = "Ctn_payment_types1"
        Me.Ctn_payment_types1.Size = New System.Drawing.Size(338, 118)
        '
        'dg_payment
        '
        Me.dg_payment.Location = New System.Drawing.Point(12, 166)
        Me.dg_payment.Name = "dg_payment"
        Me.dg_payment.Size = New System.Drawing.Size(370, 180)
        Me.dg_payment.ReadOnly = True
        Me.dg_payment.AllowUserToAddRows = False
        Me.dg_payment.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'txt_collect
        '
        Me.txt_collect.Location = New System.Drawing.Point(395, 136)
        Me.txt_collect.Name = "txt_collect"
        Me.txt_collect.Size = New System.Drawing.Size(233, 26)
        Me.txt_collect.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        '
        'MyKeys1
        '
        Me.MyKeys1.Location = New System.Drawing.Point(395, 166)
        Me.MyKeys1.Name = "MyKeys1"
        Me.MyKeys1.Size = New System.Drawing.Size(233, 180)
        Me.MyKeys1.show_clear_button = True
        Me.MyKeys1.show_close_button = True
        Me.MyKeys1.show_ok_button = True
        Me.MyKeys1.show_point_button = True
        '
        'btn_sub_add
        '
        Me.btn_sub_add.Location = New System.Drawing.Point(12, 356)
        Me.btn_sub_add.Name = "btn_sub_add"
        Me.btn_sub_add.Size = New System.Drawing.Size(110, 50)
        Me.btn_sub_add.Text = "Add"
        '
        'btn_delete_payment
        '
        Me.btn_delete_payment.Location = New System.Drawing.Point(128, 356)
        Me.btn_delete_payment.Name = "btn_delete_payment"
        Me.btn_delete_payment.Size = New System.Drawing.Size(110, 50)
        Me.btn_delete_payment.Text = "Delete"
        '
        'btn_save
        '
        Me.btn_save.Location = New System.Drawing.Point(395, 356)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(110, 50)
        Me.btn_save.Text = "Save"
        '
        'btn_save_print
        '
        Me.btn_save_print.Location = New System.Drawing.Point(518, 356)
        Me.btn_save_print.Name = "btn_save_print"
        Me.btn_save_print.Size = New System.Drawing.Size(110, 50)
        Me.btn_save_print.Text = "Save && Print"
        '
        'frm_pos_job_payment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_total_bill)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_total_to_pay)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_discount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_total_paid)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_total_balance)
        Me.Controls.Add(Me.Ctn_payment_types1)
        Me.Controls.Add(Me.dg_payment)
        Me.Controls.Add(Me.txt_collect)
        Me.Controls.Add(Me.MyKeys1)
        Me.Controls.Add(Me.btn_sub_add)
        Me.Controls.Add(Me.btn_delete_payment)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.btn_save_print)
        Me.Name = "frm_pos_job_payment"
        Me.Text = "Collection Screen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_total_bill As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_total_to_pay As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btn_discount As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_total_paid As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_total_balance As System.Windows.Forms.TextBox
    Friend WithEvents Ctn_payment_types1 As MelriLio.ctn_payment_types
    Friend WithEvents dg_payment As System.Windows.Forms.DataGridView
    Friend WithEvents txt_collect As System.Windows.Forms.TextBox
    Friend WithEvents MyKeys1 As MelriLio.MyKeys
    Friend WithEvents btn_sub_add As System.Windows.Forms.Button
    Friend WithEvents btn_delete_payment As System.Windows.Forms.Button
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents btn_save_print As System.Windows.Forms.Button
End Class
