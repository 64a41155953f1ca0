<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_select_job_order_mode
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_select_job_order_mode))
        Me.img_items = New System.Windows.Forms.ImageList(Me.components)
        Me.Usr_functions1 = New MelriLio.usr_functions()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btn_desktop = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'img_items
        '
        Me.img_items.ImageStream = CType(resources.GetObject("img_items.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img_items.TransparentColor = System.Drawing.Color.Transparent
        If Me.img_items.Images.Count = 0 Then Me.img_items.Images.AddStrip(New System.Drawing.Bitmap(16, 16)) ' blank placeholders: the resource has no image stream
        Me.img_items.Images.SetKeyName(0, "folder_blue.png")
        '
        'Usr_functions1
        '
        Me.Usr_functions1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Usr_functions1.Location = New System.Drawing.Point(11, 70)
        Me.Usr_functions1.Name = "Usr_functions1"
        Me.Usr_functions1.Size = New System.Drawing.Size(724, 271)
        Me.Usr_functions1.TabIndex = 35
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Usr_functions1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(748, 357)
        Me.Panel2.TabIndex = 36
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel3.BackgroundImage = My.Resources.Resources.buttoneff75x60
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.btn_desktop)
        Me.Panel3.Controls.Add(Me.btnclose)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(746, 58)
        Me.Panel3.TabIndex = 36
        '
        'btn_desktop
        '
        Me.btn_desktop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_desktop.BackColor = System.Drawing.Color.Transparent
        Me.btn_desktop.BackgroundImage = My.Resources.Resources.icons8_minimize_window_48
        Me.btn_desktop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_desktop.FlatAppearance.BorderSize = 0
        Me.btn_desktop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_desktop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_desktop.ForeColor = System.Drawing.Color.Black
        Me.btn_desktop.Location = New System.Drawing.Point(618, 4)
        Me.btn_desktop.Name = "btn_desktop"
        Me.btn_desktop.Size = New System.Drawing.Size(51, 51)
        Me.btn_desktop.TabIndex = 42
        Me.btn_desktop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_desktop.UseVisualStyleBackColor = False
        '
        'btnclose
        '
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnclose.BackColor = System.Drawing.Color.Transparent
        Me.btnclose.BackgroundImage = My.Resources.Resources.icons8_cancel_48__3_
        Me.btnclose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnclose.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnclose.FlatAppearance.BorderSize = 0
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclose.ForeColor = System.Drawing.Color.White
        Me.btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnclose.Location = New System.Drawing.Point(678, 6)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(65, 46)
        Me.btnclose.TabIndex = 41
        Me.btnclose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'frm_select_job_order_mode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 357)
        Me.Controls.Add(Me.Panel2)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_select_job_order_mode"
        Me.Text = "Select Job Order Mode"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents img_items As ImageList
    Friend WithEvents Usr_functions1 As usr_functions
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btn_desktop As Button
    Friend WithEvents btnclose As Button
End Class
