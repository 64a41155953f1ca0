''' <summary>
''' Supplies a Crystal Reports cache with rpt_load_purchase_order_alert documents through the
''' ICachedReport contract. The cache reads its settings from the three properties, calls
''' CreateReport for a fresh document and asks GetCustomizedCacheKey for a key. Every property
''' returns a constant, so values assigned through the setters are discarded.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_load_purchase_order_alert
  Inherits System.ComponentModel.Component
  Implements CrystalDecisions.ReportSource.ICachedReport

  Public Overridable Property IsCacheable() As Boolean _
      Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
    Get
      ' Caching stays on whatever is assigned, because the setter ignores its value.
      Return True
    End Get
    Set(ByVal value As Boolean)

    End Set
  End Property

  Public Overridable Property ShareDBLogonInfo() As Boolean _
    Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
    Get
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
    Dim rptDoc As rpt_load_purchase_order_alert

    rptDoc = New rpt_load_purchase_order_alert
    ' The new report gets this component's Site, so it shares the hosting container's context.
    rptDoc.site = Me.Site
    Return rptDoc
  End Function

  Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String _
      Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    'The key is default to null, if you don't want to use the ReportName+ParameterFields as the key
    Return Nothing
  End Function

End Class
