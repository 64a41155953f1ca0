' Stand-in for the Crystal Reports runtime (see CrystalReports.vbproj): the report engine. A report
' keeps the data sources and parameter values it is given; no .rpt layout is read. Printing appends
' a plain text rendering to the printer's file in the spool folder, exporting writes it to the
' export's path (Spool.vb).
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Text
Imports CrystalDecisions.[Shared]

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private _name As String = ""
        Private ReadOnly _database As New Database()
        Private ReadOnly _subreports As New Subreports()

        Public Sub New()
        End Sub

        Friend Sub New(name As String)
            _name = name
        End Sub

        ''' <summary>
        ''' The loaded file's name; a generated report class gives its resource name instead.
        ''' </summary>
        Public Overridable ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property PrintOptions As New PrintOptions()
        Public ReadOnly Property ExportOptions As New ExportOptions()
        Public ReadOnly Property DataDefinition As New DataDefinition()
        ''' <summary>Empty: no layout is read, so there are no sections.</summary>
        Public ReadOnly Property ReportDefinition As New ReportDefinition()

        Public ReadOnly Property Database As Database
            Get
                EnsureLoaded()
                Return _database
            End Get
        End Property

        Public ReadOnly Property Subreports As Subreports
            Get
                EnsureLoaded()
                Return _subreports
            End Get
        End Property

        ''' <summary>
        ''' Takes the file's name as the report. A missing file throws as the real engine does.
        ''' </summary>
        Public Sub Load(filename As String, Optional openMethod As OpenReportMethod = OpenReportMethod.OpenReportByDefault)
            If Not File.Exists(filename) Then Throw New LoadSaveReportException("Invalid report file path: " & filename)
            Close()
            ' The openMethod argument is ignored and the file's contents are never read; only its
            ' name is kept. A loaded report therefore has no tables, parameters or sections until
            ' code names them, whereas Crystal Reports takes all three from the .rpt layout.
            _name = Path.GetFileName(filename)
        End Sub

        ''' <summary>Binds each table of the DataSet to the report table of the same name.</summary>
        Public Sub SetDataSource(dataSet As DataSet)
            EnsureLoaded()
            For Each dt As DataTable In dataSet.Tables
                _database.Tables(dt.TableName).SetDataSource(dt)
            Next
        End Sub

        ''' <summary>Binds the DataTable to the report's first table.</summary>
        Public Sub SetDataSource(dataTable As DataTable)
            EnsureLoaded()
            If _database.Tables.Count = 0 Then
                _database.Tables(dataTable.TableName).SetDataSource(dataTable)
            Else
                _database.Tables(0).SetDataSource(dataTable)
            End If
        End Sub

        Public Sub SetParameterValue(name As String, val As Object)
            EnsureLoaded()
            ' A name the report does not define is added here as a new parameter. Crystal Reports
            ' instead throws for a parameter field that the report lacks.
            DataDefinition.ParameterFields.SetValue(name, val)
        End Sub

        ''' <summary>Prints to PrintOptions.PrinterName, or to the default printer when it is empty.</summary>
        Public Sub PrintToPrinter(nCopies As Integer, collated As Boolean, startPageN As Integer, endPageN As Integer)
            ' The collated, startPageN and endPageN arguments are ignored, so each copy is the
            ' whole rendering; Crystal Reports prints only the given page range and collates as
            ' asked. An nCopies of zero or less spools nothing.
            Dim t = RenderText()
            For i = 1 To nCopies
                ReportSpool.Print(PrintOptions.PrinterName, t)
            Next
        End Sub

        ''' <summary>
        ''' The pageSettings and reformatReport arguments are ignored, and only PrinterName and
        ''' Copies are read from printerSettings. Crystal Reports applies the page settings and the
        ''' page range when it prints.
        ''' </summary>
        Public Sub PrintToPrinter(printerSettings As PrinterSettings, pageSettings As PageSettings, reformatReport As Boolean)
            Dim t = RenderText()
            For i = 1 To Math.Max(1, CInt(printerSettings.Copies))
                ReportSpool.Print(printerSettings.PrinterName, t)
            Next
        End Sub

        Public Sub ExportToDisk(formatType As ExportFormatType, fileName As String)
            ' The formatType argument is ignored. The file gets the text rendering in UTF-8
            ' without a byte order mark, whereas Crystal Reports writes the named format.
            File.WriteAllText(fileName, RenderText(), New UTF8Encoding(False))
        End Sub

        Public Function ExportToStream(formatType As ExportFormatType) As Stream
            Return New MemoryStream(Encoding.UTF8.GetBytes(RenderText()))
        End Function

        Public Sub Export()
            Export(ExportOptions)
        End Sub

        Public Sub Export(options As ExportOptions)
            ExportToDisk(options.ExportFormatType, CType(options.ExportDestinationOptions, DiskFileDestinationOptions).DiskFileName)
        End Sub

        ''' <summary>Unloads the report: its data, parameters and subreports are dropped.</summary>
        Public Sub Close()
            _name = ""
            _database.Tables.Clear()
            _subreports.Clear()
            DataDefinition.ParameterFields.Clear()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub EnsureLoaded()
            If String.IsNullOrEmpty(Name) Then Throw New LoadSaveReportException("Load report failed.")
        End Sub

        ''' <summary>
        ''' The report name, each parameter, each table's rows, then each subreport the same way.
        ''' </summary>
        Friend Function RenderText() As String
            EnsureLoaded()
            Dim sb As New StringBuilder()
            sb.AppendLine("Report: " & Name)
            AppendBody(sb)
            Return sb.ToString()
        End Function

        Private Sub AppendBody(sb As StringBuilder)
            sb.AppendLine("Parameters:")
            For Each p As ParameterFieldDefinition In DataDefinition.ParameterFields
                sb.AppendLine("  " & p.Name & " = " & ReportSpool.Text(p.Value))
            Next
            For Each t As Table In _database.Tables
                ReportSpool.AppendTable(sb, "Table " & t.Name, t.Data)
            Next
            For Each s As ReportDocument In _subreports
                sb.AppendLine("Subreport: " & s.Name)
                s.AppendBody(sb)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Base of the generated report classes (rpt_*, receipt*): a subclass names its report through
    ''' ResourceName.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String = ""
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String = ""

        Public Overrides ReadOnly Property Name As String
            Get
                Return If(String.IsNullOrEmpty(MyBase.Name), ResourceName, MyBase.Name)
            End Get
        End Property
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables()
    End Class

    ''' <summary>
    ''' The report's tables in the order they were first bound. With no layout to list them, a
    ''' table is known once it is named.
    ''' </summary>
    Public Class Tables
        Implements IEnumerable
        Private ReadOnly _list As New List(Of Table)

        Default Public ReadOnly Property Item(name As String) As Table
            Get
                Dim t = _list.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If t Is Nothing Then
                    t = New Table(name)
                    _list.Add(t)
                End If
                Return t
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Table
            Get
                Return _list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Friend Sub Clear()
            _list.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Table
        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Friend Property Data As DataTable

        ''' <summary>Takes the DataSet's table of this name, else its first table.</summary>
        Public Sub SetDataSource(dataSet As DataSet)
            If dataSet.Tables.Contains(Name) Then
                Data = dataSet.Tables(Name)
            ElseIf dataSet.Tables.Count > 0 Then
                Data = dataSet.Tables(0)
            End If
        End Sub

        Public Sub SetDataSource(dataTable As DataTable)
            Data = dataTable
        End Sub
    End Class

    ''' <summary>Subreports by name; like tables, one is known once it is named.</summary>
    Public Class Subreports
        Implements IEnumerable
        Private ReadOnly _list As New List(Of ReportDocument)

        Default Public ReadOnly Property Item(name As String) As ReportDocument
            Get
                Dim s = _list.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
                If s Is Nothing Then
                    s = New ReportDocument(name)
                    _list.Add(s)
                End If
                Return s
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ReportDocument
            Get
                Return _list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Friend Sub Clear()
            _list.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.ToList().GetEnumerator()
        End Function
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New Sections()
    End Class

    Public Class Sections
        Implements IEnumerable
        Private ReadOnly _list As New List(Of Section)

        Default Public ReadOnly Property Item(index As Integer) As Section
            Get
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Section
            Get
                Return _list.First(Function(x) x.Name = name)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class Section
        Public Property Name As String = ""
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions()
    End Class

    ''' <summary>The report's parameters in the order they were first set.</summary>
    Public Class ParameterFieldDefinitions
        Implements IEnumerable
        Private ReadOnly _list As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(index As Integer) As ParameterFieldDefinition
            Get
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As ParameterFieldDefinition
            Get
                Return _list.First(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Friend Sub SetValue(name As String, value As Object)
            Dim p = _list.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If p Is Nothing Then
                p = New ParameterFieldDefinition(name)
                _list.Add(p)
            End If
            p.Value = value
        End Sub

        Friend Sub Clear()
            _list.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class ParameterFieldDefinition
        Implements IParameterField

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Friend Property Value As Object

        Public ReadOnly Property ParameterFieldName As String Implements IParameterField.ParameterFieldName
            Get
                Return Name
            End Get
        End Property
    End Class

    Public Class PrintOptions
        ''' <summary>Empty means the default printer.</summary>
        Public Property PrinterName As String = ""
    End Class

    Public Class LoadSaveReportException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
