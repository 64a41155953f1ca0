''' <summary>
''' Last page, shown after the program files are in place. Finish (or closing it) ends the wizard.
''' </summary>
Public Class frm_finish
    Private Sub btn_finish_Click(sender As Object, e As EventArgs) Handles btn_finish.Click
        Me.Close()
    End Sub

    Private Sub frm_finish_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Form1.Close()
    End Sub
End Class
