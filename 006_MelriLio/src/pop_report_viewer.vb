''' <summary>
''' RDLC preview window: frm_pos_modifires_report fills ReportViewer1's local report and shows it.
''' </summary>
Public Class pop_report_viewer
End Class
