' Renders a local report into in-memory EMF page images and prints them through a PrintDocument.
' Export has to run first. It hands Render the CreateStream callback, which adds a new
' MemoryStream to m_streams for each stream the renderer asks for, and then rewinds every stream
' so it can be read. Print then lets the PrintDocument raise PrintPage repeatedly, and each call
' draws the stream at m_currentPageIndex and advances the index until the list runs out.
Imports Microsoft.Reporting.WinForms
''' <summary>
''' Prints a local (RDLC) report to a named printer: Export renders its pages as EMF images,
''' Print sends them one per page, from m_currentPageIndex on.
''' </summary>
Public Class Print_RDLC
    ''' <summary>
    ''' Index of the next stream to print. Neither Export nor Print resets it, so it must point at
    ''' the first wanted page before Print is called.
    ''' </summary>
    Public m_currentPageIndex As Integer
    Private m_streams As New List(Of System.IO.Stream)

    Private Function CreateStream(ByVal name As String, ByVal fileNameExtension As String, ByVal encoding As System.Text.Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As System.IO.Stream
        Dim stream As New System.IO.MemoryStream()
        m_streams.Add(stream)
        Return stream
    End Function

    Public Sub Export(ByVal report As LocalReport, ByVal printer As String)
        ' Pages 3.15 in wide and 11 in tall with zero margins, rendered as EMF images.
        Dim deviceInfo As String = "<DeviceInfo><OutputFormat>EMF</OutputFormat><PageWidth>3.15in</PageWidth><PageHeight>11in</PageHeight><MarginTop>0in</MarginTop><MarginLeft>0in</MarginLeft><MarginRight>0in</MarginRight><MarginBottom>0in</MarginBottom></DeviceInfo>"
        Dim warnings As Warning() = Nothing
        ' A fresh list per export, so streams of an earlier report are not printed with this one.
        m_streams = New List(Of System.IO.Stream)
        report.Render("Image", deviceInfo, AddressOf CreateStream, warnings)
        For Each s As System.IO.Stream In m_streams
            s.Position = 0
        Next
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim page As System.Drawing.Image = Nothing
        ' If a stream cannot be loaded as an image, the failure is swallowed and the else branch
        ' draws its content as Courier 8 text inside the margins.
        Try
            page = System.Drawing.Image.FromStream(m_streams(m_currentPageIndex))
        Catch
        End Try
        If Not IsNothing(page) Then
            ev.Graphics.DrawImage(page, ev.PageBounds)
        Else
            Dim text As String = New System.IO.StreamReader(m_streams(m_currentPageIndex)).ReadToEnd()
            ev.Graphics.DrawString(text, New Font("Courier New", 8), Brushes.Black, ev.MarginBounds)
        End If
        m_currentPageIndex += 1
        ' With 3 streams, the third call raises the index to 3, and since 3 < 3 is false, printing
        ' ends.
        ev.HasMorePages = m_currentPageIndex < m_streams.Count
    End Sub

    Public Sub Print(ByVal printer As String)
        If m_streams.Count = 0 Then Exit Sub
        Dim doc As New System.Drawing.Printing.PrintDocument()
        ' An empty name keeps the system default printer; a name that does not match a valid
        ' printer throws before any page is sent.
        If printer <> "" Then doc.PrinterSettings.PrinterName = printer
        If Not doc.PrinterSettings.IsValid Then
            Throw New Exception("Printer " & printer & " is not found")
        End If
        AddHandler doc.PrintPage, AddressOf PrintPage
        doc.Print()
    End Sub
End Class
