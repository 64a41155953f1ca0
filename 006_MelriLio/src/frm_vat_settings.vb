' A small dialog that closes with OK or Cancel from its buttons or from Enter and Escape. Its test
' button reads the default paper size of the cashier printer, scales it, and writes it into the
' receipt settings object edited in the property grid.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Drawing.Printing

Public Class frm_vat_settings
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog.
    ''' </summary>
    Private Sub frm_vat_settings_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub


    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btn_test.Click
        ' The printer name comes from the branch parameter, or an empty string when that value is
        ' null.
        Dim printer_name As String = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0).Item("value"), "")
        Dim prtdoc1 As New Printing.PrintDocument
        Dim sc As New StandardPrintController  ' !! hide the print and progress dialogs
        ''not showing the dail box can't check what printer it went to 
        prtdoc1.PrintController = sc
        prtdoc1.PrinterSettings.PrinterName = printer_name
        ' PaperSize is in hundredths of an inch, so /100*25 gives roughly millimetres. For
        ' example, 315 becomes 78.75, which rounds to 79 when passed to Size.
        Dim w = prtdoc1.PrinterSettings.DefaultPageSettings.PaperSize.Width / 100 * 25
        Dim H = prtdoc1.PrinterSettings.DefaultPageSettings.PaperSize.Height / 100 * 25


        Dim obj As cls_receipt_settings


        ' The grid must be editing a cls_receipt_settings. Reassigning it and calling Refresh
        ' makes the grid show the new size.
        obj = PropertyGrid1.SelectedObject
        obj.PeperSize = New Size(w, H)
        PropertyGrid1.SelectedObject = obj
        PropertyGrid1.Refresh()

        Me.Text = w & " " & H
    End Sub
End Class
