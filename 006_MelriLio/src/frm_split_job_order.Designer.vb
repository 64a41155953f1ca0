<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_split_job_order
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_split_job_order))
        Me.btn_send_to = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Usr_bill2 = New MelriLio.usr_bill()
        Me.btn_submite = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_keyboard = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_desktop = New System.Windows.Forms.Button()
        Me.btn_exit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_send_to
        '
        Me.btn_send_to.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_send_to.BackColor = System.Drawing.Color.Transparent
        Me.btn_send_to.ContextMenuStrip = Me.ContextMenuStrip1
        Me.btn_send_to.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btn_send_to.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_send_to.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_send_to.Image = CType(resources.GetObject("btn_send_to.Image"), System.Drawing.Image)
        Me.btn_send_to.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_send_to.Location = New System.Drawing.Point(6, 177)
        Me.btn_send_to.Name = "btn_send_to"
        Me.btn_send_to.Size = New System.Drawing.Size(156, 51)
        Me.btn_send_to.TabIndex = 0
        Me.btn_send_to.Text = "Send To"
        Me.btn_send_to.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_send_to.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'Usr_bill2
        '
        Me.Usr_bill2.Count_Of_Guest = 0
        Me.Usr_bill2.Discount = 0R
        Me.Usr_bill2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Usr_bill2.Location = New System.Drawing.Point(3, 3)
        Me.Usr_bill2.Margin = New System.Windows.Forms.Padding(4)
        Me.Usr_bill2.Name = "Usr_bill2"
        Me.Usr_bill2.NetAmount = 0R
        Me.Usr_bill2.ServiceCharge = 0R
        Me.Usr_bill2.Show_Alias = True
        Me.Usr_bill2.Size = New System.Drawing.Size(726, 402)
        Me.Usr_bill2.TabIndex = 0
        Me.Usr_bill2.TotalBill = 0R
        '
        'btn_submite
        '
        Me.btn_submite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_submite.BackColor = System.Drawing.Color.Transparent
        Me.btn_submite.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btn_submite.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_submite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_submite.Image = CType(resources.GetObject("btn_submite.Image"), System.Drawing.Image)
        Me.btn_submite.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_submite.Location = New System.Drawing.Point(6, 388)
        Me.btn_submite.Name = "btn_submite"
        Me.btn_submite.Size = New System.Drawing.Size(156, 51)
        Me.btn_submite.TabIndex = 11
        Me.btn_submite.Text = "Submite"
        Me.btn_submite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_submite.UseVisualStyleBackColor = False
        Me.btn_submite.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 35)
        Me.TabControl1.Location = New System.Drawing.Point(0, 60)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(740, 451)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.Usr_bill2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 39)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(732, 408)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Main Receipt"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = My.Resources.Resources.add_record
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(6, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(156, 51)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Add New Bill"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel5.BackgroundImage = My.Resources.Resources.light
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.btn_keyboard)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.btn_desktop)
        Me.Panel5.Controls.Add(Me.btn_exit)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(906, 60)
        Me.Panel5.TabIndex = 37
        '
        'btn_keyboard
        '
        Me.btn_keyboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_keyboard.BackColor = System.Drawing.Color.Transparent
        Me.btn_keyboard.BackgroundImage = My.Resources.Resources.icons8_keyboard_48
        Me.btn_keyboard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_keyboard.FlatAppearance.BorderSize = 0
        Me.btn_keyboard.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_keyboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_keyboard.ForeColor = System.Drawing.Color.Black
        Me.btn_keyboard.Location = New System.Drawing.Point(740, 3)
        Me.btn_keyboard.Name = "btn_keyboard"
        Me.btn_keyboard.Size = New System.Drawing.Size(51, 51)
        Me.btn_keyboard.TabIndex = 38
        Me.btn_keyboard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_keyboard.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 20)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Split Bill"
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
        Me.btn_desktop.Location = New System.Drawing.Point(802, 3)
        Me.btn_desktop.Name = "btn_desktop"
        Me.btn_desktop.Size = New System.Drawing.Size(51, 51)
        Me.btn_desktop.TabIndex = 36
        Me.btn_desktop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_desktop.UseVisualStyleBackColor = False
        '
        'btn_exit
        '
        Me.btn_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_exit.BackColor = System.Drawing.Color.Transparent
        Me.btn_exit.BackgroundImage = My.Resources.Resources.icons8_cancel_48__3_
        Me.btn_exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_exit.FlatAppearance.BorderSize = 0
        Me.btn_exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_exit.ForeColor = System.Drawing.Color.Black
        Me.btn_exit.Location = New System.Drawing.Point(853, 3)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(51, 51)
        Me.btn_exit.TabIndex = 35
        Me.btn_exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_exit.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.res_patterns.padded_light
        Me.Panel1.Controls.Add(Me.btn_submite)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.btn_send_to)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(740, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(166, 451)
        Me.Panel1.TabIndex = 1
        '
        'frm_split_job_order
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 511)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_split_job_order"
        Me.Text = "Return Job Order"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_send_to As Button
    Friend WithEvents Usr_bill2 As usr_bill
    Friend WithEvents btn_submite As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Button2 As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents btn_desktop As Button
    Friend WithEvents btn_exit As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btn_keyboard As Button
End Class
