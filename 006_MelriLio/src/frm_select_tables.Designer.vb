<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_select_tables
    Inherits MelriLio.myform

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
        Me.components = New System.ComponentModel.Container()
        Me.img_tables = New System.Windows.Forms.ImageList(Me.components)
        Me.UserControl11 = New MelriLio.UserControl1()
        Me.grp_options = New System.Windows.Forms.GroupBox()
        Me.btn_guest = New System.Windows.Forms.Button()
        Me.btn_transfere = New System.Windows.Forms.Button()
        Me.btn_join = New System.Windows.Forms.Button()
        Me.btn_merge = New System.Windows.Forms.Button()
        Me.btn_split = New System.Windows.Forms.Button()
        Me.btn_reprint = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.Usr_functions1 = New MelriLio.usr_functions()
        Me.grp_options.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'img_tables
        '
        Me.img_tables.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.img_tables.ImageSize = New System.Drawing.Size(128, 128)
        Me.img_tables.TransparentColor = System.Drawing.Color.Transparent
        '
        'UserControl11
        '
        Me.UserControl11.BackColor = System.Drawing.Color.Silver
        Me.UserControl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl11.Location = New System.Drawing.Point(0, 58)
        Me.UserControl11.Name = "UserControl11"
        Me.UserControl11.Size = New System.Drawing.Size(538, 366)
        Me.UserControl11.TabIndex = 10
        '
        'grp_options
        '
        Me.grp_options.BackColor = System.Drawing.Color.Transparent
        Me.grp_options.Controls.Add(Me.btn_guest)
        Me.grp_options.Controls.Add(Me.btn_transfere)
        Me.grp_options.Controls.Add(Me.btn_join)
        Me.grp_options.Controls.Add(Me.btn_merge)
        Me.grp_options.Controls.Add(Me.btn_split)
        Me.grp_options.Controls.Add(Me.btn_reprint)
        Me.grp_options.Dock = System.Windows.Forms.DockStyle.Right
        Me.grp_options.ForeColor = System.Drawing.Color.White
        Me.grp_options.Location = New System.Drawing.Point(538, 58)
        Me.grp_options.Name = "grp_options"
        Me.grp_options.Size = New System.Drawing.Size(161, 366)
        Me.grp_options.TabIndex = 9
        Me.grp_options.TabStop = False
        '
        'btn_guest
        '
        Me.btn_guest.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.btn_guest.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btn_guest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_guest.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_guest.ForeColor = System.Drawing.Color.White
        Me.btn_guest.Image = My.Resources.Resources.yast_systemprotocol
        Me.btn_guest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_guest.Location = New System.Drawing.Point(6, 233)
        Me.btn_guest.Name = "btn_guest"
        Me.btn_guest.Size = New System.Drawing.Size(149, 48)
        Me.btn_guest.TabIndex = 5
        Me.btn_guest.Text = "Guest"
        Me.btn_guest.UseVisualStyleBackColor = True
        '
        'btn_transfere
        '
        Me.btn_transfere.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.btn_transfere.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btn_transfere.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_transfere.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_transfere.ForeColor = System.Drawing.Color.White
        Me.btn_transfere.Image = My.Resources.Resources.icons8_transfer_32
        Me.btn_transfere.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_transfere.Location = New System.Drawing.Point(6, 179)
        Me.btn_transfere.Name = "btn_transfere"
        Me.btn_transfere.Size = New System.Drawing.Size(149, 48)
        Me.btn_transfere.TabIndex = 4
        Me.btn_transfere.Text = "Transfere"
        Me.btn_transfere.UseVisualStyleBackColor = True
        '
        'btn_join
        '
        Me.btn_join.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.btn_join.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btn_join.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_join.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_join.ForeColor = System.Drawing.Color.White
        Me.btn_join.Image = My.Resources.Resources.icons8_join_32
        Me.btn_join.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_join.Location = New System.Drawing.Point(6, 306)
        Me.btn_join.Name = "btn_join"
        Me.btn_join.Size = New System.Drawing.Size(149, 48)
        Me.btn_join.TabIndex = 3
        Me.btn_join.Text = "Join"
        Me.btn_join.UseVisualStyleBackColor = True
        Me.btn_join.Visible = False
        '
        'btn_merge
        '
        Me.btn_merge.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.btn_merge.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btn_merge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_merge.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_merge.ForeColor = System.Drawing.Color.White
        Me.btn_merge.Image = My.Resources.Resources.icons8_merge_32
        Me.btn_merge.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_merge.Location = New System.Drawing.Point(6, 125)
        Me.btn_merge.Name = "btn_merge"
        Me.btn_merge.Size = New System.Drawing.Size(149, 48)
        Me.btn_merge.TabIndex = 2
        Me.btn_merge.Text = "Merge"
        Me.btn_merge.UseVisualStyleBackColor = True
        '
        'btn_split
        '
        Me.btn_split.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.btn_split.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btn_split.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_split.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_split.ForeColor = System.Drawing.Color.White
        Me.btn_split.Image = My.Resources.Resources.icons8_cut_32
        Me.btn_split.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_split.Location = New System.Drawing.Point(6, 69)
        Me.btn_split.Name = "btn_split"
        Me.btn_split.Size = New System.Drawing.Size(149, 48)
        Me.btn_split.TabIndex = 1
        Me.btn_split.Text = "Split"
        Me.btn_split.UseVisualStyleBackColor = True
        '
        'btn_reprint
        '
        Me.btn_reprint.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer), CType(CType(224,Byte),Integer))
        Me.btn_reprint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btn_reprint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reprint.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btn_reprint.Image = My.Resources.Resources.icons8_print_32__1_
        Me.btn_reprint.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_reprint.Location = New System.Drawing.Point(6, 13)
        Me.btn_reprint.Name = "btn_reprint"
        Me.btn_reprint.Size = New System.Drawing.Size(149, 48)
        Me.btn_reprint.TabIndex = 0
        Me.btn_reprint.Text = "Print"
        Me.btn_reprint.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = My.Resources.Resources.buttoneff75x60
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.btn_exit)
        Me.Panel1.Controls.Add(Me.Usr_functions1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(699, 58)
        Me.Panel1.TabIndex = 4
        '
        'btn_exit
        '
        Me.btn_exit.BackColor = System.Drawing.Color.Transparent
        Me.btn_exit.BackgroundImage = My.Resources.Resources.icons8_cancel_48__3_
        Me.btn_exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_exit.FlatAppearance.BorderSize = 0
        Me.btn_exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_exit.ForeColor = System.Drawing.Color.Black
        Me.btn_exit.Location = New System.Drawing.Point(9, 4)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(51, 51)
        Me.btn_exit.TabIndex = 36
        Me.btn_exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_exit.UseVisualStyleBackColor = False
        '
        'Usr_functions1
        '
        Me.Usr_functions1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_functions1.BackColor = System.Drawing.Color.Transparent
        Me.Usr_functions1.Location = New System.Drawing.Point(68, 1)
        Me.Usr_functions1.Name = "Usr_functions1"
        Me.Usr_functions1.Size = New System.Drawing.Size(628, 56)
        Me.Usr_functions1.TabIndex = 35
        '
        'frm_select_tables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.BackgroundImage = My.Resources.res_patterns.whitey
        Me.ClientSize = New System.Drawing.Size(699, 424)
        Me.Controls.Add(Me.UserControl11)
        Me.Controls.Add(Me.grp_options)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_select_tables"
        Me.Text = "Select Table"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.grp_options.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents img_tables As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Usr_functions1 As MelriLio.usr_functions
    Friend WithEvents btn_exit As System.Windows.Forms.Button
    Friend WithEvents grp_options As System.Windows.Forms.GroupBox
    Friend WithEvents btn_reprint As System.Windows.Forms.Button
    Friend WithEvents UserControl11 As UserControl1
    Friend WithEvents btn_merge As System.Windows.Forms.Button
    Friend WithEvents btn_split As System.Windows.Forms.Button
    Friend WithEvents btn_join As System.Windows.Forms.Button
    Friend WithEvents btn_transfere As System.Windows.Forms.Button
    Friend WithEvents btn_guest As System.Windows.Forms.Button
End Class
