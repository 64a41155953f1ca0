<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_combo_groups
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
        Me.txt_group_en_name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_group_ar_name = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nm_max_choice = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nm_must_choose = New System.Windows.Forms.NumericUpDown()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 22)
        Me.Label1.Text = "English Name"
        '
        'txt_group_en_name
        '
        Me.txt_group_en_name.Location = New System.Drawing.Point(140, 12)
        Me.txt_group_en_name.Name = "txt_group_en_name"
        Me.txt_group_en_name.Size = New System.Drawing.Size(178, 24)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 22)
        Me.Label2.Text = "Arabic Name"
        '
        'txt_group_ar_name
        '
        Me.txt_group_ar_name.Location = New System.Drawing.Point(140, 44)
        Me.txt_group_ar_name.Name = "txt_group_ar_name"
        Me.txt_group_ar_name.Size = New System.Drawing.Size(178, 24)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 22)
        Me.Label3.Text = "Max Choice"
        '
        'nm_max_choice
        '
        Me.nm_max_choice.Location = New System.Drawing.Point(140, 76)
        Me.nm_max_choice.Name = "nm_max_choice"
        Me.nm_max_choice.Size = New System.Drawing.Size(80, 24)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 22)
        Me.Label4.Text = "Must Choose"
        '
        'nm_must_choose
        '
        Me.nm_must_choose.Location = New System.Drawing.Point(140, 108)
        Me.nm_must_choose.Name = "nm_must_choose"
        Me.nm_must_choose.Size = New System.Drawing.Size(80, 24)
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(126, 146)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(90, 45)
        Me.btn_ok.Text = "OK"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(228, 146)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(90, 45)
        Me.btn_cancel.Text = "Cancel"
        '
        'frm_combo_groups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 200)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_group_en_name)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_group_ar_name)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nm_max_choice)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nm_must_choose)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "frm_combo_groups"
        Me.Text = "Combo Group"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_group_en_name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_group_ar_name As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nm_max_choice As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nm_must_choose As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
End Class
