''' <summary>
''' Modal dialog: the post and open buttons store a one-letter code in Status and close with OK,
''' while cancel closes without setting it, so callers should read Status only after an OK result.
''' </summary>
Public Class frm_docstatus
    Private _Status As String
    Public Property Status() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            _Status = value
        End Set
    End Property

    ''' <summary>
    ''' Status keeps its previous value here, which is Nothing if it was never set.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_post.Click
        Status = "p"
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_open.Click
        Status = "o"
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
