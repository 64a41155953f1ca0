' Three components wrap Crystal Reports report classes for the engine's cached-report interface:
' each builds a fresh report document when asked and reports fixed caching settings. The classes
' differ only in the report type they create. Every property getter returns a constant and every
' setter discards its value, so assigning these properties never changes caching behaviour.
' Because all members are Overridable, a subclass can change a setting by overriding the member.
Option Explicit On
Option Strict On
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_sales_payment_mode_wise_en
    Inherits System.ComponentModel.Component
Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument _
        Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        ' A new report object is created on each call, so callers of CreateReport never share one
        ' document instance.
        Dim oReportDoc As New rpt_sales_payment_mode_wise_en
        ' Copying this component's Site gives the report the same container services as this
        ' component; if the component is not sited, the report's Site is Nothing too.
        oReportDoc.Site = Me.Site

        Return oReportDoc
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) _
        As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request argument is never inspected, and every call returns Nothing, so no cache key
        ' is built from the request context.
        Return Nothing
    End Function

    Public Overridable Property IsCacheable() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Always True; an assignment to this property is dropped by the empty setter.
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Always False; assigning True has no effect because the setter ignores Value.
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan _
        Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The library's default timeout constant is returned unchanged, and a TimeSpan
            ' assigned to this property is ignored.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
        End Set
    End Property

End Class
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_sales_order_mode_wise_en
    Inherits System.ComponentModel.Component
Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument _
        Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        ' Same pattern as the payment-mode wrapper above, but a new rpt_sales_order_mode_wise_en
        ' document is created on every call.
        Dim oReportDoc As New rpt_sales_order_mode_wise_en
        oReportDoc.Site = Me.Site

        Return oReportDoc
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) _
        As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' As in the other wrappers, every request yields Nothing rather than a custom key.
        Return Nothing
    End Function

    Public Overridable Property IsCacheable() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan _
        Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Fixed at the library default, matching the other two wrappers.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
        End Set
    End Property

End Class
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_order_user_wise_en
    Inherits System.ComponentModel.Component
Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument _
        Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        ' Each call creates a new rpt_order_user_wise_en document.
        Dim oReportDoc As New rpt_order_user_wise_en
        ' The Site is passed on exactly as in the other two wrappers.
        oReportDoc.Site = Me.Site

        Return oReportDoc
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) _
        As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request is ignored here as well, and Nothing is returned for every call.
        Return Nothing
    End Function

    Public Overridable Property IsCacheable() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean _
        Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan _
        Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The timeout cannot be changed through this property, since the setter below discards
            ' the assigned value.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
        End Set
    End Property

End Class
