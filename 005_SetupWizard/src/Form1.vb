''' <summary>
''' The wizard's main form. It stays hidden and opens the first page; a page ends the wizard by
''' closing it, because the application shuts down when the main form closes.
''' </summary>
Public Class Form1
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Hide()
        frmwelcome.Show()
    End Sub
End Class
