<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_multi_item_discount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_multi_item_discount))
        Me.btn_send_to_dicount = New System.Windows.Forms.Button()
        Me.btn_reverse = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Usr_bill2 = New MelriLio.usr_bill()
        Me.Usr_bill1 = New MelriLio.usr_bill()
        Me.btn_submite = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_send_to_dicount
        '
        Me.btn_send_to_dicount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_send_to_dicount.Image = CType(resources.GetObject("btn_send_to_dicount.Image"), System.Drawing.Image)
        Me.btn_send_to_dicount.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_send_to_dicount.Location = New System.Drawing.Point(16, 519)
        Me.btn_send_to_dicount.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_send_to_dicount.Name = "btn_send_to_dicount"
        Me.btn_send_to_dicount.Size = New System.Drawing.Size(140, 68)
        Me.btn_send_to_dicount.TabIndex = 0
        Me.btn_send_to_dicount.Text = "Discounted"
        Me.btn_send_to_dicount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_send_to_dicount.UseVisualStyleBackColor = True
        '
        'btn_reverse
        '
        Me.btn_reverse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_reverse.Image = CType(resources.GetObject("btn_reverse.Image"), System.Drawing.Image)
        Me.btn_reverse.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_reverse.Location = New System.Drawing.Point(671, 519)
        Me.btn_reverse.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_reverse.Name = "btn_reverse"
        Me.btn_reverse.Size = New System.Drawing.Size(140, 68)
        Me.btn_reverse.TabIndex = 1
        Me.btn_reverse.Text = "Reverse"
        Me.btn_reverse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_reverse.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(16, 79)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Usr_bill2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Usr_bill1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1299, 433)
        Me.SplitContainer1.SplitterDistance = 649
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 9
        '
        'Usr_bill2
        '
        Me.Usr_bill2.Count_Of_Guest = 0
        Me.Usr_bill2.Discount = 0.0R
        Me.Usr_bill2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_bill2.Location = New System.Drawing.Point(0, 0)
        Me.Usr_bill2.Margin = New System.Windows.Forms.Padding(5)
        Me.Usr_bill2.Name = "Usr_bill2"
        Me.Usr_bill2.NetAmount = 0.0R
        Me.Usr_bill2.ServiceCharge = 0.0R
        Me.Usr_bill2.Show_Alias = True
        Me.Usr_bill2.Size = New System.Drawing.Size(649, 433)
        Me.Usr_bill2.TabIndex = 0
        Me.Usr_bill2.TotalBill = 0.0R
        '
        'Usr_bill1
        '
        Me.Usr_bill1.Count_Of_Guest = 0
        Me.Usr_bill1.Discount = 0.0R
        Me.Usr_bill1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_bill1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_bill1.Margin = New System.Windows.Forms.Padding(5)
        Me.Usr_bill1.Name = "Usr_bill1"
        Me.Usr_bill1.NetAmount = 0.0R
        Me.Usr_bill1.ServiceCharge = 0.0R
        Me.Usr_bill1.Show_Alias = True
        Me.Usr_bill1.Size = New System.Drawing.Size(645, 433)
        Me.Usr_bill1.TabIndex = 0
        Me.Usr_bill1.TotalBill = 0.0R
        '
        'btn_submite
        '
        Me.btn_submite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_submite.Image = CType(resources.GetObject("btn_submite.Image"), System.Drawing.Image)
        Me.btn_submite.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_submite.Location = New System.Drawing.Point(1175, 518)
        Me.btn_submite.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_submite.Name = "btn_submite"
        Me.btn_submite.Size = New System.Drawing.Size(140, 68)
        Me.btn_submite.TabIndex = 11
        Me.btn_submite.Text = "Submite"
        Me.btn_submite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_submite.UseVisualStyleBackColor = True
        Me.btn_submite.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = My.Resources.Resources.exit_1
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(1171, 4)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 68)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Exit"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(959, 531)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(129, 45)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Discount"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frm_multi_item_discount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1331, 599)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_submite)
        Me.Controls.Add(Me.btn_send_to_dicount)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.btn_reverse)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MinimizeBox = False
        Me.Name = "frm_multi_item_discount"
        Me.Text = "Discount Items"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents btn_send_to_dicount As Button
    Friend WithEvents btn_reverse As Button
    Friend WithEvents Usr_bill1 As usr_bill
    Friend WithEvents Usr_bill2 As usr_bill
    Friend WithEvents btn_submite As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
