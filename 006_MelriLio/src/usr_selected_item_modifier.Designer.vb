<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_selected_item_modifier
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usr_selected_item_modifier))
        Me.img_items = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_item = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.usr_groups = New MelriLio.usr_functions()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.usr_items = New MelriLio.usr_functions()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'img_items
        '
        Me.img_items.ImageStream = CType(resources.GetObject("img_items.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img_items.TransparentColor = System.Drawing.Color.Transparent
        If Me.img_items.Images.Count = 0 Then Me.img_items.Images.AddStrip(New System.Drawing.Bitmap(16, 16)) ' blank placeholders: the resource has no image stream
        Me.img_items.Images.SetKeyName(0, "clear_copmonents.png")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbl_item)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(645, 44)
        Me.Panel1.TabIndex = 7
        '
        'lbl_item
        '
        Me.lbl_item.AutoSize = True
        Me.lbl_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_item.Location = New System.Drawing.Point(9, 9)
        Me.lbl_item.Name = "lbl_item"
        Me.lbl_item.Size = New System.Drawing.Size(129, 25)
        Me.lbl_item.TabIndex = 0
        Me.lbl_item.Text = "Modifier List"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.usr_groups)
        Me.Panel2.Controls.Add(Me.Button12)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(490, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(155, 344)
        Me.Panel2.TabIndex = 0
        '
        'usr_groups
        '
        Me.usr_groups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usr_groups.Location = New System.Drawing.Point(0, 0)
        Me.usr_groups.Name = "usr_groups"
        Me.usr_groups.Size = New System.Drawing.Size(155, 304)
        Me.usr_groups.TabIndex = 16
        '
        'Button12
        '
        Me.Button12.BackgroundImage = Global.MelriLio.My.Resources.Resources.nextpagebutton
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button12.Location = New System.Drawing.Point(0, 304)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(155, 40)
        Me.Button12.TabIndex = 12
        Me.Button12.Text = "Hide"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'usr_items
        '
        Me.usr_items.Dock = System.Windows.Forms.DockStyle.Fill
        Me.usr_items.Location = New System.Drawing.Point(0, 44)
        Me.usr_items.Name = "usr_items"
        Me.usr_items.Size = New System.Drawing.Size(490, 344)
        Me.usr_items.TabIndex = 15
        '
        'usr_selected_item_modifier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.usr_items)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "usr_selected_item_modifier"
        Me.Size = New System.Drawing.Size(645, 388)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbl_item As Label
    Friend WithEvents img_items As ImageList
    Friend WithEvents Panel2 As Panel
    Friend WithEvents usr_items As usr_functions
    Friend WithEvents usr_groups As usr_functions
    Friend WithEvents Button12 As Button
End Class
