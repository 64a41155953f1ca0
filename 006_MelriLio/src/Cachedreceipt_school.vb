''' <summary>
''' A class which provides the Cachedreceipt_school report in a Cached format
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class Cachedreceipt_school
    Inherits ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    ''' <summary>
    ''' Returns Nothing for every request, so no customized cache key is supplied and the request
    ''' argument is never read; an override can build a key from it.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
    ''' <summary>
    ''' Each call constructs a new receipt_school, so every caller gets its own document instead of
    ''' a shared one.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As receipt_school = New receipt_school()
        ' Hands this component's Site on to the report; an unsited component leaves the report's
        ' Site as Nothing too.
        rpt.Site = Me.Site
        Return rpt
    End Function
    ''' <summary>
    ''' Backing field for IsCacheable; it starts True and its setter stores any value without
    ''' checks.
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
    ''' Starts False, so ShareDBLogonInfo reports False until a caller sets it.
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
    ''' Starts at the library's DEFAULT_TIMEOUT; the setter keeps any TimeSpan exactly as given.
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
