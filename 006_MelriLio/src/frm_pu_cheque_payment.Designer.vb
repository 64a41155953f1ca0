<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_pu_cheque_payment

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_cheque_ref = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dt_cheque_date = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Cheque No."
        '
        'txt_cheque_ref
        '
        Me.txt_cheque_ref.Location = New System.Drawing.Point(151, 157)
        Me.txt_cheque_ref.Name = "txt_cheque_ref"
        Me.txt_cheque_ref.Size = New System.Drawing.Size(137, 20)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(33, 186)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Cheque Date"
        '
        'dt_cheque_date
        '
        Me.dt_cheque_date.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dt_cheque_date.Location = New System.Drawing.Point(151, 183)
        Me.dt_cheque_date.Name = "dt_cheque_date"
        Me.dt_cheque_date.Size = New System.Drawing.Size(137, 20)
        '
        'frm_pu_cheque_payment
        '
        Me.ClientSize = New System.Drawing.Size(453, 250)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_cheque_ref)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dt_cheque_date)
        Me.Name = "frm_pu_cheque_payment"
        Me.Text = "Cheque Payment Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_cheque_ref As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dt_cheque_date As System.Windows.Forms.DateTimePicker
End Class
