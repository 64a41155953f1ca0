Public Class usr_caller_id

    Private _Customer_ID As String
    Public Property Customer_ID() As String
        Get
            Return _Customer_ID
        End Get
        Set(ByVal value As String)
            _Customer_ID = value
        End Set
    End Property

    Private _address_id As String
    Public Property address_id() As String
        Get
            Return _address_id
        End Get
        Set(ByVal value As String)
            _address_id = value
        End Set
    End Property


    ''' <summary>
    ''' Accept and Favorit carry the number shown in lbl_no, which is empty when the number was too
    ''' short.
    ''' </summary>
    Public Event Accept(ByVal e As String)
    Public Event Favorit(ByVal e As String)

    Public Event History()


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The strip hides itself before raising Favorit, so handlers already see it hidden.
        Me.Visible = False
        RaiseEvent Favorit(lbl_no.Text)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        RaiseEvent History()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        RaiseEvent Accept(lbl_no.Text)
    End Sub

    Private Sub lbl_no_Click(sender As Object, e As EventArgs) Handles lbl_no.Click

    End Sub

    Private Sub lbl_no_TextChanged(sender As Object, e As EventArgs) Handles lbl_no.TextChanged
        ' Numbers shorter than 8 characters are blanked, including the designer's "...."
        ' placeholder.
        If lbl_no.Text.Length < 8 Then lbl_no.Text = ""
    End Sub
End Class
