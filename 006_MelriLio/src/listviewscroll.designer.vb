<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class listviewscroll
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
        Me.btn_up = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn_up
        '
        Me.btn_up.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_up.Image = My.Resources.Resources.object_08
        Me.btn_up.Location = New System.Drawing.Point(0, 0)
        Me.btn_up.Name = "btn_up"
        Me.btn_up.Size = New System.Drawing.Size(71, 58)
        Me.btn_up.TabIndex = 0
        Me.btn_up.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Image = My.Resources.Resources.object_09
        Me.Button1.Location = New System.Drawing.Point(0, 266)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(71, 58)
        Me.Button1.TabIndex = 1
        Me.Button1.UseVisualStyleBackColor = True
        '
        'listviewscroll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_up)
        Me.Name = "listviewscroll"
        Me.Size = New System.Drawing.Size(71, 324)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_up As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
