''' <summary>Asks for the item note (txt_comment): the order-comment dialog under its own title.</summary>
Public Class frm_job_order_tran_comment
    Inherits frm_job_order_comment

    Public Sub New()
        Me.Name = "frm_job_order_tran_comment"
        Me.Text = "Item Note"
    End Sub
End Class
