''' <summary>About box: product, version and the licence days left.</summary>
Public Class frm_about_us
    ''' <summary>
    ''' Fills the labels from the application's product name and version, and from Remaining_License
    ''' read through IsNull with "0" as the fallback argument.
    ''' </summary>
    Private Sub frm_about_us_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Application.ProductName
        Label2.Text = "Version " & Application.ProductVersion
        Label3.Text = "Licence remaining days: " & IsNull(Remaining_License, "0")
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub
End Class
