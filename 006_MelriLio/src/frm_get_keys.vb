''' <summary>Captures a shortcut key: the key pressed is shown in Label2, which the terminal master reads on OK.</summary>
Public Class frm_get_keys
    Private Sub frm_get_keys_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Label2.Text = e.KeyData.ToString
        e.Handled = True
    End Sub
End Class
