' Stand-in for the Crystal Reports runtime (see CrystalReports.vbproj): the shared types the suite
' names, with only the members it uses.
Namespace CrystalDecisions.[Shared]

    Public Enum OpenReportMethod
        OpenReportByDefault = 0
        OpenReportByTempCopy = 1
    End Enum

    ''' <summary>Every format exports the same plain text rendering.</summary>
    Public Enum ExportFormatType
        NoFormat
        CrystalReport
        RichText
        WordForWindows
        Excel
        PortableDocFormat
        HTML40
        Text
        CharacterSeparatedValues
    End Enum

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    Public Class ExportOptions
        Public Property ExportFormatType As ExportFormatType
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportDestinationOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String = ""
    End Class

    ''' <summary>Passed to ICachedReport.GetCustomizedCacheKey; nothing in the suite reads it.</summary>
    Public Class RequestContext
    End Class

    Public Interface IParameterField
        ReadOnly Property ParameterFieldName As String
    End Interface

End Namespace
