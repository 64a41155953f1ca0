''' <summary>Edits a cls_pos_function (colours, font, image) in PropertyGrid1; OK keeps the edit (terminal master's function buttons).</summary>
Public Class frm_pos_function_properties
End Class
