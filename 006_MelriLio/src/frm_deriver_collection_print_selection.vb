''' <summary>
''' Two-button dialog whose buttons only set DialogResult, Button2 giving OK and Button1 giving No,
''' which closes the form when shown with ShowDialog.
''' </summary>
Public Class frm_deriver_collection_print_selection

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DialogResult = Windows.Forms.DialogResult.No
    End Sub
End Class
