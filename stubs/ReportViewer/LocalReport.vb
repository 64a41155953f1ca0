' Stand-in for the ReportViewer control's local reports (Microsoft.Reporting.WinForms; see
' ReportViewer.vbproj). A local report keeps the data sources and parameters it is given; Render
' returns a plain text rendering of them (report name, parameters, each data source's rows) in
' every format. No .rdlc layout is read.
Imports System.Collections.ObjectModel
Imports System.Globalization
Imports System.Text

Namespace Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local = 0
        Remote = 1
    End Enum

    Public Delegate Function CreateStreamCallback(name As String, extension As String, encoding As Encoding, mimeType As String, willSeek As Boolean) As Stream

    Public Class LocalReport
        Public Property ReportPath As String = ""
        Public Property ReportEmbeddedResource As String = ""
        Public ReadOnly Property DataSources As New ReportDataSourceCollection()
        Private ReadOnly _parameters As New List(Of ReportParameter)

        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            For Each p In parameters
                _parameters.RemoveAll(Function(x) String.Equals(x.Name, p.Name, StringComparison.OrdinalIgnoreCase))
                _parameters.Add(p)
            Next
        End Sub

        Public Sub SetParameters(parameter As ReportParameter)
            SetParameters({parameter})
        End Sub

        ''' <summary>Data is read when the report is rendered, so there is nothing to refresh.</summary>
        Public Sub Refresh()
        End Sub

        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Dim bytes = System.Text.Encoding.UTF8.GetBytes(RenderText())
            ' The mime type, encoding and file extension always describe plain text, whatever
            ' format is asked for. The real LocalReport gives the format's own values, such as
            ' application/pdf and pdf for "PDF", so a caller that names its file by
            ' fileNameExtension gets a .txt file here.
            mimeType = "text/plain"
            encoding = "utf-8"
            fileNameExtension = "txt"
            streams = New String() {}
            warnings = New Warning() {}
            Return bytes
        End Function

        ''' <summary>Writes the rendering, as one page, to the stream the callback gives.</summary>
        Public Sub Render(format As String, deviceInfo As String, createStream As CreateStreamCallback, ByRef warnings As Warning())
            Dim bytes = System.Text.Encoding.UTF8.GetBytes(RenderText())
            Dim s = createStream("page1", "txt", System.Text.Encoding.UTF8, "text/plain", True)
            s.Write(bytes, 0, bytes.Length)
            warnings = New Warning() {}
        End Sub

        ''' <summary>
        ''' The report's name, parameters and each data source's rows. A report with no definition,
        ''' or whose ReportPath file is missing, throws as the real one does.
        ''' </summary>
        Friend Function RenderText() As String
            If Not String.IsNullOrEmpty(ReportPath) AndAlso Not File.Exists(ReportPath) Then
                Throw New LocalProcessingException("The report definition file '" & ReportPath & "' could not be found.")
            End If
            Dim name = If(String.IsNullOrEmpty(ReportPath), ReportEmbeddedResource, Path.GetFileName(ReportPath))
            If String.IsNullOrEmpty(name) Then Throw New LocalProcessingException("The report definition for the report has not been specified.")
            Dim sb As New StringBuilder()
            sb.AppendLine("Report: " & name)
            sb.AppendLine("Parameters:")
            For Each p In _parameters
                sb.AppendLine("  " & p.Name & " = " & String.Join(", ", p.Values))
            Next
            For Each ds As ReportDataSource In DataSources
                ' Only a DataTable or DataView gives rows here. Any other value, such as a list of
                ' objects or a BindingSource, which the real ReportViewer also binds, is listed as
                ' having no data.
                Dim dt = If(TypeOf ds.Value Is DataView, DirectCast(ds.Value, DataView).ToTable(), TryCast(ds.Value, DataTable))
                If dt Is Nothing Then
                    sb.AppendLine("Data source " & ds.Name & " (no data)")
                    Continue For
                End If
                sb.AppendLine("Data source " & ds.Name & " (" & dt.Rows.Count & " rows)")
                sb.AppendLine("  " & String.Join(" | ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each r As DataRow In dt.Rows
                    sb.AppendLine("  " & String.Join(" | ", r.ItemArray.Select(Function(v) Convert.ToString(v, CultureInfo.InvariantCulture))))
                Next
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class ReportDataSource
        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub

        Public Property Name As String = ""
        ''' <summary>A DataTable or DataView.</summary>
        Public Property Value As Object
    End Class

    Public Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)

        Default Public Overloads ReadOnly Property Item(name As String) As ReportDataSource
            Get
                Return Me.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class ReportParameter
        Public Sub New(name As String, value As String, visible As Boolean)
            Me.Name = name
            Values.Add(value)
            Me.Visible = visible
        End Sub

        Public Property Name As String
        Public ReadOnly Property Values As New List(Of String)
        Public Property Visible As Boolean
    End Class

    Public Class Warning
        Public Property Message As String = ""
    End Class

    Public Class LocalProcessingException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
