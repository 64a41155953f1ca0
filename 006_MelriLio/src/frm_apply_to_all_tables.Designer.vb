<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_apply_to_all_tables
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
        Me.chk_strict_transfer = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chk_strict_transfer
        '
        Me.chk_strict_transfer.Location = New System.Drawing.Point(12, 12)
        Me.chk_strict_transfer.Name = "chk_strict_transfer"
        Me.chk_strict_transfer.Size = New System.Drawing.Size(276, 20)
        Me.chk_strict_transfer.Text = "Strict transfer"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(12, 40)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(276, 20)
        Me.CheckBox1.Text = "Apply size (width, height)"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(12, 68)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown1.Maximum = 1000
        Me.NumericUpDown1.Value = 100
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(150, 68)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown2.Maximum = 1000
        Me.NumericUpDown2.Value = 100
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(108, 130)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(85, 28)
        Me.btn_ok.Text = "OK"
        Me.btn_ok.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(203, 130)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(85, 28)
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frm_apply_to_all_tables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 170)
        Me.Controls.Add(Me.chk_strict_transfer)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "frm_apply_to_all_tables"
        Me.Text = "Apply To All Tables"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.btn_ok
        Me.CancelButton = Me.btn_cancel
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents chk_strict_transfer As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
End Class
