<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MyKeys
    Inherits System.Windows.Forms.UserControl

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_7 = New System.Windows.Forms.Button()
        Me.btn_8 = New System.Windows.Forms.Button()
        Me.btn_9 = New System.Windows.Forms.Button()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.btn_4 = New System.Windows.Forms.Button()
        Me.btn_5 = New System.Windows.Forms.Button()
        Me.btn_6 = New System.Windows.Forms.Button()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.btn_3 = New System.Windows.Forms.Button()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.btn_point = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.RowCount = 4
        For i As Integer = 0 To 3
            Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
            Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Next
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.btn_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Text = "7"
        Me.btn_7.UseVisualStyleBackColor = False
        Me.btn_7.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_7, 0, 0)
        Me.btn_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Text = "8"
        Me.btn_8.UseVisualStyleBackColor = False
        Me.btn_8.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_8, 1, 0)
        Me.btn_9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Text = "9"
        Me.btn_9.UseVisualStyleBackColor = False
        Me.btn_9.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_9, 2, 0)
        Me.btn_clear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Text = "C"
        Me.btn_clear.UseVisualStyleBackColor = False
        Me.btn_clear.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_clear, 3, 0)
        Me.btn_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Text = "4"
        Me.btn_4.UseVisualStyleBackColor = False
        Me.btn_4.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_4, 0, 1)
        Me.btn_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Text = "5"
        Me.btn_5.UseVisualStyleBackColor = False
        Me.btn_5.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_5, 1, 1)
        Me.btn_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Text = "6"
        Me.btn_6.UseVisualStyleBackColor = False
        Me.btn_6.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_6, 2, 1)
        Me.btn_close.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Text = "X"
        Me.btn_close.UseVisualStyleBackColor = False
        Me.btn_close.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_close, 3, 1)
        Me.btn_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Text = "1"
        Me.btn_1.UseVisualStyleBackColor = False
        Me.btn_1.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_1, 0, 2)
        Me.btn_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Text = "2"
        Me.btn_2.UseVisualStyleBackColor = False
        Me.btn_2.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_2, 1, 2)
        Me.btn_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Text = "3"
        Me.btn_3.UseVisualStyleBackColor = False
        Me.btn_3.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_3, 2, 2)
        Me.btn_ok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Text = "OK"
        Me.btn_ok.UseVisualStyleBackColor = False
        Me.btn_ok.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_ok, 3, 2)
        Me.btn_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Text = "0"
        Me.btn_0.UseVisualStyleBackColor = False
        Me.btn_0.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_0, 0, 3)
        Me.TableLayoutPanel1.SetColumnSpan(Me.btn_0, 2)
        Me.btn_point.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_point.Name = "btn_point"
        Me.btn_point.Text = "."
        Me.btn_point.UseVisualStyleBackColor = False
        Me.btn_point.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel1.Controls.Add(Me.btn_point, 2, 3)
        '
        'MyKeys
        '
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "MyKeys"
        Me.Size = New System.Drawing.Size(228, 256)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_7 As System.Windows.Forms.Button
    Friend WithEvents btn_8 As System.Windows.Forms.Button
    Friend WithEvents btn_9 As System.Windows.Forms.Button
    Friend WithEvents btn_clear As System.Windows.Forms.Button
    Friend WithEvents btn_4 As System.Windows.Forms.Button
    Friend WithEvents btn_5 As System.Windows.Forms.Button
    Friend WithEvents btn_6 As System.Windows.Forms.Button
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents btn_1 As System.Windows.Forms.Button
    Friend WithEvents btn_2 As System.Windows.Forms.Button
    Friend WithEvents btn_3 As System.Windows.Forms.Button
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_0 As System.Windows.Forms.Button
    Friend WithEvents btn_point As System.Windows.Forms.Button
End Class
