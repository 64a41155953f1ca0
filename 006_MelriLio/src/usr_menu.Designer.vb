<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usr_menu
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Pos_menu_button1 = New MelriLio.pos_menu_button(Me.components)
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Location = New System.Drawing.Point(0, 205)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(419, 40)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "NEXT"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Pos_menu_button1
        '
        Me.Pos_menu_button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Pos_menu_button1.Column_Count = 2
        Me.Pos_menu_button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pos_menu_button1.Location = New System.Drawing.Point(0, 0)
        Me.Pos_menu_button1.Name = "Pos_menu_button1"
        Me.Pos_menu_button1.Page_No = 0
        Me.Pos_menu_button1.Row_Count = 2
        Me.Pos_menu_button1.Size = New System.Drawing.Size(419, 205)
        Me.Pos_menu_button1.TabIndex = 1
        Me.Pos_menu_button1.Text = "Pos_menu_button1"
        '
        'usr_menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Pos_menu_button1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "usr_menu"
        Me.Size = New System.Drawing.Size(419, 245)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Pos_menu_button1 As MelriLio.pos_menu_button
End Class
