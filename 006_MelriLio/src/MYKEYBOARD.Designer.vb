<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MYKEYBOARD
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnb = New System.Windows.Forms.Button()
        Me.btnc = New System.Windows.Forms.Button()
        Me.btns = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btncaps = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.Button15)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button16)
        Me.Panel1.Controls.Add(Me.Button23)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button20)
        Me.Panel1.Controls.Add(Me.Button17)
        Me.Panel1.Controls.Add(Me.Button19)
        Me.Panel1.Controls.Add(Me.Button25)
        Me.Panel1.Controls.Add(Me.Button18)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.btnb)
        Me.Panel1.Controls.Add(Me.btnc)
        Me.Panel1.Controls.Add(Me.btns)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btncaps)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button47)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button46)
        Me.Panel1.Controls.Add(Me.Button42)
        Me.Panel1.Controls.Add(Me.Button27)
        Me.Panel1.Controls.Add(Me.Button22)
        Me.Panel1.Controls.Add(Me.Button30)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button29)
        Me.Panel1.Controls.Add(Me.Button31)
        Me.Panel1.Controls.Add(Me.Button26)
        Me.Panel1.Controls.Add(Me.Button28)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Button21)
        Me.Panel1.Controls.Add(Me.Button32)
        Me.Panel1.Controls.Add(Me.Button14)
        Me.Panel1.Controls.Add(Me.Button33)
        Me.Panel1.Controls.Add(Me.Button45)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button34)
        Me.Panel1.Controls.Add(Me.Button13)
        Me.Panel1.Controls.Add(Me.Button39)
        Me.Panel1.Controls.Add(Me.Button35)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button24)
        Me.Panel1.Controls.Add(Me.Button44)
        Me.Panel1.Controls.Add(Me.Button43)
        Me.Panel1.Controls.Add(Me.Button36)
        Me.Panel1.Controls.Add(Me.Button11)
        Me.Panel1.Controls.Add(Me.Button38)
        Me.Panel1.Controls.Add(Me.Button37)
        Me.Panel1.Controls.Add(Me.Button40)
        Me.Panel1.Controls.Add(Me.Button12)
        Me.Panel1.Controls.Add(Me.Button41)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(841, 233)
        Me.Panel1.TabIndex = 48
        '
        'Button3
        '
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(3, 58)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(55, 55)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "A"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnb
        '
        Me.btnb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnb.FlatAppearance.BorderColor = System.Drawing.Color.Orange
        Me.btnb.FlatAppearance.BorderSize = 0
        Me.btnb.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnb.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnb.ForeColor = System.Drawing.Color.Black
        Me.btnb.Location = New System.Drawing.Point(533, 115)
        Me.btnb.Name = "btnb"
        Me.btnb.Size = New System.Drawing.Size(55, 55)
        Me.btnb.TabIndex = 46
        Me.btnb.UseVisualStyleBackColor = True
        '
        'btnc
        '
        Me.btnc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnc.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.btnc.FlatAppearance.BorderSize = 0
        Me.btnc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnc.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnc.ForeColor = System.Drawing.Color.Black
        Me.btnc.Location = New System.Drawing.Point(591, 1)
        Me.btnc.Name = "btnc"
        Me.btnc.Size = New System.Drawing.Size(74, 227)
        Me.btnc.TabIndex = 45
        Me.btnc.Text = "Enter"
        Me.btnc.UseCompatibleTextRendering = True
        Me.btnc.UseVisualStyleBackColor = True
        '
        'btns
        '
        Me.btns.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btns.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btns.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.btns.FlatAppearance.BorderSize = 0
        Me.btns.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btns.Font = New System.Drawing.Font("Arial", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btns.ForeColor = System.Drawing.Color.Black
        Me.btns.Location = New System.Drawing.Point(62, 173)
        Me.btns.Name = "btns"
        Me.btns.Size = New System.Drawing.Size(172, 55)
        Me.btns.TabIndex = 45
        Me.btns.Text = "Space"
        Me.btns.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(120, 115)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(55, 55)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "C"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btncaps
        '
        Me.btncaps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btncaps.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btncaps.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.btncaps.FlatAppearance.BorderSize = 0
        Me.btncaps.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btncaps.Font = New System.Drawing.Font("Arial", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncaps.ForeColor = System.Drawing.Color.Black
        Me.btncaps.Location = New System.Drawing.Point(3, 173)
        Me.btncaps.Name = "btncaps"
        Me.btncaps.Size = New System.Drawing.Size(55, 55)
        Me.btncaps.TabIndex = 45
        Me.btncaps.Text = "Caps Lock"
        Me.btncaps.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(238, 115)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(55, 55)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "B"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button47.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button47.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button47.FlatAppearance.BorderSize = 0
        Me.Button47.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button47.Font = New System.Drawing.Font("Arial", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button47.ForeColor = System.Drawing.Color.Black
        Me.Button47.Location = New System.Drawing.Point(416, 173)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(55, 55)
        Me.Button47.TabIndex = 45
        Me.Button47.Text = "Left"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(357, 58)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(55, 55)
        Me.Button8.TabIndex = 0
        Me.Button8.Text = "J"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button46.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button46.FlatAppearance.BorderSize = 0
        Me.Button46.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button46.Font = New System.Drawing.Font("Arial", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.ForeColor = System.Drawing.Color.Black
        Me.Button46.Location = New System.Drawing.Point(475, 173)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(55, 55)
        Me.Button46.TabIndex = 45
        Me.Button46.Tag = ""
        Me.Button46.Text = "Right"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(3, 1)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(55, 55)
        Me.Button15.TabIndex = 0
        Me.Button15.Text = "Q"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button42.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button42.FlatAppearance.BorderSize = 0
        Me.Button42.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button42.Font = New System.Drawing.Font("Arial", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.ForeColor = System.Drawing.Color.Black
        Me.Button42.Location = New System.Drawing.Point(533, 58)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(55, 55)
        Me.Button42.TabIndex = 45
        Me.Button42.Text = "Clear"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(416, 1)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(55, 55)
        Me.Button9.TabIndex = 1
        Me.Button9.Text = "I"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button27.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.Button27.FlatAppearance.BorderSize = 0
        Me.Button27.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button27.Font = New System.Drawing.Font("Arial", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.ForeColor = System.Drawing.Color.Black
        Me.Button27.Location = New System.Drawing.Point(533, 173)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(55, 55)
        Me.Button27.TabIndex = 45
        Me.Button27.Text = "Close"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button22.FlatAppearance.BorderSize = 0
        Me.Button22.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button22.ForeColor = System.Drawing.Color.Black
        Me.Button22.Location = New System.Drawing.Point(62, 115)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(55, 55)
        Me.Button22.TabIndex = 0
        Me.Button22.Text = "X"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button30.FlatAppearance.BorderSize = 0
        Me.Button30.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button30.ForeColor = System.Drawing.Color.Black
        Me.Button30.Location = New System.Drawing.Point(357, 173)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(55, 55)
        Me.Button30.TabIndex = 6
        Me.Button30.Text = ","
        Me.Button30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(120, 58)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(55, 55)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "D"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button29.FlatAppearance.BorderSize = 0
        Me.Button29.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button29.ForeColor = System.Drawing.Color.Black
        Me.Button29.Location = New System.Drawing.Point(783, 173)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(55, 55)
        Me.Button29.TabIndex = 6
        Me.Button29.Text = "."
        Me.Button29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button31.FlatAppearance.BorderSize = 0
        Me.Button31.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button31.ForeColor = System.Drawing.Color.Black
        Me.Button31.Location = New System.Drawing.Point(783, 115)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(55, 55)
        Me.Button31.TabIndex = 0
        Me.Button31.Text = "3"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button26.FlatAppearance.BorderSize = 0
        Me.Button26.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button26.ForeColor = System.Drawing.Color.Black
        Me.Button26.Location = New System.Drawing.Point(475, 115)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(55, 55)
        Me.Button26.TabIndex = 6
        Me.Button26.Text = "+"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button16.FlatAppearance.BorderSize = 0
        Me.Button16.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(533, 1)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(55, 55)
        Me.Button16.TabIndex = 1
        Me.Button16.Text = "P"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button28.FlatAppearance.BorderSize = 0
        Me.Button28.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button28.ForeColor = System.Drawing.Color.Black
        Me.Button28.Location = New System.Drawing.Point(3, 115)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(55, 55)
        Me.Button28.TabIndex = 6
        Me.Button28.Text = "Z"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(297, 58)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(55, 55)
        Me.Button10.TabIndex = 2
        Me.Button10.Text = "H"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button21.FlatAppearance.BorderSize = 0
        Me.Button21.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button21.ForeColor = System.Drawing.Color.Black
        Me.Button21.Location = New System.Drawing.Point(62, 58)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(55, 55)
        Me.Button21.TabIndex = 6
        Me.Button21.Text = "S"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button32.FlatAppearance.BorderSize = 0
        Me.Button32.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button32.ForeColor = System.Drawing.Color.Black
        Me.Button32.Location = New System.Drawing.Point(783, 58)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(55, 55)
        Me.Button32.TabIndex = 1
        Me.Button32.Text = "6"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button14.FlatAppearance.BorderSize = 0
        Me.Button14.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(475, 58)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(55, 55)
        Me.Button14.TabIndex = 6
        Me.Button14.Text = "L"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button23.FlatAppearance.BorderSize = 0
        Me.Button23.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button23.ForeColor = System.Drawing.Color.Black
        Me.Button23.Location = New System.Drawing.Point(62, 1)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(55, 55)
        Me.Button23.TabIndex = 1
        Me.Button23.Text = "W"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(120, 1)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(55, 55)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "E"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button33.FlatAppearance.BorderSize = 0
        Me.Button33.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button33.ForeColor = System.Drawing.Color.Black
        Me.Button33.Location = New System.Drawing.Point(783, 1)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(55, 55)
        Me.Button33.TabIndex = 2
        Me.Button33.Text = "9"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button45.FlatAppearance.BorderSize = 0
        Me.Button45.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button45.ForeColor = System.Drawing.Color.Black
        Me.Button45.Location = New System.Drawing.Point(416, 115)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(55, 55)
        Me.Button45.TabIndex = 5
        Me.Button45.Text = "-"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(238, 58)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(55, 55)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "G"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button20.FlatAppearance.BorderSize = 0
        Me.Button20.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button20.ForeColor = System.Drawing.Color.Black
        Me.Button20.Location = New System.Drawing.Point(238, 1)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(55, 55)
        Me.Button20.TabIndex = 5
        Me.Button20.Text = "T"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button34.FlatAppearance.BorderSize = 0
        Me.Button34.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button34.ForeColor = System.Drawing.Color.Black
        Me.Button34.Location = New System.Drawing.Point(725, 115)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(55, 55)
        Me.Button34.TabIndex = 1
        Me.Button34.Text = "2"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(357, 115)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(55, 55)
        Me.Button13.TabIndex = 5
        Me.Button13.Text = "M"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button17.ForeColor = System.Drawing.Color.Black
        Me.Button17.Location = New System.Drawing.Point(475, 1)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(55, 55)
        Me.Button17.TabIndex = 2
        Me.Button17.Text = "O"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button39.FlatAppearance.BorderSize = 0
        Me.Button39.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button39.ForeColor = System.Drawing.Color.Black
        Me.Button39.Location = New System.Drawing.Point(668, 1)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(55, 55)
        Me.Button39.TabIndex = 5
        Me.Button39.Text = "7"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button35.FlatAppearance.BorderSize = 0
        Me.Button35.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button35.ForeColor = System.Drawing.Color.Black
        Me.Button35.Location = New System.Drawing.Point(725, 1)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(55, 55)
        Me.Button35.TabIndex = 4
        Me.Button35.Text = "8"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(179, 58)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(55, 55)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "F"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button24.FlatAppearance.BorderSize = 0
        Me.Button24.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button24.ForeColor = System.Drawing.Color.Black
        Me.Button24.Location = New System.Drawing.Point(179, 115)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(55, 55)
        Me.Button24.TabIndex = 2
        Me.Button24.Text = "V"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button44.FlatAppearance.BorderSize = 0
        Me.Button44.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button44.ForeColor = System.Drawing.Color.Black
        Me.Button44.Location = New System.Drawing.Point(297, 173)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(55, 55)
        Me.Button44.TabIndex = 4
        Me.Button44.Text = "*"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button43.FlatAppearance.BorderSize = 0
        Me.Button43.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button43.ForeColor = System.Drawing.Color.Black
        Me.Button43.Location = New System.Drawing.Point(238, 173)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(55, 55)
        Me.Button43.TabIndex = 2
        Me.Button43.Text = "\"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button19.FlatAppearance.BorderSize = 0
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button19.ForeColor = System.Drawing.Color.Black
        Me.Button19.Location = New System.Drawing.Point(357, 1)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(55, 55)
        Me.Button19.TabIndex = 4
        Me.Button19.Text = "U"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button36.FlatAppearance.BorderSize = 0
        Me.Button36.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button36.ForeColor = System.Drawing.Color.Black
        Me.Button36.Location = New System.Drawing.Point(725, 58)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(55, 55)
        Me.Button36.TabIndex = 2
        Me.Button36.Text = "5"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button25.FlatAppearance.BorderSize = 0
        Me.Button25.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button25.ForeColor = System.Drawing.Color.Black
        Me.Button25.Location = New System.Drawing.Point(297, 1)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(55, 55)
        Me.Button25.TabIndex = 3
        Me.Button25.Text = "Y"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(416, 58)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(55, 55)
        Me.Button11.TabIndex = 3
        Me.Button11.Text = "K"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button38.FlatAppearance.BorderSize = 0
        Me.Button38.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button38.ForeColor = System.Drawing.Color.Black
        Me.Button38.Location = New System.Drawing.Point(668, 58)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(55, 55)
        Me.Button38.TabIndex = 4
        Me.Button38.Text = "4"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button37.FlatAppearance.BorderSize = 0
        Me.Button37.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button37.ForeColor = System.Drawing.Color.Black
        Me.Button37.Location = New System.Drawing.Point(668, 115)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(55, 55)
        Me.Button37.TabIndex = 2
        Me.Button37.Text = "1"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button18.ForeColor = System.Drawing.Color.Black
        Me.Button18.Location = New System.Drawing.Point(179, 1)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(55, 55)
        Me.Button18.TabIndex = 3
        Me.Button18.Text = "R"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button40.FlatAppearance.BorderSize = 0
        Me.Button40.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button40.ForeColor = System.Drawing.Color.Black
        Me.Button40.Location = New System.Drawing.Point(668, 173)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(55, 55)
        Me.Button40.TabIndex = 2
        Me.Button40.Text = "0"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(297, 115)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(55, 55)
        Me.Button12.TabIndex = 4
        Me.Button12.Text = "N"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button41.FlatAppearance.BorderSize = 0
        Me.Button41.Font = New System.Drawing.Font("Tahoma", 15.0!)
        Me.Button41.ForeColor = System.Drawing.Color.Black
        Me.Button41.Location = New System.Drawing.Point(725, 173)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(55, 55)
        Me.Button41.TabIndex = 2
        Me.Button41.Text = "00"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'MYKEYBOARD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Panel1)
        Me.Name = "MYKEYBOARD"
        Me.Size = New System.Drawing.Size(841, 233)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnb As System.Windows.Forms.Button
    Friend WithEvents btnc As System.Windows.Forms.Button
    Friend WithEvents btns As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btncaps As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
End Class
