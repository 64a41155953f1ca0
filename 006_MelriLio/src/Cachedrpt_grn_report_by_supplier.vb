Option Strict Off
Option Explicit On

''' <summary>
''' Cached report source for rpt_grn_report_by_supplier. Each CreateReport call builds a new report
''' instance.
''' </summary>
<Global.System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_grn_report_by_supplier
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As rpt_grn_report_by_supplier
        rpt = New rpt_grn_report_by_supplier
        ' The report gets this component's Site so both sit in the same container.
        rpt.Site = Site
        CreateReport = rpt
        rpt = Nothing
    End Function

    ''' <summary>
    ''' Returning Nothing asks for no custom key, so the report keeps the default key described
    ''' below.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The default cache key is the ToString value of RequestContext.  The 
        ' ToString method of RequestContext returns a string that uniquely 
        ' identifies a report and it's parameter fields and other report execution
        ' options.  Usually, the ToString method of RequestContext creates too 
        ' granular of a cache key since for most reports, you would look at the
        ' data as being the same regardless of the sort order of the data.  In
        ' situations where the sort order does not effect the cached data, you
        ' can customize the cache key to ignore factors that are mostly
        ' presentation related.  For example, depending on the data, sort order,
        ' and grouping often do not effect the actual data selected for the report
        ' and therefore could effect the cache key.  You may also ignore parameter
        ' fields that only effect formatting.  

        Return Nothing
    End Function

    ''' <summary>
    ''' Always cacheable; values assigned to this property are discarded.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Always False, so database logon info is not shared; the setter ignores its value.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Fixed at the library's default timeout; assignments have no effect.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)

        End Set
    End Property

End Class
