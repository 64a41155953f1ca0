Partial Class call_centre
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'call_centre
        '
        Me.Name = "call_centre"
        Me.Size = New System.Drawing.Size(498, 206)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
