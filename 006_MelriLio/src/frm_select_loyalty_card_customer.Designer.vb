<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_select_loyalty_card_customer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_select_loyalty_card_customer))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.n8 = New System.Windows.Forms.Button()
        Me.n9 = New System.Windows.Forms.Button()
        Me.ncom = New System.Windows.Forms.Button()
        Me.n0 = New System.Windows.Forms.Button()
        Me.nb = New System.Windows.Forms.Button()
        Me.nc = New System.Windows.Forms.Button()
        Me.n7 = New System.Windows.Forms.Button()
        Me.n6 = New System.Windows.Forms.Button()
        Me.n5 = New System.Windows.Forms.Button()
        Me.n4 = New System.Windows.Forms.Button()
        Me.n3 = New System.Windows.Forms.Button()
        Me.n2 = New System.Windows.Forms.Button()
        Me.n1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_discount_perc = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chk_active = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dt_expire = New System.Windows.Forms.DateTimePicker()
        Me.dt_valid = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_amt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_customer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_card_ref = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_clear_record = New System.Windows.Forms.ToolStripButton()
        Me.btn_update_record = New System.Windows.Forms.ToolStripButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_used_amt = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_available_amt = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txt_available_amt)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_used_amt)
        Me.GroupBox1.Controls.Add(Me.n8)
        Me.GroupBox1.Controls.Add(Me.n9)
        Me.GroupBox1.Controls.Add(Me.ncom)
        Me.GroupBox1.Controls.Add(Me.n0)
        Me.GroupBox1.Controls.Add(Me.nb)
        Me.GroupBox1.Controls.Add(Me.nc)
        Me.GroupBox1.Controls.Add(Me.n7)
        Me.GroupBox1.Controls.Add(Me.n6)
        Me.GroupBox1.Controls.Add(Me.n5)
        Me.GroupBox1.Controls.Add(Me.n4)
        Me.GroupBox1.Controls.Add(Me.n3)
        Me.GroupBox1.Controls.Add(Me.n2)
        Me.GroupBox1.Controls.Add(Me.n1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txt_discount_perc)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.chk_active)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dt_expire)
        Me.GroupBox1.Controls.Add(Me.dt_valid)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txt_amt)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txt_customer)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txt_card_ref)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 76)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(639, 337)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Card Details"
        '
        'n8
        '
        Me.n8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n8.Location = New System.Drawing.Point(469, 14)
        Me.n8.Name = "n8"
        Me.n8.Size = New System.Drawing.Size(77, 50)
        Me.n8.TabIndex = 75
        Me.n8.Text = "8"
        Me.n8.UseVisualStyleBackColor = False
        '
        'n9
        '
        Me.n9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n9.Location = New System.Drawing.Point(552, 14)
        Me.n9.Name = "n9"
        Me.n9.Size = New System.Drawing.Size(77, 50)
        Me.n9.TabIndex = 74
        Me.n9.Text = "9"
        Me.n9.UseVisualStyleBackColor = False
        '
        'ncom
        '
        Me.ncom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ncom.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ncom.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ncom.Location = New System.Drawing.Point(552, 176)
        Me.ncom.Name = "ncom"
        Me.ncom.Size = New System.Drawing.Size(77, 50)
        Me.ncom.TabIndex = 72
        Me.ncom.Text = "."
        Me.ncom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ncom.UseVisualStyleBackColor = False
        '
        'n0
        '
        Me.n0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n0.Location = New System.Drawing.Point(386, 176)
        Me.n0.Name = "n0"
        Me.n0.Size = New System.Drawing.Size(77, 50)
        Me.n0.TabIndex = 73
        Me.n0.Text = "0"
        Me.n0.UseVisualStyleBackColor = False
        '
        'nb
        '
        Me.nb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nb.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nb.Location = New System.Drawing.Point(469, 176)
        Me.nb.Name = "nb"
        Me.nb.Size = New System.Drawing.Size(77, 50)
        Me.nb.TabIndex = 71
        Me.nb.Text = "<<"
        Me.nb.UseVisualStyleBackColor = False
        '
        'nc
        '
        Me.nc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nc.Location = New System.Drawing.Point(386, 229)
        Me.nc.Name = "nc"
        Me.nc.Size = New System.Drawing.Size(243, 50)
        Me.nc.TabIndex = 70
        Me.nc.Text = "Clear"
        Me.nc.UseVisualStyleBackColor = False
        '
        'n7
        '
        Me.n7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n7.Location = New System.Drawing.Point(386, 14)
        Me.n7.Name = "n7"
        Me.n7.Size = New System.Drawing.Size(77, 50)
        Me.n7.TabIndex = 69
        Me.n7.Text = "7"
        Me.n7.UseVisualStyleBackColor = False
        '
        'n6
        '
        Me.n6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n6.Location = New System.Drawing.Point(552, 67)
        Me.n6.Name = "n6"
        Me.n6.Size = New System.Drawing.Size(77, 50)
        Me.n6.TabIndex = 68
        Me.n6.Text = "6"
        Me.n6.UseVisualStyleBackColor = False
        '
        'n5
        '
        Me.n5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n5.Location = New System.Drawing.Point(469, 67)
        Me.n5.Name = "n5"
        Me.n5.Size = New System.Drawing.Size(77, 50)
        Me.n5.TabIndex = 67
        Me.n5.Text = "5"
        Me.n5.UseVisualStyleBackColor = False
        '
        'n4
        '
        Me.n4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n4.Location = New System.Drawing.Point(386, 67)
        Me.n4.Name = "n4"
        Me.n4.Size = New System.Drawing.Size(77, 50)
        Me.n4.TabIndex = 66
        Me.n4.Text = "4"
        Me.n4.UseVisualStyleBackColor = False
        '
        'n3
        '
        Me.n3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n3.Location = New System.Drawing.Point(552, 120)
        Me.n3.Name = "n3"
        Me.n3.Size = New System.Drawing.Size(77, 50)
        Me.n3.TabIndex = 65
        Me.n3.Text = "3"
        Me.n3.UseVisualStyleBackColor = False
        '
        'n2
        '
        Me.n2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n2.Location = New System.Drawing.Point(469, 120)
        Me.n2.Name = "n2"
        Me.n2.Size = New System.Drawing.Size(77, 50)
        Me.n2.TabIndex = 64
        Me.n2.Text = "2"
        Me.n2.UseVisualStyleBackColor = False
        '
        'n1
        '
        Me.n1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.n1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.n1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.n1.Location = New System.Drawing.Point(386, 120)
        Me.n1.Name = "n1"
        Me.n1.Size = New System.Drawing.Size(77, 50)
        Me.n1.TabIndex = 63
        Me.n1.Text = "1"
        Me.n1.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Discount %"
        '
        'txt_discount_perc
        '
        Me.txt_discount_perc.Enabled = False
        Me.txt_discount_perc.Location = New System.Drawing.Point(119, 111)
        Me.txt_discount_perc.Name = "txt_discount_perc"
        Me.txt_discount_perc.Size = New System.Drawing.Size(146, 20)
        Me.txt_discount_perc.TabIndex = 35
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Male", "Female"})
        Me.ComboBox1.Location = New System.Drawing.Point(119, 190)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(146, 21)
        Me.ComboBox1.TabIndex = 34
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 194)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Gender"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 218)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Active"
        '
        'chk_active
        '
        Me.chk_active.AutoSize = True
        Me.chk_active.Enabled = False
        Me.chk_active.Location = New System.Drawing.Point(119, 217)
        Me.chk_active.Name = "chk_active"
        Me.chk_active.Size = New System.Drawing.Size(15, 14)
        Me.chk_active.TabIndex = 29
        Me.chk_active.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Expire Date"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 141)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Valid Date"
        '
        'dt_expire
        '
        Me.dt_expire.Enabled = False
        Me.dt_expire.Location = New System.Drawing.Point(119, 164)
        Me.dt_expire.Name = "dt_expire"
        Me.dt_expire.Size = New System.Drawing.Size(146, 20)
        Me.dt_expire.TabIndex = 26
        '
        'dt_valid
        '
        Me.dt_valid.Enabled = False
        Me.dt_valid.Location = New System.Drawing.Point(119, 137)
        Me.dt_valid.Name = "dt_valid"
        Me.dt_valid.Size = New System.Drawing.Size(146, 20)
        Me.dt_valid.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Amount"
        '
        'txt_amt
        '
        Me.txt_amt.Enabled = False
        Me.txt_amt.Location = New System.Drawing.Point(119, 85)
        Me.txt_amt.Name = "txt_amt"
        Me.txt_amt.Size = New System.Drawing.Size(146, 20)
        Me.txt_amt.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Customer"
        '
        'txt_customer
        '
        Me.txt_customer.Enabled = False
        Me.txt_customer.Location = New System.Drawing.Point(119, 59)
        Me.txt_customer.Name = "txt_customer"
        Me.txt_customer.Size = New System.Drawing.Size(260, 20)
        Me.txt_customer.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Card Ref."
        '
        'txt_card_ref
        '
        Me.txt_card_ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_card_ref.Location = New System.Drawing.Point(119, 15)
        Me.txt_card_ref.Name = "txt_card_ref"
        Me.txt_card_ref.Size = New System.Drawing.Size(260, 38)
        Me.txt_card_ref.TabIndex = 1
        Me.txt_card_ref.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(517, 419)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 42)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "OK"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btn_cancel
        '
        Me.btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cancel.Image = CType(resources.GetObject("btn_cancel.Image"), System.Drawing.Image)
        Me.btn_cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_cancel.Location = New System.Drawing.Point(13, 419)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(134, 42)
        Me.btn_cancel.TabIndex = 12
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.toolstrip_background
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_clear_record, Me.btn_update_record})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(663, 63)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_clear_record
        '
        Me.btn_clear_record.AutoSize = False
        Me.btn_clear_record.Image = My.Resources.Resources.clear_copmonents
        Me.btn_clear_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_clear_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_clear_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_clear_record.Name = "btn_clear_record"
        Me.btn_clear_record.Size = New System.Drawing.Size(105, 60)
        Me.btn_clear_record.Text = "&New Customer"
        Me.btn_clear_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_clear_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'btn_update_record
        '
        Me.btn_update_record.AutoSize = False
        Me.btn_update_record.Image = My.Resources.Resources.save_record
        Me.btn_update_record.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_update_record.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_update_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_update_record.Name = "btn_update_record"
        Me.btn_update_record.Size = New System.Drawing.Size(105, 60)
        Me.btn_update_record.Text = "&New Loyalty Card"
        Me.btn_update_record.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_update_record.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 249)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "Total Amt Used"
        '
        'txt_used_amt
        '
        Me.txt_used_amt.Enabled = False
        Me.txt_used_amt.Location = New System.Drawing.Point(119, 245)
        Me.txt_used_amt.Name = "txt_used_amt"
        Me.txt_used_amt.Size = New System.Drawing.Size(146, 20)
        Me.txt_used_amt.TabIndex = 76
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 275)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "Available Amount"
        '
        'txt_available_amt
        '
        Me.txt_available_amt.Enabled = False
        Me.txt_available_amt.Location = New System.Drawing.Point(119, 271)
        Me.txt_available_amt.Name = "txt_available_amt"
        Me.txt_available_amt.Size = New System.Drawing.Size(146, 20)
        Me.txt_available_amt.TabIndex = 78
        '
        'frm_select_loyalty_card_customer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(663, 467)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_select_loyalty_card_customer"
        Me.Text = "Select Loyalty Card"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_card_ref As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_discount_perc As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chk_active As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dt_expire As System.Windows.Forms.DateTimePicker
    Friend WithEvents dt_valid As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_amt As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_customer As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_clear_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_update_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents n8 As System.Windows.Forms.Button
    Friend WithEvents n9 As System.Windows.Forms.Button
    Friend WithEvents ncom As System.Windows.Forms.Button
    Friend WithEvents n0 As System.Windows.Forms.Button
    Friend WithEvents nb As System.Windows.Forms.Button
    Friend WithEvents nc As System.Windows.Forms.Button
    Friend WithEvents n7 As System.Windows.Forms.Button
    Friend WithEvents n6 As System.Windows.Forms.Button
    Friend WithEvents n5 As System.Windows.Forms.Button
    Friend WithEvents n4 As System.Windows.Forms.Button
    Friend WithEvents n3 As System.Windows.Forms.Button
    Friend WithEvents n2 As System.Windows.Forms.Button
    Friend WithEvents n1 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_available_amt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_used_amt As System.Windows.Forms.TextBox
End Class
