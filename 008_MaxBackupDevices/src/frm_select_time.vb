''' <summary>
''' Picks one backup time. DateTimePicker1.Text is "HH:mm", the stamp the service matches each minute.
''' </summary>
Public Class frm_select_time
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
