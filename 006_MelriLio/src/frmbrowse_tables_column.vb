''' <summary>
''' Shows the column list that frm_convert_tables hands it in DataGridView1.
''' </summary>
Public Class frmbrowse_tables_column
End Class
