<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_multi_payment
    Inherits myform

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Ctn_payment_types1 = New ctn_payment_types(components)
        Button1 = New Button()
        ProgressBar1 = New ProgressBar()
        Button2 = New Button()
        SuspendLayout()
        ' 
        ' Ctn_payment_types1
        ' 
        Ctn_payment_types1.Dock = DockStyle.Top
        Ctn_payment_types1.DrawMode = DrawMode.OwnerDrawFixed
        Ctn_payment_types1.Font = New Font("Arial", 13F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Ctn_payment_types1.FormattingEnabled = True
        Ctn_payment_types1.HorizontalExtent = 100
        Ctn_payment_types1.ItemHeight = 100
        Ctn_payment_types1.Location = New Point(0, 0)
        Ctn_payment_types1.MultiColumn = True
        Ctn_payment_types1.Name = "Ctn_payment_types1"
        Ctn_payment_types1.Size = New Size(839, 104)
        Ctn_payment_types1.TabIndex = 1
        ' 
        ' Button1
        ' 
        Button1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Button1.BackColor = Color.Lime
        Button1.Location = New Point(648, 242)
        Button1.Name = "Button1"
        Button1.Size = New Size(179, 47)
        Button1.TabIndex = 2
        Button1.Text = "Start Collect"
        Button1.UseVisualStyleBackColor = False
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.Location = New Point(12, 110)
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(815, 44)
        ProgressBar1.TabIndex = 4
        ' 
        ' Button2
        ' 
        Button2.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Button2.BackColor = Color.Red
        Button2.Location = New Point(12, 242)
        Button2.Name = "Button2"
        Button2.Size = New Size(179, 47)
        Button2.TabIndex = 3
        Button2.Text = "Cancel"
        Button2.UseVisualStyleBackColor = False
        ' 
        ' frm_multi_payment
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(839, 301)
        Controls.Add(ProgressBar1)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Controls.Add(Ctn_payment_types1)
        MaximizeBox = False
        MinimizeBox = False
        Name = "frm_multi_payment"
        Text = "Multi Payment"
        ResumeLayout(False)
    End Sub

    Friend WithEvents Ctn_payment_types1 As ctn_payment_types
    Friend WithEvents Button1 As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Button2 As Button
End Class
