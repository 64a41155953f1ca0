' The generated Crystal report classes the POS uses: each names its layout (.rpt, not rebuilt
' here) and renders through the report stand-in (stubs/CrystalReports).

Public Class receipt
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "receipt.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.receipt.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class receipt_ar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "receipt_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.receipt_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_bill_sticker
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_bill_sticker.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_bill_sticker.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_kitchen
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_kitchen.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_kitchen.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_kitchen_ar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_kitchen_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_kitchen_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_closing_inventory_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_closing_inventory_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_closing_inventory_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_credit_customer_receipt
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_credit_customer_receipt.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_credit_customer_receipt.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_load_item_current_stock_details
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_load_item_current_stock_details.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_load_item_current_stock_details.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_delivery_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_delivery_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_delivery_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_inv_transfere_header_by_doc_ref_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_transfere_header_by_doc_ref_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_transfere_header_by_doc_ref_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_purchase_request_by_doc_ref_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_purchase_request_by_doc_ref_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_purchase_request_by_doc_ref_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_purchase_request_by_doc_ref_thermall
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_purchase_request_by_doc_ref_thermall.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_purchase_request_by_doc_ref_thermall.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_open_drawer
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_open_drawer.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_open_drawer.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_purchase_grn_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_purchase_grn_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_purchase_grn_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
