''' <summary>
''' Implements ICachedReport so that a Crystal Reports cache can build and reuse
''' rpt_purchase_header_report documents. The getters return fixed values and the setters drop
''' whatever is assigned. CreateReport is the only member that makes an object: it returns a new
''' report each time it is called.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_purchase_header_report
  Inherits System.ComponentModel.Component
  Implements CrystalDecisions.ReportSource.ICachedReport

  Public Overridable Property IsCacheable() As Boolean _
      Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      Return True
    End Get
    Set(ByVal value As Boolean)

    End Set
  End Property

  Public Overridable Property ShareDBLogonInfo() As Boolean _
    Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
      ' This always reads False, so the cache is never told to share database logon details
      ' between cached copies.
      Return False
    End Get
    Set(ByVal value As Boolean)

    End Set
  End Property

  Public Overridable Property CacheTimeOut() As System.TimeSpan _
      Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
      Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal value As TimeSpan)

    End Set
  End Property

  Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument _
    Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim rptDoc As rpt_purchase_header_report

    rptDoc = New rpt_purchase_header_report
    ' The component's Site is copied to the new report before it is returned, so both sit in the
    ' same container.
    rptDoc.site = Me.Site
    Return rptDoc
  End Function

  Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String _
      Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    'The key is default to null, if you don't want to use the ReportName+ParameterFields as the key
    Return Nothing
  End Function

End Class
