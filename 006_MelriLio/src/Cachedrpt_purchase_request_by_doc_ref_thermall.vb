''' <summary>
''' Exposes rpt_purchase_request_by_doc_ref_thermall to a Crystal Reports cache through
''' ICachedReport. The cache reads the caching flag, the logon-sharing flag and the timeout from the
''' properties, then calls CreateReport to get a new document. Each getter returns a constant and
''' each setter ignores its value, so callers cannot change these settings at run time.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_purchase_request_by_doc_ref_thermall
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
      ' Database logon details are never shared, because the getter is hardcoded to False.
      Return False
    End Get
    Set(ByVal value As Boolean)

    End Set
  End Property

  Public Overridable Property CacheTimeOut() As System.TimeSpan _
      Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
    Get
      ' The timeout is the library's DEFAULT_TIMEOUT, and assigning another TimeSpan leaves it
      ' unchanged.
      Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
    End Get
    Set(ByVal value As TimeSpan)

    End Set
  End Property

  Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument _
    Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim rptDoc As rpt_purchase_request_by_doc_ref_thermall

    rptDoc = New rpt_purchase_request_by_doc_ref_thermall
    ' A new report is built on every call and given this component's Site before it is returned.
    rptDoc.site = Me.Site
    Return rptDoc
  End Function

  Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String _
      Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
    ' The request argument is not read, so every request gets the same customised key, Nothing.
    'The key is default to null, if you don't want to use the ReportName+ParameterFields as the key
    Return Nothing
  End Function

End Class
