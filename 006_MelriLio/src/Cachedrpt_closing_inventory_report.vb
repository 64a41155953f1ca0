Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

''' <summary>
''' Wraps rpt_closing_inventory_report so Crystal can cache its instances. Each property below
''' returns a fixed value and ignores any value set.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedrpt_closing_inventory_report
    Inherits Component
    Implements ICachedReport

#Region " PROPERTIES "
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Each report instance keeps its own database logon rather than sharing one.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Cached copies expire after the library's default timeout, not a per-report value.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
#End Region

    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rptDoc As rpt_closing_inventory_report

        rptDoc = New rpt_closing_inventory_report
        ' Passing Site places the new report in the same container as this component.
        rptDoc.Site = Site

        Return rptDoc

    End Function

    ''' <summary>
    ''' Nothing is returned, so no per-criteria key is built and cached copies are not split by
    ''' parameter value.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The key that is returned by this function is used to look up the report in the 
        ' server cache.  If you want to cache (store) multiple copies of the report
        ' based on different critieria, generate a string based on the report critieria,
        ' populate a shared variable with the string, and return the string from this 
        ' function.  One common technique is to use a parameter field as the key.  For
        ' example, a sales report may allow the user to select a range of regions using 
        ' a parameter field named @Region.  To cache a separate copy of the report for 
        ' for each region, assign the Value property of @Region to the shared variable 
        ' in ReportSource_BeforeLoadReport and return the Value property from this 
        ' function.  The server uses the return value from this function to look for a 
        ' cache of the report that matches the user-defined criteria.  If it finds a match, 
        ' it returns the cached report; otherwise, it generates a new report.

        Return Nothing

    End Function

End Class
