''' <summary>
''' A class which provides the Cachedrpt_customer_statement_en report in a Cached format
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class Cachedrpt_customer_statement_en
    Inherits ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    ''' <summary>
    ''' Gives back Nothing whatever the request holds, so no customized cache key is supplied; the
    ''' request goes unused unless an override reads it.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
    ''' <summary>
    ''' Creates a brand-new rpt_customer_statement_en each time, so no document instance is shared
    ''' between calls.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As rpt_customer_statement_en = New rpt_customer_statement_en()
        ' The report takes on this component's Site, which is Nothing when the component sits in
        ' no container.
        rpt.Site = Me.Site
        Return rpt
    End Function
    ''' <summary>
    ''' Field behind IsCacheable; it defaults to True and the setter writes any value straight
    ''' through.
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
    ''' Defaults to False, so ShareDBLogonInfo stays False until a caller sets it.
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
    ''' Starts as the library's DEFAULT_TIMEOUT; CacheTimeOut stores any assigned TimeSpan
    ''' unchanged, with no bounds check.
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
