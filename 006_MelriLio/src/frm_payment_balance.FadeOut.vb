Partial Class frm_payment_balance
    ''' <summary>
    ''' Shows the balance box, without waiting, on the calling (UI) thread, until Timer1 or a click
    ''' disposes it.
    ''' </summary>
    Public Sub FadeOut()
        Try
            Timer1.Enabled = True
            Show()
        Catch ex As Exception
        End Try
    End Sub
End Class
