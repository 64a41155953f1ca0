''' <summary>
''' Shows a form that disposes itself when clicked or when Timer1 ticks; Load routes child controls'
''' clicks to the same handler.
''' </summary>
Public Class frm_payment_balance
    Private Sub frm_payment_balance_Click(sender As Object, e As EventArgs) Handles Me.Click
        Me.Dispose()
    End Sub

    Private Sub frm_payment_balance_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only direct children are wired, so controls nested inside containers don't close the
        ' form.
        For Each ctl In Me.Controls
            AddHandler DirectCast(ctl, Control).Click, AddressOf frm_payment_balance_Click
        Next
    End Sub

    Private Sub frm_payment_balance_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Me.Dispose()
    End Sub

End Class
