''' <summary>
''' Supplies a cacheable Crystal Reports source that builds rpt_modify_report. A caller gets a
''' ReportDocument through CreateReport. The other members return fixed caching settings: always
''' cacheable, no shared database logon, the library's default timeout and no custom cache key.
''' Every setter discards its value, so only a subclass overriding these Overridable members can
''' change them.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_modify_report
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

#Region "ICachedReport implementation"
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The request argument is never read, and every request gets Nothing as its customized
        ' key.
        Return Nothing
    End Function

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As rpt_modify_report = New rpt_modify_report()
        ' Each call creates a new report, and copying this component's Site gives that report the
        ' same container and services.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            'this object is always cacheable,so setting is disabled.
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            'this property is always set to False. Setting is disabled
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The length of the timeout is whatever the library constant holds, and no value can
            ' replace it here.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            'Setting cache timeout is disabled.
        End Set
    End Property
#End Region
End Class
