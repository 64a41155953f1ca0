<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_welcome
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rd_server = New System.Windows.Forms.RadioButton()
        Me.rd_client = New System.Windows.Forms.RadioButton()
        Me.rd_upgrade = New System.Windows.Forms.RadioButton()
        Me.chk_sqlserver = New System.Windows.Forms.CheckBox()
        Me.chk_crystal_report = New System.Windows.Forms.CheckBox()
        Me.btn_next = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(40, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 20)
        Me.Label1.Text = "Welcome to the Setup Wizard"
        '
        'rd_server
        '
        Me.rd_server.AutoSize = True
        Me.rd_server.Checked = True
        Me.rd_server.Location = New System.Drawing.Point(60, 90)
        Me.rd_server.Name = "rd_server"
        Me.rd_server.Size = New System.Drawing.Size(360, 21)
        Me.rd_server.TabIndex = 0
        Me.rd_server.TabStop = True
        Me.rd_server.Text = "Server installation (create a new database)"
        '
        'rd_client
        '
        Me.rd_client.AutoSize = True
        Me.rd_client.Location = New System.Drawing.Point(60, 125)
        Me.rd_client.Name = "rd_client"
        Me.rd_client.Size = New System.Drawing.Size(360, 21)
        Me.rd_client.TabIndex = 1
        Me.rd_client.Text = "Client installation (use an existing database)"
        '
        'rd_upgrade
        '
        Me.rd_upgrade.AutoSize = True
        Me.rd_upgrade.Location = New System.Drawing.Point(60, 160)
        Me.rd_upgrade.Name = "rd_upgrade"
        Me.rd_upgrade.Size = New System.Drawing.Size(360, 21)
        Me.rd_upgrade.TabIndex = 2
        Me.rd_upgrade.Text = "Upgrade an installed system"
        '
        'chk_sqlserver
        '
        Me.chk_sqlserver.AutoSize = True
        Me.chk_sqlserver.Location = New System.Drawing.Point(60, 220)
        Me.chk_sqlserver.Name = "chk_sqlserver"
        Me.chk_sqlserver.Size = New System.Drawing.Size(360, 21)
        Me.chk_sqlserver.TabIndex = 3
        Me.chk_sqlserver.Text = "Install SQL Server 2014 Express"
        '
        'chk_crystal_report
        '
        Me.chk_crystal_report.AutoSize = True
        Me.chk_crystal_report.Location = New System.Drawing.Point(60, 250)
        Me.chk_crystal_report.Name = "chk_crystal_report"
        Me.chk_crystal_report.Size = New System.Drawing.Size(360, 21)
        Me.chk_crystal_report.TabIndex = 4
        Me.chk_crystal_report.Text = "Install Crystal Reports runtime"
        '
        'btn_next
        '
        Me.btn_next.Location = New System.Drawing.Point(440, 320)
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(120, 33)
        Me.btn_next.TabIndex = 5
        Me.btn_next.Text = "Next"
        Me.btn_next.UseVisualStyleBackColor = True
        '
        'frm_welcome
        '
        Me.AcceptButton = Me.btn_next
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 370)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rd_server)
        Me.Controls.Add(Me.rd_client)
        Me.Controls.Add(Me.rd_upgrade)
        Me.Controls.Add(Me.chk_sqlserver)
        Me.Controls.Add(Me.chk_crystal_report)
        Me.Controls.Add(Me.btn_next)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_welcome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup Wizard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rd_server As System.Windows.Forms.RadioButton
    Friend WithEvents rd_client As System.Windows.Forms.RadioButton
    Friend WithEvents rd_upgrade As System.Windows.Forms.RadioButton
    Friend WithEvents chk_sqlserver As System.Windows.Forms.CheckBox
    Friend WithEvents chk_crystal_report As System.Windows.Forms.CheckBox
    Friend WithEvents btn_next As System.Windows.Forms.Button
End Class
