' Five Crystal Reports cache wrappers: each component creates one specific report document on
' request and tells the cache manager how to treat it. They share no state with one another; each
' class only differs in the report type its CreateReport instantiates. The cache manager reads the
' properties to decide caching, calls GetCustomizedCacheKey for the key, and calls CreateReport
' when it needs a fresh document. All configuration is fixed in the getters, and every setter
' throws, so behaviour can only be changed by editing the code.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' ToolboxBitmapAttribute with a type looks up the "report.bmp" resource in the assembly that
''' defines ExportOptions.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedrpt_load_pos_job_order_payment_voucher
    Inherits System.ComponentModel.Component
    Implements ICachedReport

''' <summary>
''' A parameterless constructor is needed so the component can be created by the designer or the
''' cache manager without arguments.
''' </summary>
Sub New()
        MyBase.New()
    End Sub

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        '
        ' The default is to let Cache Manager to create the key
        ' Add your own key logic here if you don't like the default
        '
                Return Nothing
    End Function

    ''' <summary>
    ''' Builds a new report instance on each call; the cache manager decides whether that instance
    ''' is reused.
    ''' </summary>
    Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim oRpt As rpt_load_pos_job_order_payment_voucher

                ' The concrete report class is the only part that differs between the five
                ' wrappers, and it must derive from ReportDocument to satisfy the return type.
                oRpt = New rpt_load_pos_job_order_payment_voucher
                
        ' Passes this component's Site to the report so both sit in the same container context; if
        ' the component is unsited, the report's Site is Nothing.
        oRpt.Site = Site
        Return oRpt

    End Function

    ''' <summary>
    ''' Always True, so the cache manager may keep and reuse documents of this report.
    ''' </summary>
    Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Any assignment, including one from a property grid, raises NotSupportedException; to
            ' change caching, edit the getter.
            Throw New NotSupportedException
        End Set
    End Property

    ''' <summary>
    ''' Fixed at False for every instance of this wrapper.
    ''' </summary>
    Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            Throw New NotSupportedException
        End Set
    End Property

    ''' <summary>
    ''' The timeout comes from the shared constant, so changing it there affects all five wrappers
    ''' at once.
    ''' </summary>
    Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Like the other setters, this rejects every value rather than storing it.
            Throw New NotSupportedException
        End Set
    End Property

End Class

''' <summary>
''' Same pattern as the class above, producing rpt_open_drawer documents instead.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedrpt_open_drawer
    Inherits System.ComponentModel.Component
    Implements ICachedReport

    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The request argument is ignored, so the key never depends on anything this class adds.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        '
        ' The default is to let Cache Manager to create the key
        ' Add your own key logic here if you don't like the default
        '
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a fresh rpt_open_drawer on every call, typed as ReportDocument for the interface.
    ''' </summary>
    Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim oRpt As rpt_open_drawer

        oRpt = New rpt_open_drawer

        ' The report gets the wrapper's Site before it leaves this method, so callers see it
        ' already sited.
        oRpt.Site = Site
        Return oRpt

    End Function

    Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            Throw New NotSupportedException
        End Set
    End Property

    ''' <summary>
    ''' False here too; there is no field behind it, so the value cannot vary per instance.
    ''' </summary>
    Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            Throw New NotSupportedException
        End Set
    End Property

    Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Throws for every value, so the timeout stays at the shared constant.
            Throw New NotSupportedException
        End Set
    End Property

End Class

''' <summary>
''' Wrapper for rpt_sales_by_item, identical in behaviour to the classes above.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedrpt_sales_by_item
    Inherits System.ComponentModel.Component
    Implements ICachedReport

    Sub New()
        MyBase.New()
    End Sub

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        '
        ' The default is to let Cache Manager to create the key
        ' Add your own key logic here if you don't like the default
        '
        Return Nothing
    End Function

    ''' <summary>
    ''' Only the instantiated report type distinguishes this method from its siblings.
    ''' </summary>
    Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim oRpt As rpt_sales_by_item

        oRpt = New rpt_sales_by_item

        oRpt.Site = Site
        Return oRpt

    End Function

    ''' <summary>
    ''' Caching is enabled unconditionally for this report.
    ''' </summary>
    Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            Throw New NotSupportedException
        End Set
    End Property

    Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Rejects every assignment, keeping logon sharing off.
            Throw New NotSupportedException
        End Set
    End Property

    Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            Throw New NotSupportedException
        End Set
    End Property

End Class

''' <summary>
''' Wrapper for rpt_sales_by_payment_method, following the same fixed configuration.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedrpt_sales_by_payment_method
    Inherits System.ComponentModel.Component
    Implements ICachedReport

    Sub New()
        MyBase.New()
    End Sub

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        '
        ' The default is to let Cache Manager to create the key
        ' Add your own key logic here if you don't like the default
        '
        Return Nothing
    End Function

    ''' <summary>
    ''' Creates a new rpt_sales_by_payment_method each time it is called and never returns a stored
    ''' one.
    ''' </summary>
    Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim oRpt As rpt_sales_by_payment_method

        oRpt = New rpt_sales_by_payment_method

        oRpt.Site = Site
        Return oRpt

    End Function

    Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Returning True lets the cache manager keep this document between requests.
            Return True
        End Get
        Set(ByVal value As Boolean)
            Throw New NotSupportedException
        End Set
    End Property

    Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            Throw New NotSupportedException
        End Set
    End Property

    Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            Throw New NotSupportedException
        End Set
    End Property

End Class

''' <summary>
''' Wrapper for rpt_sales_item_summary, the last of the five with the same structure.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedrpt_sales_item_summary
    Inherits System.ComponentModel.Component
    Implements ICachedReport

    Sub New()
        MyBase.New()
    End Sub

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        '
        ' The default is to let Cache Manager to create the key
        ' Add your own key logic here if you don't like the default
        '
        Return Nothing
    End Function

    ''' <summary>
    ''' Creates the summary report; a caller that needs the concrete type must cast the returned
    ''' ReportDocument.
    ''' </summary>
    Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim oRpt As rpt_sales_item_summary

        oRpt = New rpt_sales_item_summary

        ' Sited the same way as every other report created in this file.
        oRpt.Site = Site
        Return oRpt

    End Function

    Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            Throw New NotSupportedException
        End Set
    End Property

    Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            Throw New NotSupportedException
        End Set
    End Property

    ''' <summary>
    ''' Same shared default timeout as the other four wrappers.
    ''' </summary>
    Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Throws for every value, so callers cannot shorten or extend the timeout at run time.
            Throw New NotSupportedException
        End Set
    End Property

End Class
