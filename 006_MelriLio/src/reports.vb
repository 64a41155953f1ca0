' The generated Crystal report classes the POS uses: each names its layout (.rpt, not rebuilt
' here) and renders through the report stand-in (stubs/CrystalReports).

Public Class receipt
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' The ReportClass base reads these two overridden names to find the receipt layout. The empty
    ''' setter discards any assignment, so an instance cannot change the name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "receipt.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' FullResourceName is ResourceName with the MelriLio. prefix, and every class in this file
    ''' keeps that rule. The two are separate literals, so renaming a layout means editing both
    ''' getters together.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.receipt.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Same shape as receipt but aimed at the _ar layout. Nothing in the two classes links them, so the
''' code that prints a receipt must choose which class to create.
''' </summary>
Public Class receipt_ar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "receipt_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' As in receipt, neither getter is derived from the other, so a typo in just one of them
    ''' leaves the pair pointing at different names.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.receipt_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Has no constructor, so an instance starts with nothing bound, unlike the two kitchen classes.
''' </summary>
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

''' <summary>
''' One of only two classes here with a constructor (the other is rpt_kitchen_ar), so its layout
''' tables get placeholder sources as soon as it is built.
''' </summary>
Public Class rpt_kitchen
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>The layout's tables (the order and its lines), empty until Print_to_kitchen binds each.</summary>
    Public Sub New()
        ' Each placeholder DataTable carries the name of the layout table it backs, order or tran;
        ' a layout table missing from this array gets no placeholder.
        For Each t In {"order", "tran"}
            ' Database.Tables is looked up by name, so these strings must match the layout's table
            ' names exactly.
            Database.Tables(t).SetDataSource(New DataTable(t))
        Next
    End Sub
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

''' <summary>
''' Mirror of rpt_kitchen with the same two placeholder tables. A change to one constructor's table
''' list needs the same change in the other.
''' </summary>
Public Class rpt_kitchen_ar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>The layout's tables (the order and its lines), empty until Print_to_kitchen binds each.</summary>
    Public Sub New()
        For Each t In {"order", "tran"}
            Database.Tables(t).SetDataSource(New DataTable(t))
        Next
    End Sub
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

''' <summary>
''' Like most classes here, it only names its layout and adds no behaviour or bound data of its own.
''' </summary>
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

''' <summary>
''' A layout separate from receipt.rpt and receipt_ar.rpt despite the similar name; the three
''' classes share no code.
''' </summary>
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

''' <summary>
''' The class name, the file name and the prefixed name all share one stem, which every class in
''' this file follows, so the layout name can be read off the class name.
''' </summary>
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

''' <summary>
''' The by_branch, by_city and summary_en variants further down are separate classes, each with its
''' own layout file.
''' </summary>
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

''' <summary>
''' The spelling transfere is part of the resource name and the class name, so it has to be kept as
''' it stands in all three places.
''' </summary>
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

''' <summary>
''' The sibling class with the thermall suffix, just below, uses a different layout file, not a mode
''' of this one.
''' </summary>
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

''' <summary>
''' The double l appears in the class name and in both literals, so all three must change together.
''' </summary>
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

''' <summary>
''' Paired by suffix with rpt_close_store_en just below; the two share no code.
''' </summary>
Public Class rpt_close_store_ar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_close_store_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_close_store_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' A change to this class's layout name leaves the _ar class untouched, and the reverse is also
''' true.
''' </summary>
Public Class rpt_close_store_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_close_store_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_close_store_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_inv_item_recipe_cost below is a distinct layout with its own class, not an option of this
''' one.
''' </summary>
Public Class rpt_inv_item_recipe
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_item_recipe.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_item_recipe.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Like its neighbours, its names are fixed and cannot be set.
''' </summary>
Public Class rpt_inv_item_recipe_cost
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_item_recipe_cost.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_item_recipe_cost.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_inv_item_price_list
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_item_price_list.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_item_price_list.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' No data tables are bound in this class.
''' </summary>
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

''' <summary>
''' The first of several grn layouts in this file; each has its own class and file, and none share
''' code.
''' </summary>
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

''' <summary>
''' No class with the _ar counterpart of this name appears in this file.
''' </summary>
Public Class rpt_canceled_summary_report_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_canceled_summary_report_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_canceled_summary_report_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_cashier_status_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_cashier_status_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_cashier_status_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_closing_xreport, the last class in the file, is the same name without the _ar suffix.
''' </summary>
Public Class rpt_closing_xreport_ar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_closing_xreport_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_closing_xreport_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Separate from rpt_closing_xreport_ar despite sharing most of its name; the _sheet part appears
''' in all three names.
''' </summary>
Public Class rpt_closing_xreport_sheet_ar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_closing_xreport_sheet_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_closing_xreport_sheet_ar.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_customer_statement_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_customer_statement_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_customer_statement_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Differs from rpt_delivery_report_by_city only by the suffix, which appears in the class name and
''' both literals.
''' </summary>
Public Class rpt_delivery_report_by_branch
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_delivery_report_by_branch.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_delivery_report_by_branch.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_delivery_report_by_city
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_delivery_report_by_city.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_delivery_report_by_city.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Unlike rpt_delivery_report and its by_branch and by_city variants, this name carries the _en
''' suffix.
''' </summary>
Public Class rpt_delivery_summary_report_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_delivery_summary_report_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_delivery_summary_report_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_driver_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_driver_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_driver_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Compare rpt_inv_grn_header_by_doc_ref_branch_column_report further down, which has the inv_
''' prefix, a singular column and a _report suffix and loads a different file.
''' </summary>
Public Class rpt_grn_header_by_doc_ref_branch_columns
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_grn_header_by_doc_ref_branch_columns.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_grn_header_by_doc_ref_branch_columns.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_grn_report_by_date
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_grn_report_by_date.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_grn_report_by_date.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_grn_report_by_supplier_vs_grn just below extends this name but points at its own layout.
''' </summary>
Public Class rpt_grn_report_by_supplier
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_grn_report_by_supplier.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_grn_report_by_supplier.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_grn_report_by_supplier_vs_grn
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_grn_report_by_supplier_vs_grn.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_grn_report_by_supplier_vs_grn.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Its name differs from rpt_inv_grn_header_by_doc_ref_report just below only by the branch_column
''' part; copy the literals exactly.
''' </summary>
Public Class rpt_inv_grn_header_by_doc_ref_branch_column_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_grn_header_by_doc_ref_branch_column_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_grn_header_by_doc_ref_branch_column_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_inv_grn_header_by_doc_ref_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_grn_header_by_doc_ref_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_grn_header_by_doc_ref_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Named in parallel with rpt_inv_transfere_per_inventory_report, yet the two share nothing but the
''' naming pattern.
''' </summary>
Public Class rpt_inv_grn_per_inventory_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_grn_per_inventory_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_grn_per_inventory_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' This class and rpt_inv_transfere_header_by_doc_ref_branch_columns just below are two classes
''' with two layouts, so the exact name decides which one is loaded.
''' </summary>
Public Class rpt_inv_transfere_header_by_doc_ref_branch_column_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_transfere_header_by_doc_ref_branch_column_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_transfere_header_by_doc_ref_branch_column_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' The plural columns without a _report suffix matches rpt_grn_header_by_doc_ref_branch_columns,
''' not its inv_ neighbour above.
''' </summary>
Public Class rpt_inv_transfere_header_by_doc_ref_branch_columns
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_transfere_header_by_doc_ref_branch_columns.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_transfere_header_by_doc_ref_branch_columns.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_inv_transfere_per_inventory_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inv_transfere_per_inventory_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inv_transfere_per_inventory_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_inventory_item_status_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_inventory_item_status_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_inventory_item_status_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_load_delivery_customer_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_load_delivery_customer_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_load_delivery_customer_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_load_inv_stock_allocation_report just below is the same name without by_doc_ref, and it
''' loads a separate layout file.
''' </summary>
Public Class rpt_load_inv_stock_allocation_by_doc_ref_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_load_inv_stock_allocation_by_doc_ref_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_load_inv_stock_allocation_by_doc_ref_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_load_inv_stock_allocation_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_load_inv_stock_allocation_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_load_inv_stock_allocation_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_load_pos_delivery_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_load_pos_delivery_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_load_pos_delivery_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_load_pos_job_order_payment_voucher
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_load_pos_job_order_payment_voucher.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_load_pos_job_order_payment_voucher.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_load_purchase_order_alert
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_load_purchase_order_alert.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_load_purchase_order_alert.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Its names follow the same prefix rule as the rest: the stem plus .rpt, and MelriLio. in front
''' for the full name.
''' </summary>
Public Class rpt_modify_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_modify_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_modify_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_new_hr_employee
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_new_hr_employee.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_new_hr_employee.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_order_user_wise_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_order_user_wise_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_order_user_wise_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_payment_summary_single_en and rpt_payment_vs_orders_summary_en, just below, extend this
''' name, and each has its own layout.
''' </summary>
Public Class rpt_payment_summary_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_payment_summary_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_payment_summary_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_payment_summary_single_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_payment_summary_single_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_payment_summary_single_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_payment_vs_orders_summary_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_payment_vs_orders_summary_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_payment_vs_orders_summary_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_pos_staff_food_report_details just below is a separate layout, not an expanded form of this
''' one.
''' </summary>
Public Class rpt_pos_staff_food_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_pos_staff_food_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_pos_staff_food_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_pos_staff_food_report_details
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_pos_staff_food_report_details.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_pos_staff_food_report_details.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' The _summary class below is a different file, so the choice between the two rests entirely with
''' the caller.
''' </summary>
Public Class rpt_purchase_header_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_purchase_header_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_purchase_header_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_purchase_header_report_summary
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_purchase_header_report_summary.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_purchase_header_report_summary.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class



''' <summary>
''' rpt_sales_item_summary and its _timewise variant further down are distinct layouts despite the
''' overlapping names.
''' </summary>
Public Class rpt_sales_by_item
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_sales_by_item.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_sales_by_item.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_sales_order_mode_wise_en further down carries a similar name but its own class and file.
''' </summary>
Public Class rpt_sales_by_order_mode
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_sales_by_order_mode.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_sales_by_order_mode.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Compare rpt_sales_payment_mode_wise_en, which uses payment_mode rather than payment_method and
''' has a separate layout.
''' </summary>
Public Class rpt_sales_by_payment_method
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_sales_by_payment_method.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_sales_by_payment_method.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_sales_item_summary
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_sales_item_summary.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_sales_item_summary.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' The _timewise suffix is part of both literals, so the layout file must carry it too.
''' </summary>
Public Class rpt_sales_item_summary_timewise
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_sales_item_summary_timewise.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_sales_item_summary_timewise.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_sales_order_mode_wise_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_sales_order_mode_wise_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_sales_order_mode_wise_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' rpt_sales_orders just below drops _summary and is a different class.
''' </summary>
Public Class rpt_sales_order_summary
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_sales_order_summary.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_sales_order_summary.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_sales_orders
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_sales_orders.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_sales_orders.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_sales_payment_mode_wise_en
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_sales_payment_mode_wise_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_sales_payment_mode_wise_en.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_closing_day
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_closing_day.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_closing_day.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

Public Class rpt_auto_sales_report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_auto_sales_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_auto_sales_report.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' The name without the _ar suffix, counterpart by name to rpt_closing_xreport_ar. It keeps the
''' same fixed, unsettable pair of names as every class before it.
''' </summary>
Public Class rpt_closing_xreport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_closing_xreport.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_closing_xreport.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
