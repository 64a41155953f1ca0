<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_html_preview
    Inherits System.Windows.Forms.Form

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
        WebBrowser1 = New WebBrowser()
        ToolStrip1 = New ToolStrip()
        ToolStripButton2 = New ToolStripButton()
        ToolStripButton1 = New ToolStripButton()
        btn_action = New ToolStripButton()
        ToolStrip1.SuspendLayout()
        SuspendLayout()
        ' 
        ' WebBrowser1
        ' 
        WebBrowser1.Dock = DockStyle.Fill
        WebBrowser1.Location = New Point(0, 31)
        WebBrowser1.MinimumSize = New Size(20, 20)
        WebBrowser1.Name = "WebBrowser1"
        WebBrowser1.Size = New Size(821, 371)
        WebBrowser1.TabIndex = 0
        ' 
        ' ToolStrip1
        ' 
        ToolStrip1.AllowItemReorder = True
        ToolStrip1.Items.AddRange(New ToolStripItem() {ToolStripButton2, ToolStripButton1, btn_action})
        ToolStrip1.Location = New Point(0, 0)
        ToolStrip1.Name = "ToolStrip1"
        ToolStrip1.Size = New Size(821, 31)
        ToolStrip1.TabIndex = 1
        ToolStrip1.Text = "ToolStrip1"
        ' 
        ' ToolStripButton2
        ' 
        ToolStripButton2.Image = My.Resources.Resources.icons8_Send_to_Printer_24
        ToolStripButton2.ImageScaling = ToolStripItemImageScaling.None
        ToolStripButton2.ImageTransparentColor = Color.Magenta
        ToolStripButton2.Name = "ToolStripButton2"
        ToolStripButton2.Size = New Size(60, 28)
        ToolStripButton2.Text = "Print"
        ' 
        ' ToolStripButton1
        ' 
        ToolStripButton1.Image = My.Resources.Resources.filefind
        ToolStripButton1.ImageScaling = ToolStripItemImageScaling.None
        ToolStripButton1.ImageTransparentColor = Color.Magenta
        ToolStripButton1.Name = "ToolStripButton1"
        ToolStripButton1.Size = New Size(76, 28)
        ToolStripButton1.Text = "Preview"
        ' 
        ' btn_action
        ' 
        btn_action.Image = My.Resources.Resources.agree32
        btn_action.ImageTransparentColor = Color.Magenta
        btn_action.Name = "btn_action"
        btn_action.Size = New Size(123, 28)
        btn_action.Text = "Hide Zero Balance"
        btn_action.Visible = False
        ' 
        ' frm_html_preview
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(821, 402)
        Controls.Add(WebBrowser1)
        Controls.Add(ToolStrip1)
        Name = "frm_html_preview"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Report Viewer"
        WindowState = FormWindowState.Maximized
        ToolStrip1.ResumeLayout(False)
        ToolStrip1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents btn_action As ToolStripButton
End Class
