''' <summary>
''' A class which provides the Cachedrpt_closing_xreport_ar report in a Cached format
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class Cachedrpt_closing_xreport_ar
    Inherits ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    ''' <summary>
    ''' The request is ignored and Nothing is returned every time, so no customized cache key is
    ''' given; a subclass may override this to derive one from the request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds a fresh rpt_closing_xreport_ar on every call rather than returning a stored instance.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As rpt_closing_xreport_ar = New rpt_closing_xreport_ar()
        ' Copies this component's Site onto the new report, which is Nothing whenever the
        ' component has not been sited.
        rpt.Site = Me.Site
        Return rpt
    End Function
    ''' <summary>
    ''' Holds the IsCacheable value; its initial True means the report is reported as cacheable
    ''' until a caller sets False.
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
    ''' Stays False until ShareDBLogonInfo is set; the setter accepts either value unchecked.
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
    ''' Initialized from the library constant DEFAULT_TIMEOUT; no range check is applied when
    ''' CacheTimeOut is assigned.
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
