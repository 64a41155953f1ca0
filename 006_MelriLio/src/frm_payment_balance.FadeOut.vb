Partial Class frm_payment_balance
    ''' <summary>
    ''' Shows the balance box on the calling (background) thread, with its own message loop, until
    ''' Timer1 or a click disposes it.
    ''' </summary>
    Public Sub FadeOut()
        Try
            Timer1.Enabled = True
            Application.Run(Me)
        Catch ex As Exception
        End Try
    End Sub
End Class
