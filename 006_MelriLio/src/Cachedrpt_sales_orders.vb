''' <summary>
''' A class which provides the Cachedrpt_sales_orders report in a Cached format
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class Cachedrpt_sales_orders
    Inherits ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    ''' <summary>
    ''' For any request this returns Nothing, so no customized cache key is supplied and the request
    ''' parameter is unused; an override can compute a key from it.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
    ''' <summary>
    ''' Instantiates a new rpt_sales_orders on each call, so each caller works with a document of
    ''' its own.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As rpt_sales_orders = New rpt_sales_orders()
        ' Carries this component's Site over to the report; with no Site set, the report's Site is
        ' Nothing.
        rpt.Site = Me.Site
        Return rpt
    End Function
    ''' <summary>
    ''' Backing field for IsCacheable, initialized True; the setter records any value without
    ''' checking it.
    ''' </summary>
    Private isCacheable_Renamed As Boolean = True
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return Me.isCacheable_Renamed
        End Get
        Set(ByVal value As Boolean)
            Me.isCacheable_Renamed = value
        End Set
    End Property
    ''' <summary>
    ''' Initialized False, so ShareDBLogonInfo reports False until it is explicitly set.
    ''' </summary>
    Private shareDBLogonInfo_Renamed As Boolean = False
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return shareDBLogonInfo_Renamed
        End Get
        Set(ByVal value As Boolean)
            shareDBLogonInfo_Renamed = value
        End Set
    End Property
    ''' <summary>
    ''' Seeded with the library's DEFAULT_TIMEOUT; CacheTimeOut keeps any TimeSpan assigned to it,
    ''' with no validation.
    ''' </summary>
    Private cacheTimeOut_Renamed As TimeSpan = CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return cacheTimeOut_Renamed
        End Get
        Set(ByVal value As TimeSpan)
            cacheTimeOut_Renamed = value
        End Set
    End Property
End Class
