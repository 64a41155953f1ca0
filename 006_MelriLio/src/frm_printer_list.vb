' Lists the installed printers and returns OK only once one is selected, so callers can read
' ListBox1.SelectedItem.
Imports System.Drawing.Printing

Public Class frm_printer_list

    Private Sub frm_printer_list_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each PrinterName As Object In PrinterSettings.InstalledPrinters
            ListBox1.Items.Add(PrinterName)
        Next

    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' With nothing selected the click does nothing and the dialog stays open.
        If Not IsNothing(ListBox1.SelectedItem) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
