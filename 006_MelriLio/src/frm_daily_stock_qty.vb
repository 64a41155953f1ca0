''' <summary>
''' Collects a quantity in TextBox1 and closes the dialog with OK only when the entry is numeric and
''' not negative. Enter and the OK button apply the same check, while Escape and the close button
''' cancel.
''' </summary>
Public Class frm_daily_stock_qty

    Private Sub MyKeys1_CloseButton(frm As Form) Handles MyKeys1.CloseButton
        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub frm_car_no_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown, Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If IsNumeric(IsNull(TextBox1.Text, 0)) Then
                    ' A negative entry such as -3 leaves the dialog open without showing any
                    ' message.
                    If CDec(IsNull(TextBox1.Text, 0)) >= 0 Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    End If
                Else
                    MsgBox("Please, enter numeric values !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End If
            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select

    End Sub

    Private Sub MyKeys1_OkButton(frm As Form) Handles MyKeys1.OkButton
        If IsNumeric(IsNull(TextBox1.Text, 0)) Then
            ' This is the same check as on Enter, so a change to one must be made to the other.
            If CDec(IsNull(TextBox1.Text, 0)) >= 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            MsgBox("Please, enter numeric values !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End If
    End Sub

End Class
