' Lets a Crystal Reports cache hold the rpt_delivery_report_by_city report. The ICachedReport
' members report that it may be cached, that it never shares database logon info, and that it
' expires after the shared default timeout. CreateReport builds a fresh report whenever the cache
' asks for one. Every setter discards its value, so callers cannot change these settings.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Runtime.Serialization
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Security.Permissions


<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_delivery_report_by_city
    Inherits Component
    Implements ICachedReport

    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do not do anything
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' always return false
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
            ' do not do anything
        End Set
    End Property

    ''' <summary>
    ''' Copies this component's Site onto the new report, so the report sits in the same container
    ''' as its wrapper.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As rpt_delivery_report_by_city = New rpt_delivery_report_by_city
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returns Nothing for every request, so no request-specific part is added to the cache key.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
