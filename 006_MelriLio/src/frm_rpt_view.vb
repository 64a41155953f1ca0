''' <summary>
''' Declares the frm_rpt_view class, which adds no members of its own here.
''' </summary>
Public Class frm_rpt_view

End Class
