' Strongly typed Crystal Reports wrapper for the embedded rpt_daily_market.rpt layout, plus a
' component that hands out new instances for report caching. The report class fixes its resource
' names so the engine can find the layout inside the assembly, and it exposes the first five
' report sections by position. The cached component's CreateReport builds a fresh report and
' passes on its own Site. Every other ICachedReport member returns a constant, and its setter
' ignores any assignment.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Public Class rpt_daily_market
    Inherits ReportClass

    Public Sub New() 
        MyBase.New
    End Sub

    ''' <summary>
    ''' Getter returns a fixed name and the setter discards values, so the layout cannot be
    ''' redirected through this property.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rpt_daily_market.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed to true; assignments are ignored like the other overridden properties.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Namespace-qualified resource name; it must match the embedded layout's name in the assembly
    ''' for the report to load.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "MelriLio.rpt_daily_market.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' SectionN returns Sections(N - 1) by position; these properties are hidden from the property
    ''' grid and from designer serialization.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

End Class

''' <summary>
''' Caching front end for rpt_daily_market, used through ICachedReport.
''' </summary>
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")>  _
Public Class Cachedrpt_daily_market
    Inherits Component
    Implements ICachedReport
'Note: The following implementation of the ICachedReport interface is required by Smart Report Designer to enable report caching.  
'Do not modify it using the code editor.
#Region "ICachedReport Implementation"

Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements  CrystalDecisions.ReportSource.ICachedReport.CreateReport
    Dim rpt As rpt_daily_market
    rpt = New rpt_daily_market
    ' The new report gets the same Site as this component, so it shares the component's design or
    ' hosting container.
    rpt.Site = Site
    Return rpt
End Function

    ''' <summary>
    ''' Always reports itself as cacheable.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean implements ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'do nothing
        End Set
    End Property

    ''' <summary>
    ''' False, so database logon information is not shared between cached reports.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean implements ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
            'do nothing
        End Set
    End Property

    ''' <summary>
    ''' Uses the library's default cache timeout constant.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'do nothing
        End Set
    End Property

Public Overridable Function GetCustomizedCacheKey(ByVal request As  CrystalDecisions.Shared.RequestContext) As String  Implements ICachedReport.GetCustomizedCacheKey
    'Returning Nothing (null) tells the CrystalReportViewer control to not cache the pages on the server.
    Return Nothing
End Function


#End Region

End Class
