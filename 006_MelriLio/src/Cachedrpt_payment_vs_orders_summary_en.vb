' Lets the Crystal Reports caching engine cache the payment-versus-orders summary report through
' ICachedReport. The property values are fixed, and CreateReport returns a new, sited document on
' each call.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_payment_vs_orders_summary_en
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Caching stays enabled whatever is assigned, because the setter below stores nothing.
            Return True
        End Get
        Set(value As Boolean)

        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(value As Boolean)

        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' The expiry comes from the shared DEFAULT_TIMEOUT rather than from any value set on
            ' this instance.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(value As TimeSpan)

        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rptDoc As ReportDocument = Nothing
        ' A new instance is created on every call, so no document is held or reused by this
        ' wrapper.
        rptDoc = New rpt_payment_vs_orders_summary_en()
        ' Copying the Site links the document to the same container as this component, or leaves
        ' it unsited if Site is Nothing.
        rptDoc.Site = Me.Site
        Return rptDoc
    End Function

    Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
