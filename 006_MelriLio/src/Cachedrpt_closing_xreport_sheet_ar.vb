''' <summary>
''' A class which provides the Cachedrpt_closing_xreport_sheet_ar report in a Cached format
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class Cachedrpt_closing_xreport_sheet_ar
    Inherits ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    ''' <summary>
    ''' No customized cache key is produced: Nothing comes back for any request, whose contents are
    ''' not examined; an override can supply a key built from the request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
    ''' <summary>
    ''' Every call creates a separate rpt_closing_xreport_sheet_ar, so two callers never receive the
    ''' same document object.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As rpt_closing_xreport_sheet_ar = New rpt_closing_xreport_sheet_ar()
        ' Passes the component's Site to the report; if the component is unsited, the report's
        ' Site ends up Nothing as well.
        rpt.Site = Me.Site
        Return rpt
    End Function
    ''' <summary>
    ''' Backs IsCacheable; it begins True and keeps whatever value the setter is given.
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
    ''' Begins False, so ShareDBLogonInfo reads False until a caller assigns True.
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
    ''' Defaults to DEFAULT_TIMEOUT from the library; the setter stores any TimeSpan, including
    ''' zero, without validation.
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
