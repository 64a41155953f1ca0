''' <summary>Finds a stock transfer document: the finder of inv_transfere_header documents.</summary>
Public Class frm_find_transfere_doc
    Inherits frm_find_purchase_request
End Class
