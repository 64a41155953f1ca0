<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_find_purchase_doc
    Inherits myform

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
        Me.txt_find = New System.Windows.Forms.TextBox()
        Me.rd_open_doc = New System.Windows.Forms.RadioButton()
        Me.rd_post_doc = New System.Windows.Forms.RadioButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txt_find
        '
        Me.txt_find.Location = New System.Drawing.Point(12, 12)
        Me.txt_find.Name = "txt_find"
        Me.txt_find.Size = New System.Drawing.Size(300, 26)
        Me.txt_find.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        '
        'rd_open_doc
        '
        Me.rd_open_doc.Location = New System.Drawing.Point(324, 14)
        Me.rd_open_doc.Name = "rd_open_doc"
        Me.rd_open_doc.Size = New System.Drawing.Size(100, 24)
        Me.rd_open_doc.Text = "Open"
        Me.rd_open_doc.Checked = True
        '
        'rd_post_doc
        '
        Me.rd_post_doc.Location = New System.Drawing.Point(430, 14)
        Me.rd_post_doc.Name = "rd_post_doc"
        Me.rd_post_doc.Size = New System.Drawing.Size(100, 24)
        Me.rd_post_doc.Text = "Posted"
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 46)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(616, 330)
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.MultiSelect = False
        '
        'btn_ok
        '
        Me.btn_ok.Location = New System.Drawing.Point(436, 384)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(90, 45)
        Me.btn_ok.Text = "OK"
        '
        'btn_cancel
        '
        Me.btn_cancel.Location = New System.Drawing.Point(538, 384)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(90, 45)
        Me.btn_cancel.Text = "Cancel"
        '
        'frm_find_purchase_doc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 440)
        Me.Controls.Add(Me.txt_find)
        Me.Controls.Add(Me.rd_open_doc)
        Me.Controls.Add(Me.rd_post_doc)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "frm_find_purchase_doc"
        Me.Text = "Find Document"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txt_find As System.Windows.Forms.TextBox
    Friend WithEvents rd_open_doc As System.Windows.Forms.RadioButton
    Friend WithEvents rd_post_doc As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
End Class
