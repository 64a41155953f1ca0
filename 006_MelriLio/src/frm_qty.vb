''' <summary>
''' Asks for a numeric value in TextBox1. MyKeys1's OK button or the Enter key closes it with OK
''' only when the text is numeric, and the close button closes it with Cancel.
''' </summary>
Public Class frm_qty
    Private Sub MyKeys1_CloseButton(frm As Form) Handles MyKeys1.CloseButton
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub MyKeys1_OkButton(frm As Form) Handles MyKeys1.OkButton
        If IsNumeric(TextBox1.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MsgBox("Please,enter numeric value", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End If
    End Sub

    Private Sub frm_qty_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown, TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Call MyKeys1_OkButton(Me)
        End If
    End Sub
End Class
