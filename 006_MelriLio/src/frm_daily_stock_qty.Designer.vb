<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_daily_stock_qty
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
        Me.MyKeys1 = New MelriLio.MyKeys()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lbl_item_name = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'MyKeys1
        '
        Me.MyKeys1.AutoSize = True
        Me.MyKeys1.BackColor = System.Drawing.Color.Transparent
        Me.MyKeys1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MyKeys1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyKeys1.ForeColor = System.Drawing.Color.White
        Me.MyKeys1.Location = New System.Drawing.Point(13, 116)
        Me.MyKeys1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MyKeys1.Name = "MyKeys1"
        Me.MyKeys1.show_clear_button = True
        Me.MyKeys1.show_close_button = True
        Me.MyKeys1.show_ok_button = True
        Me.MyKeys1.show_point_button = True
        Me.MyKeys1.Size = New System.Drawing.Size(315, 310)
        Me.MyKeys1.TabIndex = 7
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(25, 68)
        Me.TextBox1.MaxLength = 11
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(291, 45)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_item_name
        '
        Me.lbl_item_name.BackColor = System.Drawing.Color.Transparent
        Me.lbl_item_name.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_item_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_item_name.Location = New System.Drawing.Point(0, 0)
        Me.lbl_item_name.Name = "lbl_item_name"
        Me.lbl_item_name.Size = New System.Drawing.Size(352, 64)
        Me.lbl_item_name.TabIndex = 8
        Me.lbl_item_name.Text = "...."
        Me.lbl_item_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_daily_stock_qty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(352, 441)
        Me.Controls.Add(Me.lbl_item_name)
        Me.Controls.Add(Me.MyKeys1)
        Me.Controls.Add(Me.TextBox1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_daily_stock_qty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QTY"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MyKeys1 As MelriLio.MyKeys
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_item_name As System.Windows.Forms.Label
End Class
