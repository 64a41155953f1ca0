' Closes on Button5, or on OK opens frm_redeclare_closing_drawer as a modal dialog.
Imports System.Data.SqlClient
Public Class frm_re_declare_drawer
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
    Private Sub btn_ok_Click(sender As System.Object, e As System.EventArgs) Handles btn_ok.Click
        Dim rdc As New frm_redeclare_closing_drawer
        rdc.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes.
        rdc.Dispose()

    End Sub
End Class
