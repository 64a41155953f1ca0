<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_functions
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
        Me.pos_function_button1 = New MelriLio.pos_function_button()
        Me.btnnext2 = New System.Windows.Forms.Button()
        Me.btnnext = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.pos_function_button1)
        Me.Panel1.Controls.Add(Me.btnnext2)
        Me.Panel1.Controls.Add(Me.btnnext)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(607, 342)
        Me.Panel1.TabIndex = 5
        '
        'pos_function_button1
        '
        Me.pos_function_button1.Column_Count = 5
        Me.pos_function_button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pos_function_button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pos_function_button1.Location = New System.Drawing.Point(0, 0)
        Me.pos_function_button1.Name = "pos_function_button1"
        Me.pos_function_button1.Page_No = 0
        Me.pos_function_button1.Row_Count = 5
        Me.pos_function_button1.Size = New System.Drawing.Size(555, 290)
        Me.pos_function_button1.TabIndex = 2
        Me.pos_function_button1.Text = "pos_function_button1"
        '
        'btnnext2
        '
        Me.btnnext2.BackColor = System.Drawing.Color.Transparent
        Me.btnnext2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnnext2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnnext2.Image = My.Resources.Resources.icons8_drop_down_32
        Me.btnnext2.Location = New System.Drawing.Point(0, 290)
        Me.btnnext2.Name = "btnnext2"
        Me.btnnext2.Size = New System.Drawing.Size(555, 50)
        Me.btnnext2.TabIndex = 2
        Me.btnnext2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnnext2.UseVisualStyleBackColor = False
        Me.btnnext2.Visible = False
        '
        'btnnext
        '
        Me.btnnext.BackColor = System.Drawing.Color.Transparent
        Me.btnnext.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnnext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnnext.Image = My.Resources.Resources.icons8_right_button_32
        Me.btnnext.Location = New System.Drawing.Point(555, 0)
        Me.btnnext.Name = "btnnext"
        Me.btnnext.Size = New System.Drawing.Size(50, 340)
        Me.btnnext.TabIndex = 0
        Me.btnnext.UseVisualStyleBackColor = False
        '
        'usr_functions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Name = "usr_functions"
        Me.Size = New System.Drawing.Size(607, 342)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Public WithEvents pos_function_button1 As pos_function_button
    Public WithEvents btnnext2 As Button
    Public WithEvents btnnext As Button
End Class
