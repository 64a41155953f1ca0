<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_open_drawer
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txt_system_date = New System.Windows.Forms.TextBox()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_user_name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_pos_name = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dg_open = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txt_total_cash = New MelriLio.STextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txt_payment_types = New MelriLio.STextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dg_payment_types = New System.Windows.Forms.DataGridView()
        Me.btnkeyboard = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.dg_open, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dg_payment_types, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txt_system_date)
        Me.Panel1.Controls.Add(Me.btn_close)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txt_user_name)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txt_pos_name)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(982, 60)
        Me.Panel1.TabIndex = 0
        '
        'txt_system_date
        '
        Me.txt_system_date.Location = New System.Drawing.Point(658, 19)
        Me.txt_system_date.Name = "txt_system_date"
        Me.txt_system_date.ReadOnly = True
        Me.txt_system_date.Size = New System.Drawing.Size(137, 20)
        Me.txt_system_date.TabIndex = 5
        '
        'btn_close
        '
        Me.btn_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_close.Image = My.Resources.Resources.exit_1
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_close.Location = New System.Drawing.Point(837, 4)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(140, 51)
        Me.btn_close.TabIndex = 1
        Me.btn_close.Text = "Close"
        Me.btn_close.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(575, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "System Date"
        '
        'txt_user_name
        '
        Me.txt_user_name.Location = New System.Drawing.Point(333, 19)
        Me.txt_user_name.Name = "txt_user_name"
        Me.txt_user_name.ReadOnly = True
        Me.txt_user_name.Size = New System.Drawing.Size(136, 20)
        Me.txt_user_name.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(258, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "User Name"
        '
        'txt_pos_name
        '
        Me.txt_pos_name.Location = New System.Drawing.Point(98, 19)
        Me.txt_pos_name.Name = "txt_pos_name"
        Me.txt_pos_name.ReadOnly = True
        Me.txt_pos_name.Size = New System.Drawing.Size(100, 20)
        Me.txt_pos_name.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "POS Name"
        '
        'dg_open
        '
        Me.dg_open.AllowUserToAddRows = False
        Me.dg_open.AllowUserToDeleteRows = False
        Me.dg_open.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg_open.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_open.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_open.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dg_open.Location = New System.Drawing.Point(7, 8)
        Me.dg_open.Name = "dg_open"
        Me.dg_open.RowTemplate.Height = 35
        Me.dg_open.Size = New System.Drawing.Size(517, 336)
        Me.dg_open.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnkeyboard)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 529)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(982, 68)
        Me.Panel2.TabIndex = 3
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Image = My.Resources.Resources.Save_16x16
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(837, 9)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(140, 51)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Save"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = My.Resources.Resources.print32
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(691, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 51)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Save And Print"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(9, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(962, 443)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txt_total_cash)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.dg_open)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(954, 417)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Cash Denominations"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txt_total_cash
        '
        Me.txt_total_cash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_total_cash.Location = New System.Drawing.Point(154, 385)
        Me.txt_total_cash.Name = "txt_total_cash"
        Me.txt_total_cash.ReadOnly = True
        Me.txt_total_cash.Size = New System.Drawing.Size(172, 20)
        Me.txt_total_cash.TabIndex = 4
        Me.txt_total_cash.Value = ""
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 388)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Total Opening Balance"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txt_payment_types)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.dg_payment_types)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(954, 417)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Payment Types"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txt_payment_types
        '
        Me.txt_payment_types.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txt_payment_types.Location = New System.Drawing.Point(160, 382)
        Me.txt_payment_types.Name = "txt_payment_types"
        Me.txt_payment_types.ReadOnly = True
        Me.txt_payment_types.Size = New System.Drawing.Size(172, 20)
        Me.txt_payment_types.TabIndex = 6
        Me.txt_payment_types.Value = ""
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 385)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Total Opening Balance"
        '
        'dg_payment_types
        '
        Me.dg_payment_types.AllowUserToAddRows = False
        Me.dg_payment_types.AllowUserToDeleteRows = False
        Me.dg_payment_types.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg_payment_types.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_payment_types.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_payment_types.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dg_payment_types.Location = New System.Drawing.Point(13, 6)
        Me.dg_payment_types.Name = "dg_payment_types"
        Me.dg_payment_types.RowTemplate.Height = 35
        Me.dg_payment_types.Size = New System.Drawing.Size(517, 357)
        Me.dg_payment_types.TabIndex = 2
        '
        'btnkeyboard
        '
        Me.btnkeyboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnkeyboard.BackColor = System.Drawing.Color.Transparent
        Me.btnkeyboard.BackgroundImage = My.Resources.Resources.icons8_keyboard_48
        Me.btnkeyboard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnkeyboard.FlatAppearance.BorderSize = 0
        Me.btnkeyboard.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnkeyboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnkeyboard.ForeColor = System.Drawing.Color.Black
        Me.btnkeyboard.Location = New System.Drawing.Point(515, 11)
        Me.btnkeyboard.Name = "btnkeyboard"
        Me.btnkeyboard.Size = New System.Drawing.Size(48, 46)
        Me.btnkeyboard.TabIndex = 47
        Me.btnkeyboard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnkeyboard.UseVisualStyleBackColor = False
        '
        'frm_open_drawer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(982, 597)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frm_open_drawer"
        Me.Text = "Shift Opening Balance"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dg_open, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dg_payment_types, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txt_pos_name As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_user_name As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_system_date As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents dg_open As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents btn_close As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents txt_total_cash As STextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents txt_payment_types As STextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents dg_payment_types As DataGridView
    Friend WithEvents btnkeyboard As Button
End Class
