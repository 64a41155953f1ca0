''' <summary>
''' Wait form whose load event pumps pending window messages once; Button4 ends the whole
''' application at once.
''' </summary>
Public Class frm_wait_connection

    Private Sub frm_wait_connection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Application.DoEvents()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        End
    End Sub
End Class
