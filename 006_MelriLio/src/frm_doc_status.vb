''' <summary>
''' Declares the frm_doc_status class, which adds no members of its own here.
''' </summary>
Public Class frm_doc_status

End Class
