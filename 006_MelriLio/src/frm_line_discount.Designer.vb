<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_line_discount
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
        Me.lbl_permited_discount = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_disc_perc = New System.Windows.Forms.TextBox()
        Me.rd_selected = New System.Windows.Forms.RadioButton()
        Me.rd_all = New System.Windows.Forms.RadioButton()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.btn_specific_items = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 22)
        Me.Label1.Text = "Permitted Discount %"
        '
        'lbl_permited_discount
        '
        Me.lbl_permited_discount.Location = New System.Drawing.Point(170, 14)
        Me.lbl_permited_discount.Name = "lbl_permited_discount"
        Me.lbl_permited_discount.Size = New System.Drawing.Size(148, 22)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 22)
        Me.Label2.Text = "Discount %"
        '
        'txt_disc_perc
        '
        Me.txt_disc_perc.Location = New System.Drawing.Point(170, 44)
        Me.txt_disc_perc.Name = "txt_disc_perc"
        Me.txt_disc_perc.Size = New System.Drawing.Size(148, 24)
        '
        'rd_selected
        '
        Me.rd_selected.Location = New System.Drawing.Point(12, 80)
        Me.rd_selected.Name = "rd_selected"
        Me.rd_selected.Size = New System.Drawing.Size(150, 24)
        Me.rd_selected.Text = "Selected item"
        Me.rd_selected.Checked = True
        '
        'rd_all
        '
        Me.rd_all.Location = New System.Drawing.Point(170, 80)
        Me.rd_all.Name = "rd_all"
        Me.rd_all.Size = New System.Drawing.Size(148, 24)
        Me.rd_all.Text = "All items"
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(126, 140)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(90, 45)
        Me.btn_ok.Text = "OK"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(228, 140)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(90, 45)
        Me.btn_cancel.Text = "Cancel"
        '
        'btn_specific_items
        '
        Me.btn_specific_items.Location = New System.Drawing.Point(12, 140)
        Me.btn_specific_items.Name = "btn_specific_items"
        Me.btn_specific_items.Size = New System.Drawing.Size(90, 45)
        Me.btn_specific_items.Text = "Specific items"
        '
        'frm_line_discount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 200)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_permited_discount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_disc_perc)
        Me.Controls.Add(Me.rd_selected)
        Me.Controls.Add(Me.rd_all)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_specific_items)
        Me.Name = "frm_line_discount"
        Me.Text = "Item Discount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_permited_discount As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_disc_perc As System.Windows.Forms.TextBox
    Friend WithEvents rd_selected As System.Windows.Forms.RadioButton
    Friend WithEvents rd_all As System.Windows.Forms.RadioButton
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents btn_specific_items As System.Windows.Forms.Button
End Class
