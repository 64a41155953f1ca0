''' <summary>Strict transfer and table size (width NumericUpDown1, height NumericUpDown2, applied when CheckBox1 is checked) for every table of a section.</summary>
Public Class frm_apply_to_all_tables
End Class
