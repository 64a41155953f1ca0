''' <summary>The reason of a return (txt_reason).</summary>
Public Class frm_return_reason
End Class
