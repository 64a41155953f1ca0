<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_return_job_order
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_return_job_order))
        Me.btn_return = New System.Windows.Forms.Button()
        Me.btn_reverse = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Usr_bill2 = New MelriLio.usr_bill()
        Me.Usr_bill1 = New MelriLio.usr_bill()
        Me.btn_total = New System.Windows.Forms.Button()
        Me.btn_submite = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_return
        '
        Me.btn_return.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_return.Image = CType(resources.GetObject("btn_return.Image"), System.Drawing.Image)
        Me.btn_return.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_return.Location = New System.Drawing.Point(12, 422)
        Me.btn_return.Name = "btn_return"
        Me.btn_return.Size = New System.Drawing.Size(105, 55)
        Me.btn_return.TabIndex = 0
        Me.btn_return.Text = "Return"
        Me.btn_return.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_return.UseVisualStyleBackColor = True
        '
        'btn_reverse
        '
        Me.btn_reverse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_reverse.Image = CType(resources.GetObject("btn_reverse.Image"), System.Drawing.Image)
        Me.btn_reverse.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_reverse.Location = New System.Drawing.Point(503, 422)
        Me.btn_reverse.Name = "btn_reverse"
        Me.btn_reverse.Size = New System.Drawing.Size(105, 55)
        Me.btn_reverse.TabIndex = 1
        Me.btn_reverse.Text = "Reverse"
        Me.btn_reverse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_reverse.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 64)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Usr_bill2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Usr_bill1)
        Me.SplitContainer1.Size = New System.Drawing.Size(974, 352)
        Me.SplitContainer1.SplitterDistance = 487
        Me.SplitContainer1.TabIndex = 9
        '
        'Usr_bill2
        '
        Me.Usr_bill2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_bill2.Location = New System.Drawing.Point(0, 0)
        Me.Usr_bill2.Name = "Usr_bill2"
        Me.Usr_bill2.Show_Alias = True
        Me.Usr_bill2.Size = New System.Drawing.Size(487, 352)
        Me.Usr_bill2.TabIndex = 0
        '
        'Usr_bill1
        '
        Me.Usr_bill1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_bill1.Location = New System.Drawing.Point(0, 0)
        Me.Usr_bill1.Name = "Usr_bill1"
        Me.Usr_bill1.Show_Alias = True
        Me.Usr_bill1.Size = New System.Drawing.Size(483, 352)
        Me.Usr_bill1.TabIndex = 0
        '
        'btn_total
        '
        Me.btn_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_total.Image = CType(resources.GetObject("btn_total.Image"), System.Drawing.Image)
        Me.btn_total.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_total.Location = New System.Drawing.Point(878, 425)
        Me.btn_total.Name = "btn_total"
        Me.btn_total.Size = New System.Drawing.Size(105, 55)
        Me.btn_total.TabIndex = 10
        Me.btn_total.Text = "Total"
        Me.btn_total.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_total.UseVisualStyleBackColor = True
        '
        'btn_submite
        '
        Me.btn_submite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_submite.Image = CType(resources.GetObject("btn_submite.Image"), System.Drawing.Image)
        Me.btn_submite.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_submite.Location = New System.Drawing.Point(767, 425)
        Me.btn_submite.Name = "btn_submite"
        Me.btn_submite.Size = New System.Drawing.Size(105, 55)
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
        Me.Button1.Location = New System.Drawing.Point(878, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 55)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Exit"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frm_return_job_order
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 487)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_submite)
        Me.Controls.Add(Me.btn_return)
        Me.Controls.Add(Me.btn_total)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.btn_reverse)
        Me.MinimizeBox = False
        Me.Name = "frm_return_job_order"
        Me.Text = "Modify Order"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btn_return As System.Windows.Forms.Button
    Friend WithEvents btn_reverse As System.Windows.Forms.Button
    Friend WithEvents btn_total As System.Windows.Forms.Button
    Friend WithEvents Usr_bill1 As usr_bill
    Friend WithEvents Usr_bill2 As usr_bill
    Friend WithEvents btn_submite As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
