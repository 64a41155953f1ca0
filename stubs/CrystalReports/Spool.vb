' Stand-in for the Crystal Reports runtime (see CrystalReports.vbproj): where printed reports land,
' and the plain text rendering that printing, exporting and the viewer all use.
Imports System.Globalization
Imports System.Text

Friend Module ReportSpool
    ''' <summary>
    ''' The spool folder: $REPORT_SPOOL, else report-spool in the temp folder. Each printer is a
    ''' file in it named after the printer.
    ''' </summary>
    Function Folder() As String
        Dim f = Environment.GetEnvironmentVariable("REPORT_SPOOL")
        If String.IsNullOrEmpty(f) Then f = Path.Combine(Path.GetTempPath(), "report-spool")
        Directory.CreateDirectory(f)
        Return f
    End Function

    ''' <summary>
    ''' The default printer: the name in .default-printer in the spool folder (the rundll32
    ''' stand-in in stubs/PrintUI writes it), else the system's default printer, else "default".
    ''' </summary>
    Function DefaultPrinter() As String
        Dim f = Path.Combine(Folder(), ".default-printer")
        If File.Exists(f) AndAlso File.ReadAllText(f).Trim() <> "" Then Return File.ReadAllText(f).Trim()
        Dim sys = New Drawing.Printing.PrinterSettings().PrinterName
        Return If(String.IsNullOrEmpty(sys), "default", sys)
    End Function

    ''' <summary>
    ''' Appends one printed copy, ended by a form feed, to the file of the printer (the default
    ''' printer when the name is empty).
    ''' </summary>
    Sub Print(printer As String, text As String)
        If String.IsNullOrEmpty(printer) Then printer = DefaultPrinter()
        Dim bad = Path.GetInvalidFileNameChars().Concat({"\"c, "/"c, ":"c}).ToArray()
        Dim name = New String(printer.Select(Function(c) If(bad.Contains(c), "_"c, c)).ToArray())
        File.AppendAllText(Path.Combine(Folder(), name & ".txt"), text & ChrW(12) & Environment.NewLine, New UTF8Encoding(False))
    End Sub

    ''' <summary>
    ''' A table as text: a title line with the row count, the column names, then one line a row.
    ''' </summary>
    Sub AppendTable(sb As StringBuilder, title As String, dt As DataTable)
        If dt Is Nothing Then
            sb.AppendLine(title & " (no data)")
            Return
        End If
        sb.AppendLine(title & " (" & dt.Rows.Count & " rows)")
        sb.AppendLine("  " & String.Join(" | ", dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
        For Each r As DataRow In dt.Rows
            If r.RowState = DataRowState.Deleted Then Continue For
            sb.AppendLine("  " & String.Join(" | ", r.ItemArray.Select(Function(v) Convert.ToString(v, CultureInfo.InvariantCulture))))
        Next
    End Sub

    Function Text(value As Object) As String
        Return Convert.ToString(value, CultureInfo.InvariantCulture)
    End Function
End Module
