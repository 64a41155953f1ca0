<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_convert_tables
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
        Me.txtupdateboard = New System.Windows.Forms.RichTextBox()
        Me.cmbtables = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnconvert = New System.Windows.Forms.Button()
        Me.btncopy = New System.Windows.Forms.Button()
        Me.btnreload = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtloadboard = New System.Windows.Forms.RichTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtupdateboardform = New System.Windows.Forms.RichTextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtupdateboard
        '
        Me.txtupdateboard.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtupdateboard.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtupdateboard.Location = New System.Drawing.Point(6, 6)
        Me.txtupdateboard.Name = "txtupdateboard"
        Me.txtupdateboard.Size = New System.Drawing.Size(618, 339)
        Me.txtupdateboard.TabIndex = 0
        Me.txtupdateboard.Text = ""
        '
        'cmbtables
        '
        Me.cmbtables.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbtables.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbtables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtables.FormattingEnabled = True
        Me.cmbtables.Location = New System.Drawing.Point(109, 21)
        Me.cmbtables.Name = "cmbtables"
        Me.cmbtables.Size = New System.Drawing.Size(251, 21)
        Me.cmbtables.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Table Name"
        '
        'btnconvert
        '
        Me.btnconvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnconvert.Location = New System.Drawing.Point(510, 501)
        Me.btnconvert.Name = "btnconvert"
        Me.btnconvert.Size = New System.Drawing.Size(146, 27)
        Me.btnconvert.TabIndex = 3
        Me.btnconvert.Text = "Convert"
        Me.btnconvert.UseVisualStyleBackColor = True
        '
        'btncopy
        '
        Me.btncopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btncopy.Location = New System.Drawing.Point(7, 354)
        Me.btncopy.Name = "btncopy"
        Me.btncopy.Size = New System.Drawing.Size(196, 23)
        Me.btncopy.TabIndex = 4
        Me.btncopy.Text = "Copy To Clipboard"
        Me.btncopy.UseVisualStyleBackColor = True
        '
        'btnreload
        '
        Me.btnreload.Location = New System.Drawing.Point(367, 20)
        Me.btnreload.Name = "btnreload"
        Me.btnreload.Size = New System.Drawing.Size(111, 23)
        Me.btnreload.TabIndex = 5
        Me.btnreload.Text = "Reload Tables"
        Me.btnreload.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(484, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Browse Columns"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 59)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(644, 438)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtupdateboard)
        Me.TabPage1.Controls.Add(Me.btncopy)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(636, 382)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Update Query"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtloadboard)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(636, 382)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Load Query"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtloadboard
        '
        Me.txtloadboard.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtloadboard.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtloadboard.Location = New System.Drawing.Point(9, 6)
        Me.txtloadboard.Name = "txtloadboard"
        Me.txtloadboard.Size = New System.Drawing.Size(618, 336)
        Me.txtloadboard.TabIndex = 5
        Me.txtloadboard.Text = ""
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(10, 351)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(196, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Copy To Clipboard"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtupdateboardform)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(636, 412)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Update Procedure Form Code"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtupdateboardform
        '
        Me.txtupdateboardform.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtupdateboardform.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtupdateboardform.Location = New System.Drawing.Point(9, 7)
        Me.txtupdateboardform.Name = "txtupdateboardform"
        Me.txtupdateboardform.Size = New System.Drawing.Size(618, 366)
        Me.txtupdateboardform.TabIndex = 7
        Me.txtupdateboardform.Text = ""
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(10, 382)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(196, 23)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Copy To Clipboard"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'frm_convert_tables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 535)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnconvert)
        Me.Controls.Add(Me.btnreload)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbtables)
        Me.Name = "frm_convert_tables"
        Me.Text = "Tables Converter"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtupdateboard As RichTextBox
    Friend WithEvents cmbtables As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnconvert As Button
    Friend WithEvents btncopy As Button
    Friend WithEvents btnreload As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents txtloadboard As RichTextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents txtupdateboardform As RichTextBox
    Friend WithEvents Button3 As Button
End Class
