''' <summary>
''' Modeless "please wait" box shown while the POS loads, submits or prints; Label1 says what is
''' going on.
''' </summary>
Public Class frm_pleasewait
    Private Sub Label1_TextChanged(sender As Object, e As EventArgs) Handles Label1.TextChanged
        ' The box may sit on a busy UI thread: paint the new text at once.
        Label1.Refresh()
    End Sub
End Class
