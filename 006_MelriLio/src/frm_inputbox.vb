''' <summary>Asks for one line of text (TextBox1); OK gives it back to the caller (the mail settings' receivers).</summary>
Public Class frm_inputbox
End Class
