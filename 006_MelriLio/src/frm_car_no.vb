''' <summary>
''' Modal dialog that closes with OK when the MyKeys1 OK button fires or Enter is pressed on the
''' form or TextBox1, and with Cancel from its close button.
''' </summary>
Public Class frm_car_no

    Private Sub MyKeys1_CloseButton(ByVal frm As System.Windows.Forms.Form) Handles MyKeys1.CloseButton
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub MyKeys1_OkButton(ByVal frm As System.Windows.Forms.Form) Handles MyKeys1.OkButton
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frm_car_no_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown, TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            MyKeys1_OkButton(Me)
        End If
    End Sub

End Class
