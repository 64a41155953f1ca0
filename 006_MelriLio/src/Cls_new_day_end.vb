' Builds and prints a branch's closing-day report for a date range. The constructor stores the
' range and branch, loads the section flags from a branch parameter and writes page-setup values
' to the current user's registry. GetDataSet then runs the report stored procedures into named
' tables, and GetData turns those tables into an HTML receipt whose sections follow the same
' flags. The HTML is returned as text, written to a temp file, or printed through a WebBrowser
' control, either directly or by capturing it as a bitmap. PrintReceipt instead draws a shorter
' report with GDI+ from a DataSet, and SetDefaulPrinter changes the Windows default printer.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Management

''' <summary>
''' FromDate, TODate, branch_master_id, PR and _Print_Settings are set by the constructor and are
''' the shared state that GetDataSet and GetData read, so one instance serves one branch and one
''' date range.
''' </summary>
Public Class cls_new_day_end

    ''' <summary>
    ''' Holder that pairs a cost centre name with a net price held as a Decimal.
    ''' </summary>
    Public Class MyItem

        Public Property cost_center_name As String
        Public Property net_price As Decimal

    End Class
    ''' <summary>
    ''' Progress bar passed in by the caller. GetDataSet resets it to 0 with a maximum of 7 and
    ''' steps it once for each procedure it runs, so it must be assigned before GetDataSet is
    ''' called.
    ''' </summary>
    Public Property PR As System.Windows.Forms.ToolStripProgressBar

    ''' <summary>
    ''' These section flags decide both which procedures GetDataSet runs and which tables GetData
    ''' renders. Because both methods read the same object, GetData can read a section's table
    ''' without first checking that it exists.
    ''' </summary>
    Public Property _Print_Settings As cls_x_z_report_settings
    ''' <summary>
    ''' Reads the settings XML stored as a branch parameter and deserializes it. Any failure on the
    ''' way, such as no parameter row, a null or malformed value, or XML of another shape, lands in
    ''' the Catch, which leaves a new cls_x_z_report_settings with its default flags.
    ''' </summary>
    Public Sub Set_Print_Settings()
        Try
            ' Row 0 of the parameter result is read directly, so an empty result throws and the
            ' Catch below supplies the default settings; IsNull swaps a database null for an empty
            ' string before deserializing.
            Dim xml As String = IsNull(get_parameter(BranchParameters.cls_x_z_report_settings, False)(0)("value"), "")
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(cls_x_z_report_settings))
            Dim reader As New System.IO.StringReader(xml)
            _Print_Settings = serializer.Deserialize(reader)
            reader.Close()
            reader.Dispose()
        Catch ex As Exception
            _Print_Settings = New cls_x_z_report_settings
        End Try
    End Sub
    ''' <summary>
    ''' Both dates are parsed with CDate, so they must be in a form the current culture can read,
    ''' and are stored back as text in date_frmt. Set_Print_Settings runs here so that the flags
    ''' exist before any query or render call.
    ''' </summary>
    Public Sub New(ByVal _branch_master_id As Integer, _fromdate As String, _todate As String, ByVal pro As System.Windows.Forms.ToolStripProgressBar)
        PR = pro
        FromDate = Format(CDate(_fromdate), date_frmt)
        TODate = Format(CDate(_todate), date_frmt)
        branch_master_id = _branch_master_id
        Set_Print_Settings()
        ' This per-user registry key holds the page setup that the WebBrowser control's Print
        ' uses. Writing it here gives the HTML print paths these margins, an empty header and
        ' footer, and the set duplex and orientation values, and the values remain after the
        ' program exits.
        Dim bs As String = "HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup"

        My.Computer.Registry.SetValue(bs, "duplex", "1")
        My.Computer.Registry.SetValue(bs, "orientation", "2")
        My.Computer.Registry.SetValue(bs, "header", "")
        My.Computer.Registry.SetValue(bs, "footer", "")

        ' The registry stores margins in inches while the receipt settings hold millimetres, hence
        ' the division by 25.4; a 10 mm margin becomes about 0.3937. InvariantCulture keeps a dot
        ' as the decimal separator whatever the machine's locale.
        My.Computer.Registry.SetValue(bs, "margin_bottom", (code.Receipt_Settings.Global_Bottom_Margin / 25.4).ToString(System.Globalization.CultureInfo.InvariantCulture))
        My.Computer.Registry.SetValue(bs, "margin_left", (code.Receipt_Settings.Global_Left_Margin / 25.4).ToString(System.Globalization.CultureInfo.InvariantCulture))
        My.Computer.Registry.SetValue(bs, "margin_right", (code.Receipt_Settings.Global_Right_Margin / 25.4).ToString(System.Globalization.CultureInfo.InvariantCulture))
        My.Computer.Registry.SetValue(bs, "margin_top", (code.Receipt_Settings.Global_Top_Margin / 25.4).ToString(System.Globalization.CultureInfo.InvariantCulture))


    End Sub
    Public Property CompanyName As String
    Public Property FromDate As String
    Public Property TODate As String
    Public Property branch_master_id As Integer

    ''' <summary>
    ''' Runs each report procedure whose section is switched on and fills its rows into a DataSet
    ''' table named by the dictionary value, which is the name GetData looks up. A failing procedure
    ''' only shows a message and is skipped, so its table is then absent. An error outside the loop,
    ''' such as a failed connection, shows a message and returns Nothing.
    ''' </summary>
    Public Function GetDataSet() As DataSet
        Try
            Dim myds As New DataSet
            PR.Value = 0
            ' Seven matches the number of entries in report_procedures. The bar only reaches 7
            ' when every procedure runs, because skipped sections do not step it.
            PR.Maximum = 7
            ' The company name is read from the main form's label at query time, and GetData
            ' prints it in the heading; if GetData is called without GetDataSet, the last stored
            ' value is used.
            CompanyName = frm_new_main.lbl_company_name.Text
            Using cn = Get_Connection()

                ' Maps each stored procedure to the DataSet table its results go into. GetData and
                ' PrintReceipt look tables up by these names, so renaming one side breaks the
                ' other.
                Dim report_procedures As New Dictionary(Of String, String) From {
                            {"z_report_summary", "shift_header"},
                            {"z_Day_Cash_Report", "shift_details"},
                            {"z_Day_Payment_Mode_Summary", "payment_mode"},
                            {"z_Day_Order_Mode_Summary", "order_mode"},
                            {"z_Day_Vat_Summary", "vat_summary"},
                            {"z_Day_Items_Summary", "item_summary"},
                            {"z_Day_Cash_Transactions_Summary", "cash_tran"}
                        }

                ' The item procedure feeds the item, category and cost centre sections, so it loads
                ' when any of those flags is on. The cash report procedure also feeds the sales summary.
                Dim procedureSectionMapping As New Dictionary(Of String, Boolean) From {
                        {"z_Day_Cash_Report", _Print_Settings.Display_Day_Cash_Report OrElse _Print_Settings.Display_Day_Sales_Summary},
                        {"z_Day_Payment_Mode_Summary", _Print_Settings.Display_Day_Payment_Mode_Summary},
                        {"z_Day_Order_Mode_Summary", _Print_Settings.Display_Day_Order_Mode_Summary},
                        {"z_Day_Vat_Summary", _Print_Settings.Display_Day_Vat_Summary},
                        {"z_Day_Items_Summary", _Print_Settings.Display_Day_Items_Summary OrElse _Print_Settings.Display_Day_Category_Summary OrElse _Print_Settings.Display_Day_Cost_Center_Summary},
                        {"z_Day_Cash_Transactions_Summary", _Print_Settings.Display_Day_Cash_Transactions_Summary}
                    }

                ' z_report_summary has no entry in procedureSectionMapping, so the ContainsKey
                ' test lets it run on every call; every other procedure runs only when its flag
                ' expression is True.
                For Each report In report_procedures
                    If Not procedureSectionMapping.ContainsKey(report.Key) OrElse procedureSectionMapping(report.Key) Then
                        Try
                            Using com = New SqlClient.SqlCommand(report.Key, cn)
                                com.CommandType = CommandType.StoredProcedure
                                ' FromDate was already formatted with date_frmt in the constructor
                                ' and CDate parses it again here, so date_frmt must produce text
                                ' that CDate can read back under the current culture.
                                com.Parameters.AddWithValue("@fromdate", Format(CDate(FromDate), date_frmt))
                                com.Parameters.AddWithValue("@todate", Format(CDate(TODate), date_frmt))
                                com.Parameters.AddWithValue("@branch_master_id", branch_master_id)
                                Using da = New SqlDataAdapter(com)
                                    ' Fill creates the named table when it is missing. When a
                                    ' procedure returns more than one result set, the extra sets
                                    ' go into tables with a numeric suffix, such as shift_header1,
                                    ' which GetData does not read.
                                    da.Fill(myds, report.Value)
                                End Using
                            End Using
                        Catch ex As Exception
                            ' The per-procedure Catch keeps the loop going so that one broken
                            ' procedure does not lose the others, and the message names the
                            ' procedure that failed.
                            MsgBox($"Error in procedure {report.Key}: {ex.Message}", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                        End Try

                        ' The whole loop runs on the UI thread, so DoEvents lets the status strip
                        ' repaint the progress bar between queries.
                        Application.DoEvents()
                        PR.Value += 1
                    End If
                Next

            End Using
            Return myds
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Runs the queries, renders the HTML and writes it to a new, uniquely named .html file in the
    ''' temp folder, then returns that path; the file is not deleted here. Errors show a message and
    ''' return Nothing.
    ''' </summary>
    Public Function GetHTMLFile(ByVal open_drawer_master_id As Integer) As String
        Try
            Dim myds As DataSet = GetDataSet()
            Dim report_data As String = GetData(myds)
            Dim tempFilePath As String = GetTempFile("html")
            File.WriteAllText(tempFilePath, report_data)
            Return tempFilePath
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Queries and renders in one call and returns the HTML text without writing a file, or Nothing
    ''' after showing a message.
    ''' </summary>
    Public Function GetHTML() As String
        Try
            Dim myds As DataSet = GetDataSet()
            Return GetData(myds)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Holds the HTML that PrintDay_Report last loaded into its browser.
    ''' </summary>
    Public Property PrintedHTML As String
    ''' <summary>
    ''' The WebBrowser path prints to the Windows default printer rather than to a named one. The
    ''' DocumentCompleted handler prints and disposes the control once loading ends.
    ''' </summary>
    Public Sub PrintDay_Report(ByVal printer_name As String)
        Try

            Dim myds As DataSet = GetDataSet()
            Dim report_data As String = GetData(myds)
            ' GetData returns Nothing after showing its own error message, so the method stops
            ' here without creating a browser.
            If report_data Is Nothing Then Exit Sub
            ' Create an instance of WebBrowser control
            myweb = New WebBrowser
            ' Set properties of the WebBrowser control as needed
            myweb.AllowNavigation = True
            ' Load the HTML receipt content into the WebBrowser control
            myweb.DocumentText = report_data
            ' The handler is attached after DocumentText is set. This still works because
            ' DocumentCompleted is raised later through the message loop rather than during the
            ' assignment, and the myweb field keeps the control referenced until then.
            PrintedHTML = report_data

            ' Print the HTML content
            AddHandler myweb.DocumentCompleted, AddressOf PrintDocument
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Prints a report drawn directly with GDI+ on the named printer, using the payment_mode,
    ''' vat_summary and order_mode tables of the given DataSet. An unknown printer name throws
    ''' before anything is queued. One PrintPage call draws everything and HasMorePages is never
    ''' set, so the output is a single page however many rows there are.
    ''' </summary>
    Public Sub PrintReceipt(ByVal e As DataSet, ByVal printerName As String)
        ' Create a new PrintDocument object
        Dim printDocument As New PrintDocument()

        ' Set the printer name
        printDocument.PrinterSettings.PrinterName = printerName

        ' Check if the specified printer is valid
        If Not printDocument.PrinterSettings.IsValid Then
            ' Unlike the HTML paths, this method throws instead of showing a message, so callers
            ' have to catch the exception.
            Throw New Exception($"Printer '{printerName}' is not available.")
        End If

        ' Add the print page handler
        AddHandler printDocument.PrintPage, Sub(sender, args)
                                                ' Define fonts and brushes
                                                Dim graphics As Graphics = args.Graphics
                                                ' yPos is the running baseline in page units of
                                                ' hundredths of an inch. Each block advances it by a
                                                ' fixed step: 15 for a data row, 20 after headings
                                                ' and 30 before the footer.
                                                Dim yPos As Single = 10 ' Starting Y position
                                                ' Headings are centred roughly at half this width
                                                ' minus a fixed offset. With a printable width of
                                                ' 280, the company heading starts at x 80 and the
                                                ' report title at x 70.
                                                Dim Content_Width As Single = printDocument.DefaultPageSettings.PrintableArea.Width
                                                ' Three Tahoma styles set the hierarchy: 12 bold for
                                                ' the heading, 10 bold for section titles and 8
                                                ' regular for rows.
                                                Dim regularFont As Font = New Font("Tahoma", 8, FontStyle.Regular)
                                                Dim boldFont As Font = New Font("Tahoma", 10, FontStyle.Bold)
                                                Dim headerFont As Font = New Font("Tahoma", 12, FontStyle.Bold)
                                                Dim brush As Brush = Brushes.Black

                                                ' Print company name at the top
                                                graphics.DrawString("Company Name", headerFont, brush, New PointF(Content_Width / 2 - 60, yPos))
                                                yPos += 30

                                                ' Title for the report
                                                graphics.DrawString("Closing Day Report", boldFont, brush, New PointF(Content_Width / 2 - 70, yPos))
                                                yPos += 20

                                                ' Date range information
                                                graphics.DrawString(String.Format("For Period: {0:dd/MM/yyyy}", CDate(FromDate)), regularFont, brush, New PointF(10, yPos))
                                                yPos += 20
                                                graphics.DrawString(String.Format("To Period: {0:dd/MM/yyyy}", CDate(TODate)), regularFont, brush, New PointF(10, yPos))
                                                yPos += 20

                                                ' Line separator
                                                graphics.DrawLine(Pens.Black, 10, yPos, Content_Width - 10, yPos)
                                                yPos += 10

                                                ' Sales Summary Header
                                                graphics.DrawString("Sales Summary", boldFont, brush, New PointF(10, yPos))
                                                yPos += 20

                                                ' Example data rows
                                                graphics.DrawString("Total Discount: 0.000", regularFont, brush, New PointF(10, yPos))
                                                yPos += 15
                                                graphics.DrawString("Total VAT: 0.000", regularFont, brush, New PointF(10, yPos))
                                                yPos += 15
                                                graphics.DrawString("Total Returns: 0.000", regularFont, brush, New PointF(10, yPos))
                                                yPos += 30

                                                ' Payment Mode Summary Header
                                                graphics.DrawString("Payment Mode Summary", boldFont, brush, New PointF(10, yPos))
                                                yPos += 20

                                                ' Check if payment mode data exists
                                                If e.Tables.Contains("payment_mode") AndAlso e.Tables("payment_mode") IsNot Nothing Then
                                                    For Each row As DataRow In e.Tables("payment_mode").Rows
                                                        ' F3 prints amounts with three decimals, so 12.5
                                                        ' appears as 12.500.
                                                        graphics.DrawString($"{row("payment_type")}: {row("amt"):F3}", regularFont, brush, New PointF(10, yPos))
                                                        yPos += 15
                                                    Next
                                                Else
                                                    graphics.DrawString("No Payment Data", regularFont, brush, New PointF(10, yPos))
                                                    yPos += 15
                                                End If

                                                ' VAT Summary Header
                                                yPos += 20
                                                graphics.DrawString("VAT Summary", boldFont, brush, New PointF(10, yPos))
                                                yPos += 20

                                                ' Check if VAT summary data exists
                                                If e.Tables.Contains("vat_summary") AndAlso e.Tables("vat_summary") IsNot Nothing Then
                                                    For Each row As DataRow In e.Tables("vat_summary").Rows
                                                        graphics.DrawString($"{row("vat_name")}: Net {row("net_price"):F3}, VAT {row("vat_amt"):F3}", regularFont, brush, New PointF(10, yPos))
                                                        yPos += 15
                                                    Next
                                                Else
                                                    graphics.DrawString("No VAT Data", regularFont, brush, New PointF(10, yPos))
                                                    yPos += 15
                                                End If

                                                ' Order Summary Header
                                                yPos += 20
                                                graphics.DrawString("Order Summary", boldFont, brush, New PointF(10, yPos))
                                                yPos += 20

                                                ' Check if order summary data exists
                                                If e.Tables.Contains("order_mode") AndAlso e.Tables("order_mode") IsNot Nothing Then
                                                    For Each row As DataRow In e.Tables("order_mode").Rows
                                                        graphics.DrawString($"{row("job_order_mode_en_name")}: Count {row("count")}, Amount {row("amt"):F3}", regularFont, brush, New PointF(10, yPos))
                                                        yPos += 15
                                                    Next
                                                Else
                                                    graphics.DrawString("No Order Data", regularFont, brush, New PointF(10, yPos))
                                                    yPos += 15
                                                End If

                                                ' Footer
                                                yPos += 30
                                                graphics.DrawString("Thank you for your business!", boldFont, brush, New PointF(10, yPos))
                                            End Sub

        ' Print the document
        printDocument.Print()
    End Sub

    ''' <summary>
    ''' Renders the given HTML in an off-screen WebBrowser, captures the control into receipt.png
    ''' when loading completes, then prints that image scaled to the page on the named printer. The
    ''' output goes through PrintDocument rather than the browser's own Print, so printer_name
    ''' selects the printer on this path.
    ''' </summary>
    Public Sub PrintDay_Report2(ByVal printer_name As String, ByVal html As String)
        Try
            ' Initialize the WebBrowser to load the receipt content
            Dim tempFilePath As String = "receipt.png"
            ' Kept as a local variable that the handler lambda captures, so the same control is
            ' drawn and then disposed inside the handler.
            Dim myweb As New WebBrowser

            myweb.DocumentText = html
            ' Echoes the HTML to the console output, which is only visible when a console is
            ' attached.
            Console.Write(html)
            AddHandler myweb.DocumentCompleted, Sub()
                                                    ' No size is set on this browser, so the bitmap
                                                    ' takes the control's current Width and Height.
                                                    ' DrawToBitmap copies only that area, and page
                                                    ' content beyond it is cut off.
                                                    Using bmp As New Bitmap(myweb.Width, myweb.Height)
                                                        myweb.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                                                        bmp.Save(tempFilePath)
                                                    End Using

                                                    ' Print the image after saving
                                                    Try
                                                        ' PrintImageWithScaling throws for an unknown
                                                        ' printer. The outer Try has already returned by the
                                                        ' time this handler runs, so this inner Catch is
                                                        ' what reports the error.
                                                        PrintImageWithScaling(tempFilePath, printer_name)
                                                    Catch ex As Exception
                                                        MessageBox.Show($"Error printing: {ex.Message}")
                                                    End Try
                                                    ' The control is disposed whether or not printing
                                                    ' succeeded, because the Try above catches print
                                                    ' errors.
                                                    myweb.Dispose()
                                                End Sub

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Loads HTML into a browser 300 pixels wide and prints it with the browser's own Print once
    ''' loading ends. The printer name is only used to check that the printer exists; the printed
    ''' output takes the browser print path described on PrintDay_Report.
    ''' </summary>
    Public Sub PrintHtmlContent(ByVal htmlContent As String, ByVal printerName As String)
        ' Create a WebBrowser control to load the HTML content
        Dim myweb As New WebBrowser
        myweb.DocumentText = htmlContent
        myweb.ScriptErrorsSuppressed = True ' Suppress script errors

        ' Disable scrollbars and set the WebBrowser working area to thermal receipt size
        myweb.ScrollBarsEnabled = False
        ' Fixes the layout width so that text wraps at receipt width; the height is left as it is.
        myweb.Width = 300 ' Width in pixels for a thermal receipt

        ' Print once the WebBrowser has finished loading
        AddHandler myweb.DocumentCompleted, Sub(sender, e)
                                                ' This PrintDocument is created only to validate
                                                ' printerName and is never printed.
                                                Dim printDoc As New PrintDocument()
                                                printDoc.PrinterSettings.PrinterName = printerName
                                                If Not printDoc.PrinterSettings.IsValid Then
                                                    MessageBox.Show($"Printer '{printerName}' is not available.")
                                                Else
                                                    myweb.Print()
                                                End If
                                                myweb.Dispose()
                                            End Sub
    End Sub

    ''' <summary>
    ''' Renders HTML into a browser fixed at 300 by 600 pixels, captures it as a bitmap when loading
    ''' ends, and prints that bitmap unscaled at the page's top-left corner on the named printer.
    ''' </summary>
    Public Sub PrintHtmlAsGraphics(ByVal htmlContent As String, ByVal printerName As String)
        ' Set up the WebBrowser control
        Dim myweb As New WebBrowser()
        myweb.ScrollBarsEnabled = False ' Disable scrollbars
        myweb.ScriptErrorsSuppressed = True ' Suppress script errors

        ' Configure the WebBrowser's size for thermal printer receipt width
        myweb.Width = 300 ' Thermal receipt width
        ' This is the capture height, so anything in the page below 600 pixels is not in the
        ' bitmap.
        myweb.Height = 600 ' Height of the captured receipt

        ' Load the HTML content into the WebBrowser control
        myweb.DocumentText = htmlContent

        ' When the document has completed loading, capture it as an image
        AddHandler myweb.DocumentCompleted, Sub(sender, e)
                                                ' Create a Bitmap and draw the WebBrowser content onto it
                                                Dim bitmap As New Bitmap(myweb.Width, myweb.Height)
                                                myweb.DrawToBitmap(bitmap, New Rectangle(0, 0, bitmap.Width, bitmap.Height))

                                                ' Set up PrintDocument to send the bitmap image to the printer
                                                Dim printDoc As New System.Drawing.Printing.PrintDocument()
                                                printDoc.PrinterSettings.PrinterName = printerName

                                                ' Check if the specified printer is valid
                                                If Not printDoc.PrinterSettings.IsValid Then
                                                    ' For an invalid printer the bitmap is released and
                                                    ' the handler returns before printing, so nothing is
                                                    ' queued.
                                                    MessageBox.Show($"Printer '{printerName}' is not available.")
                                                    bitmap.Dispose()
                                                    Exit Sub
                                                End If

                                                ' Define the PrintPage event to draw the bitmap onto the printer
                                                AddHandler printDoc.PrintPage, Sub(s, args)
                                                                                   ' DrawImage with only a position takes its printed
                                                                                   ' size from the image's resolution, so the bitmap is
                                                                                   ' not scaled to the page or to its margins.
                                                                                   args.Graphics.DrawImage(bitmap, 0, 0) ' Draw the image at the top-left corner of the printer page
                                                                               End Sub

                                                ' Print the document
                                                printDoc.Print()

                                                ' Release resources
                                                bitmap.Dispose()
                                            End Sub
    End Sub
    ''' <summary>
    ''' Prints an image file on the named printer, scaled by a single factor so that it fits inside
    ''' the margin bounds and centred in them, which keeps the aspect ratio. It throws when the
    ''' printer name is not valid. The file is opened inside PrintPage, so it must still exist when
    ''' printing starts.
    ''' </summary>
    Public Sub PrintImageWithScaling(ByVal imagePath As String, ByVal printerName As String)
        Dim printDocument As New PrintDocument()

        ' Set up the print page event to scale the image if needed
        AddHandler printDocument.PrintPage, Sub(sender, e)
                                                ' Load the saved image
                                                Dim printImage As Image = Image.FromFile(imagePath)
                                                ' MarginBounds is in hundredths of an inch and
                                                ' covers the page area inside the document's default
                                                ' margins.
                                                Dim marginBounds As Drawing.Rectangle = e.MarginBounds
                                                Dim printWidth As Integer = marginBounds.Width
                                                Dim printHeight As Integer = marginBounds.Height

                                                ' Calculate the scale factor to fit the image within the printer's margins
                                                Dim scale As Double = Math.Min(printWidth / printImage.Width, printHeight / printImage.Height)
                                                ' The scale is the smaller of the width and height
                                                ' ratios; with Integer operands, VB's / yields a
                                                ' Double. With margins of 650 by 900 and an image of
                                                ' 300 by 600, the ratios are 2.17 and 1.5, so the
                                                ' scale is 1.5 and the image prints at 450 by 900.
                                                ' Small images are therefore enlarged as well as
                                                ' large ones shrunk.
                                                Dim scaledWidth As Integer = printImage.Width * scale
                                                Dim scaledHeight As Integer = printImage.Height * scale

                                                ' Calculate position to center the image horizontally
                                                Dim x As Integer = (marginBounds.Width - scaledWidth) \ 2 + marginBounds.Left
                                                ' Leftover space is split evenly with integer
                                                ' division. In the example above, x is (650 - 450) \
                                                ' 2 = 100 plus Left, and y is 0 plus Top because the
                                                ' height fills the margins.
                                                Dim y As Integer = (marginBounds.Height - scaledHeight) \ 2 + marginBounds.Top

                                                ' Draw the image on the page
                                                e.Graphics.DrawImage(printImage, x, y, scaledWidth, scaledHeight)
                                                ' Image.FromFile keeps the file locked until the
                                                ' image is disposed. Releasing it here lets the next
                                                ' PrintDay_Report2 call overwrite receipt.png.
                                                printImage.Dispose()
                                            End Sub

        ' Set the printer name
        printDocument.PrinterSettings.PrinterName = printerName

        ' Check if the specified printer is valid
        If printDocument.PrinterSettings.IsValid Then
            printDocument.Print()
        Else
            Throw New Exception($"Printer '{printerName}' is not available.")
        End If
    End Sub
    ''' <summary>
    ''' Works like PrintImageWithScaling but stretches the image over the whole page bounds,
    ''' ignoring margins and aspect ratio, so a tall, narrow image is widened to the page width.
    ''' </summary>
    Public Sub PrintImage(ByVal imagePath As String, ByVal printerName As String)
        Dim printDocument As New PrintDocument()
        ' Set up the print page event
        AddHandler printDocument.PrintPage, Sub(sender, e)
                                                ' Load the saved image
                                                Dim printImage As Image = Image.FromFile(imagePath)
                                                ' Declared as Object, so the DrawImage call below is
                                                ' resolved by late binding at run time to the
                                                ' Rectangle overload.
                                                Dim pageBounds As Object = e.PageBounds
                                                e.Graphics.DrawImage(printImage, pageBounds)
                                            End Sub

        ' Set the printer name
        printDocument.PrinterSettings.PrinterName = printerName

        ' Check if the specified printer is valid
        If printDocument.PrinterSettings.IsValid Then
            printDocument.Print()
        Else
            Throw New Exception($"Printer '{printerName}' is not available.")
        End If
    End Sub
    ''' <summary>
    ''' Language switch for Get_Trans and the HTML layout. GetData overwrites it from
    ''' default_language_master_id at the start of every render, so a value set from outside does
    ''' not last through a GetData call.
    ''' </summary>
    Public Property is_arabic As Boolean = False

    ''' <summary>
    ''' Translates a fixed set of English labels to Arabic when is_arabic is set, matching the whole
    ''' string exactly, including brackets and leading signs such as "+ Cash Sales". Any other text,
    ''' and every label when is_arabic is False, is returned unchanged, so a key with no matching
    ''' case prints in English.
    ''' </summary>
    Public Function Get_Trans(ByVal vl As String) As String
        If is_arabic Then
            Select Case vl
                Case "Shift End Report"
                    Return "تقرير نوبة العمل"
                Case "Shift Info."
                    Return "معلومات النوبة"
                Case "Cash Report"
                    Return "تقرير النقدية"
                Case "Open Cash"
                    Return "فتح الدرج"
                Case "+ Cash Sales"
                    Return "مبيعات نقدية +"
                Case "- Cash out"
                    Return "مصروفات -"
                Case "+ Cash In"
                    Return "مدخلات + "
                Case "- Closing Cash"
                    Return "المبلغ الموجود بالدرج - "
                Case "= Short Or Excess"
                    Return "عجز او زيادة = "
                Case "Sales Summary"
                    Return "ملخص المبيعات"
                Case "Total Discount"
                    Return "اجمالى الخصومات"
                Case "Total VAT"
                    Return "اجمالى الضرائب"
                Case "Total Returns"
                    Return " اجمالى المرتجعات بعد الدفع"
                Case "Total Modified"
                    Return "اجمالى مرتجعات قبل الدفع"
                Case "Total Service Charge"
                    Return "اجمالى خدمة التوصيل"
                Case "Count Of Open Orders"
                    Return "عدد الطلبيات المفتوحة"
                Case "Amount Of Open Orders"
                    Return "اجمالى الطلبيات المفتوحة"
                Case "Count Of Guest"
                    Return "عدد الزبائن"
                Case "Count Of Closed Orders"
                    Return "عدد الطلبيات المحصلة"
                Case "Total Orders Amount"
                    Return "اجمالى قيمة الطلبيات المحصلة"
                Case "Payment Mode Summary"
                    Return "تقرير ملخص طرق الدفع"
                Case "Total Payment Mode"
                    Return "اجمالى طرق الدفع"
                Case "Order Mode Summary"
                    Return "تقرير ملخص نظام الطلبيات"
                Case "Total Order Mode"
                    Return "اجمالى قيمة الطلبيات"
                Case "VAT Summary"
                    Return "تقرير ملخص الضريبة"
                Case "Item Sold Summary"
                    Return "تقرير ملخص بالاصناف"
                Case "Category Wise Summary"
                    Return "تقرير ملخص المجموعات"
                Case "Total Sold Items"
                    Return "اجمالى الاصناف المباعة"
                Case "Total Category Wise"
                    Return "اجمالى المجموعات المباعة"
                Case "Cost Center Summary"
                    Return "تقرير الاقسام"
                Case "Total Cost Center"
                    Return "اجمالى لكل الاقسام"
                Case "Cash Transactions[Pay In & Out]"
                    Return "تقرير  حركة النقدية(داخله وخارجه)"
                Case "Total Cash Trans"
                    Return "اجمالى حركة النقدية"
                Case "Closing Day Report"
                    Return "تقرير حساب اليوم"
                Case Else
                    Return vl
            End Select
        Else
            Return vl
        End If
    End Function
    ''' <summary>
    ''' Builds the whole report as one HTML string from the tables that GetDataSet filled: a style
    ''' block sized from the receipt settings, a heading, then one table for each section whose flag
    ''' is on. Sections read their tables without checking that they exist. A missing table or any
    ''' other error shows a message, and the function then returns Nothing.
    ''' </summary>
    Public Function GetData(ByVal e As DataSet) As String

        Try
            Dim Receipt_Settings As cls_receipt_settings = code.Receipt_Settings
            ' The language is taken from the global default at each render, and it also drives
            ' every Get_Trans call below.
            If default_language_master_id = language_master.Arabic Then
                is_arabic = True
            Else
                is_arabic = False
            End If
            ' Build the report 
            Dim report_name As String = Get_Trans("Closing Day Report")

            ' The HTML is built by concatenation in a fixed order. The style block and the @media
            ' print rule open here and continue in the following appends, so the pieces only form
            ' a complete stylesheet when they are appended in this sequence.
            Dim report As String = "<!DOCTYPE html>

        <html>
            <head>
                <meta charset='UTF-8'>
                    <meta http-equiv="" X-UA-Compatible"" content="" IE=edge,chrome=1"">
                        <meta name='viewport' content='width=device-width, initial-scale=1.0'>
                            <style>
         

@media print {"
            ' In Arabic, the print rule sets the root direction to left-to-right while the receipt
            ' div below is set to right-to-left, so only the receipt's content flows
            ' right-to-left.
            If is_arabic Then
                report &= "html { direction:ltr;}"
            End If
            ' Paper width and the four margins come from Receipt_Settings in millimetres and are
            ' repeated for the print rule, the body and the receipt div, so a change to the
            ' receipt settings resizes all three.
            report &= "
    .hidden-print,
    .hidden-print * {
        display: none !important;
  width:  " & Receipt_Settings.PeperSize.Width & "mm ;
   margin-bottom: " & Receipt_Settings.Global_Bottom_Margin & "mm; margin-left:" & Receipt_Settings.Global_Left_Margin & "mm; margin-right: " & Receipt_Settings.Global_Right_Margin & "mm; margin-top: " & Receipt_Settings.Global_Top_Margin & "mm; 

    }; padding: 0px;margin: 0px;

}


            *{
padding: 0px;margin: 0px;
}
        body {
  width:  " & Receipt_Settings.PeperSize.Width & "mm ;
      margin-bottom: " & Receipt_Settings.Global_Bottom_Margin & "mm; margin-left:" & Receipt_Settings.Global_Left_Margin & "mm; margin-right: " & Receipt_Settings.Global_Right_Margin & "mm; margin-top: " & Receipt_Settings.Global_Top_Margin & "mm; 


            font-family: 'tahoma', sans-serif ;
            font-size:  small;
padding: 0px;margin: 0px;
        }

        .receipt {"
            If is_arabic Then
                report &= "direction:  rtl;"
            Else
                report &= "direction:  ltr;"

            End If

            report &= "  width:  " & Receipt_Settings.PeperSize.Width & "mm ;
         margin-bottom: " & Receipt_Settings.Global_Bottom_Margin & "mm; margin-left:" & Receipt_Settings.Global_Left_Margin & "mm; margin-right: " & Receipt_Settings.Global_Right_Margin & "mm; margin-top: " & Receipt_Settings.Global_Top_Margin & "mm; 


            border: 1px solid black;
        }

h3,h4 {
            margin: 2px;
            padding: 2px;
        }

        .header_table_row{
            background-color: whitesmoke
        }
.header_table_value ,.cash_report_value ,.sales_summary_value, .payment_mode_summary_value, .order_mode_summary_value, .vat_summary_value, .item_summary_value, .cash_tran_value{
"
            ' Value cells are aligned to the side opposite their labels: left in Arabic and right
            ' otherwise. A section's value cells only take this alignment if their class is in the
            ' list above.
            If is_arabic Then
                report &= "text-align:  left"
            Else
                report &= "text-align:  Right"
            End If

            report &= "}


        caption{
            margin-top:  10px;
            padding:  5px;
            border:  black double thin;
            background-color:  lightyellow
        }

        </style>"
            report &= "    
        </head>
            <body>"
            report &= " <!-- START RECEIPT -->
                <div class='receipt'> "
            ' CompanyName is the value GetDataSet read from the main form, and the period lines
            ' show the date_frmt text that the constructor stored.
            report &= "<h2 style='text-align:  center'>" & CompanyName & "</h2>
                    <h3 style='text-align:  center'>" & report_name & "</h3>
            <div><h4> For Period  " & FromDate & "</h4></div><div><h4> To Period  " & TODate & "</h4></div>
                    <div class='col-md-8' style='border-bottom: 1px solid black;  height: 2px;width: 100%'></div>"

            ' Reads only the first row of shift_details, which z_Day_Cash_Report fills; GetDataSet
            ' runs that procedure when this flag is on, even if the cash report flag is off. With
            ' no rows, the whole section, caption included, is left out.
            If _Print_Settings.Display_Day_Sales_Summary Then
                ' Sales Summary

                If e.Tables("shift_details").Rows.Count > 0 Then
                    Dim shift_details = e.Tables("shift_details").Rows(0)
                    report &= "<table Class='sales_summary' style='  width: 100%;  '>"
                    report &= "<caption>" & Get_Trans("Sales Summary") & "</caption>"
                    report &= " <tr Class='sales_summary_row'>"
                    ' Money goes through IsNull_Curr, while the counts further down use IsNull
                    ' with 0, so counts print as plain numbers.
                    report &= "   <td Class='sales_summary_head'>" & Get_Trans("Total Discount") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(shift_details("total_line_discount"), True) & "</td> "
                    report &= " </tr>"
                    report &= " <tr Class='sales_summary_row'>"
                    report &= "   <td Class='sales_summary_head'>" & Get_Trans("Total VAT") & "</td><td Class='sales_summary_value'>" & IsNull_Curr(shift_details("total_vat_amt"), True) & "</td> "
                    report &= " </tr>"
                    report &= " <tr Class='sales_summary_row'>"
                    report &= "     <td Class='sales_summary_head'>" & Get_Trans("Total Returns") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(shift_details("total_return"), True) & "</td> "
                    report &= " </tr>"

                    report &= " <tr Class='sales_summary_row'>"
                    report &= "     <td Class='sales_summary_head'>" & Get_Trans("Total Modified") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(shift_details("total_modify"), True) & "</td> "
                    report &= "  </tr>  "

                    report &= "  <tr Class='sales_summary_row'>"
                    report &= "     <td Class='sales_summary_head'>" & Get_Trans("Total Service Charge") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(shift_details("total_service_charge"), True) & "</td> "
                    report &= " </tr> "

                    report &= "  <tr Class='sales_summary_row'>"
                    report &= "      <td Class='sales_summary_head'>" & Get_Trans("Count Of Open Orders") & "</td><td Class='sales_summary_value'> " & IsNull(shift_details("pending_order"), 0) & "</td> "
                    report &= "  </tr>"


                    report &= " <tr Class='sales_summary_row'>"
                    report &= "    <td Class='sales_summary_head'>" & Get_Trans("Amount Of Open Orders") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(shift_details("pending_amt"), True) & "</td> "
                    report &= "  </tr>"

                    report &= "   <tr Class='sales_summary_row'>"
                    report &= "      <td Class='sales_summary_head'>" & Get_Trans("Count Of Guest") & "</td><td Class='sales_summary_value'> " & IsNull(shift_details("guest_count"), 0) & "</td> "
                    report &= "  </tr>"

                    report &= "   <tr Class='sales_summary_row'>"
                    report &= "     <td Class='sales_summary_head'>" & Get_Trans("Count Of Closed Orders") & "</td><td Class='sales_summary_value'> " & IsNull(shift_details("order_count"), 0) & "</td> "
                    report &= "   </tr> "

                    ' The closed-orders total row is set in a large font so that it stands out
                    ' from the rest of the table.
                    report &= "   <tr Class='sales_summary_row' style=' font-size:  large'>"
                    report &= "     <td Class='sales_summary_head'>" & Get_Trans("Total Orders Amount") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(shift_details("order_amt"), True) & "</td> "
                    report &= "  </tr> "

                    report &= " </table>"

                End If

            End If


            ' Each row adds its amt to pmt_amt, with null amounts counting as 0, and the footer
            ' shows the sum; rows of 120.5 and 30 give a total of 150.5. The name column is chosen
            ' by language. An empty table still prints the caption and a total of 0.
            If _Print_Settings.Display_Day_Payment_Mode_Summary Then
                'Payment Mode Summary
                report &= "<table Class='payment_mode_summary' style='  width: 100%;  '>"
                report &= "<caption>" & Get_Trans("Payment Mode Summary") & "</caption>"
                Dim pmt_amt As Double = 0
                For Each row As DataRow In e.Tables("payment_mode").Rows
                    pmt_amt += IsNull(row("amt"), 0)
                    report &= "<tr Class='payment_mode_summary_row'>"

                    Dim d As String
                    If is_arabic Then
                        d = IsNull(row("branch_payment_type_ar_name"), "")
                    Else
                        d = IsNull(row("branch_payment_type_en_name"), "")
                    End If

                    report &= "<td Class='payment_mode_summary_head'> " & d & " </td><td Class='payment_mode_summary_value'> " & IsNull_Curr(row("amt"), True) & " </td> "
                    report &= "    </tr>"
                Next


                report &= " <tr Class='payment_mode_summary_row' style=' font-size  small'>"
                report &= "     <td Class='payment_mode_summary_head'>" & Get_Trans("Total Payment Mode") & "</td><td class='payment_mode_summary_value'>" & IsNull_Curr(pmt_amt, True) & "</td> "
                report &= "  </tr> "

                report &= "  </table>"
            End If

            ' Follows the payment-mode pattern with a second running total for counts: rows with
            ' counts of 3 and 5 and amounts of 40 and 60 give a footer of 8 and 100. The Mode,
            ' Count and Amount headings stay in English in both languages.
            If _Print_Settings.Display_Day_Order_Mode_Summary Then
                'Order Mode Summary
                report &= "<table Class='order_mode_summary' style='  width: 100%;  '>"
                report &= "<caption>" & Get_Trans("Order Mode Summary") & "</caption>"
                ' header row 
                report &= " <tr>"
                report &= " <th style=' border:  lightgray double thin'> Mode</th>"
                report &= "    <th style=' border:  lightgray double thin'> Count</th>"
                report &= "     <th style=' border:  lightgray double thin'> Amount</th>"
                Dim order_mode_amt As Double = 0
                ' Starts at 0, the Integer default, and collects the count column with nulls read
                ' as 0.
                Dim order_mode_cnt As Integer
                For Each row As DataRow In e.Tables("order_mode").Rows
                    order_mode_amt += IsNull(row("amt"), 0)
                    order_mode_cnt += IsNull(row("count"), 0)
                    report &= "<tr Class='order_mode_summary_row'>"

                    Dim d As String
                    If is_arabic Then
                        d = IsNull(row("job_order_mode_ar_name"), "")
                    Else
                        d = IsNull(row("job_order_mode_en_name"), "")
                    End If

                    report &= "  <td Class='order_mode_summary_head'>" & d & "</td><td class='order_mode_summary_value'>" & IsNull(row("count"), 0) & "</td><td class='order_mode_summary_value'> " & IsNull_Curr(row("amt"), True) & "</td> "
                    report &= "</tr>"
                Next


                report &= "  <tr Class='order_mode_summary_row' style=' font-size:  small'>"
                report &= "  <td Class='order_mode_summary_head'>" & Get_Trans("Total Order Mode") & "</td><td class='order_mode_summary_value'>" & order_mode_cnt & "</td><td class='order_mode_summary_value'>" & IsNull_Curr(order_mode_amt, True) & "</td> "
                report &= "  </tr> "

                report &= "  </table>"
            End If

            ' Net price and VAT amount are summed separately for the footer row, which reuses the
            ' VAT Summary caption as its label. The column headings stay in English.
            If _Print_Settings.Display_Day_Vat_Summary Then
                'VAT Summary
                report &= " <table Class='vat_summary' style='  width: 100%;  '>"
                report &= " <caption>" & Get_Trans("VAT Summary") & "</caption>"
                ' header row 
                report &= " <tr>"
                report &= " <th style=' border:  lightgray double thin'> VAT</th>"
                report &= " <th style=' border:  lightgray double thin ; text-align:  right'> Net Price</th>"
                report &= " <th style=' border:  lightgray double thin ; text-align:  right'> VAT AMT</th>"
                report &= " </tr> "
                Dim vat_mode_net As Double
                Dim vat_mode_amt As Double
                For Each row As DataRow In e.Tables("vat_summary").Rows
                    Dim vat_type As String
                    ' The raw column value is compared with 0, 1 and 2 to pick the printed label.
                    Select Case row("vat_mode")
                        Case 0
                            vat_type = "Zero VAT"
                        Case 1
                            vat_type = "Exclude Vat"
                        Case 2
                            vat_type = "Include Vat"
                    End Select
                    vat_mode_net += IsNull(row("net_price"), 0)
                    vat_mode_amt += IsNull(row("vat_amt"), 0)
                    report &= "<tr Class='vat_summary_row'>"
                    report &= "<td Class='order_mode_summary_head'> " & vat_type & "</td><td Class='vat_summary_value'>" & IsNull_Curr(row("net_price"), True) & "</td><td Class='vat_summary_value'> " & IsNull_Curr(row("vat_amt"), True) & "    </td> "
                    report &= " </tr>"

                Next


                report &= " <tr Class='vat_summary_row' style=' font-size:  small'>"
                report &= " <td Class='vat_summary_head'>" & Get_Trans("VAT Summary") & "</td><td Class='vat_summary_value'>" & IsNull_Curr(vat_mode_net, True) & "</td><td Class='vat_summary_value'> " & IsNull_Curr(vat_mode_amt, True) & "</td> "
                report &= " </tr> "

                report &= "  </table>"
            End If

            ' Groups come from a distinct view over group_id and both group names. For each group,
            ' Compute sums qty and net_price over the rows with that group_id, and Select fetches
            ' the same rows for listing. The filter is built as group_id = value without quotes,
            ' so group_id must be numeric. A group with items of qty 2 and 3 prints a group line
            ' of 5, followed by the two item lines.
            If _Print_Settings.Display_Day_Items_Summary Then
                ' Item Sold Summary
                Dim summary_table As DataTable = e.Tables("item_summary").DefaultView.ToTable(True, "group_id", "specifications_en_name", "specifications_ar_name")

                report &= "<table Class='item_summary' style='  width: 100%;  '>"
                report &= " <caption>" & Get_Trans("Item Sold Summary") & "</caption>"
                ' header row 
                report &= " <tr>"
                report &= " <th style=' border:  lightgray double thin '> Name</th>"
                report &= "  <th style=' border:  lightgray double thin; text-align:  right'> Qty</th>"
                report &= "  <th style=' border:  lightgray double thin ; text-align:  right'> Net Amt.</th>"
                report &= " </tr>"
                Dim item_category_qty As Double
                Dim item_category_net_amt As Double

                For Each row_group As DataRow In summary_table.Rows
                    ' Compute returns DBNull when no row matches the filter, and IsNull turns that
                    ' into 0.
                    Dim item_group_qty As Double = IsNull(e.Tables("item_summary").Compute("sum(qty)", "group_id = " & row_group("group_id")), 0)
                    Dim item_group_net_amt As Double = IsNull(e.Tables("item_summary").Compute("sum(net_price)", "group_id = " & row_group("group_id")), 0)
                    ' Group names print in English in both languages; the Arabic name column only
                    ' takes part in the distinct key.
                    Dim d As String = IsNull(row_group("specifications_en_name"), "")
                    ' Grand totals are accumulated from the group sums rather than from the items,
                    ' which gives the same totals without another pass over the rows.
                    item_category_qty += item_group_qty
                    item_category_net_amt += item_group_net_amt
                    report &= " <tr Class='item_summary_row'>"
                    report &= "    <td Class='group' style=' text-align:  center; font-weight:  bold; border-radius:  5px; border: black dashed thin'>" & d & "</td><td Class='vat_summary_value'>" & item_group_qty & "</td><td Class='vat_summary_value'> " & IsNull_Curr(item_group_net_amt, True) & "</td>"
                    report &= " </tr>"

                    Dim rows As DataRow() = e.Tables("item_summary").Select("group_id = " & row_group("group_id"))
                    ' Loop items of the group 
                    For Each row As DataRow In rows
                        report &= " <tr Class='item_summary_row'>"
                        report &= "    <td Class='item_summary_head'>" & IsNull(row("item_master_en_name"), "") & "</td><td Class='vat_summary_value'>" & IsNull(row("qty"), 0) & "</td><td Class='vat_summary_value'> " & IsNull_Curr(row("net_price"), True) & "</td> "
                        report &= " </tr>"
                    Next

                Next

                report &= "  <tr Class='item_summary_row' style=' font-size:  small'>"
                report &= "    <td Class='item_summary_head'>" & Get_Trans("Total Sold Items") & "</td><td Class='vat_summary_value'>" & item_category_qty & "</td><td Class='vat_summary_value'>" & IsNull_Curr(item_category_net_amt, True) & "</td> "
                report &= " </tr> "

                report &= "  </table>"
            End If

            ' Uses the same grouping and sums as the item summary but prints only the group lines
            ' and their grand total, so both sections show equal totals for the same data.
            If _Print_Settings.Display_Day_Category_Summary Then
                ' Category Wise Summary
                Dim summary_table As DataTable = e.Tables("item_summary").DefaultView.ToTable(True, "group_id", "specifications_en_name", "specifications_ar_name")
                report &= "<table Class='item_summary' style='  width: 100%;  '>"
                report &= " <caption>" & Get_Trans("Category Wise Summary") & "</caption>"
                ' header row 
                report &= " <tr>"
                report &= " <th style=' border:  lightgray double thin '> Name</th>"
                report &= "  <th style=' border:  lightgray double thin; text-align:  right'> Qty</th>"
                report &= "  <th style=' border:  lightgray double thin ; text-align:  right'> Net Amt.</th>"
                report &= " </tr>"
                Dim item_category_qty As Double
                Dim item_category_net_amt As Double

                For Each row_group As DataRow In summary_table.Rows
                    Dim item_group_qty As Double = IsNull(e.Tables("item_summary").Compute("sum(qty)", "group_id = " & row_group("group_id")), 0)
                    Dim item_group_net_amt As Double = IsNull(e.Tables("item_summary").Compute("sum(net_price)", "group_id = " & row_group("group_id")), 0)
                    Dim d As String = IsNull(row_group("specifications_en_name"), "")
                    item_category_qty += item_group_qty
                    item_category_net_amt += item_group_net_amt
                    report &= " <tr Class='item_summary_row'>"
                    report &= "    <td Class='group' style=' text-align:  center; font-weight:  bold; border-radius:  5px; border: black dashed thin'>" & d & "</td><td Class='vat_summary_value'>" & item_group_qty & "</td><td Class='vat_summary_value'> " & IsNull_Curr(item_group_net_amt, True) & "</td>"
                    report &= " </tr>"


                Next

                report &= "  <tr Class='item_summary_row' style=' font-size:  small'>"
                report &= "    <td Class='item_summary_head'>" & Get_Trans("Total Category Wise") & "</td><td Class='vat_summary_value'>" & item_category_qty & "</td><td Class='vat_summary_value'>" & IsNull_Curr(item_category_net_amt, True) & "</td> "
                report &= " </tr> "

                report &= "  </table>"
            End If

            ' Distinct cost centre names get a new net_price column filled by Compute, and centres
            ' whose sum is 0 are left out of both the rows and the total. Single quotes are
            ' doubled for the filter, so a name such as Bar's becomes cost_center_name='Bar''s'. A
            ' null name becomes '' in the filter, which matches no null rows, so its sum is 0 and
            ' it is skipped.
            If _Print_Settings.Display_Day_Cost_Center_Summary Then
                report &= "<table Class='cost_center_summary' style='  width: 100%;  '>"
                report &= "<caption>" & Get_Trans("Cost Center Summary") & "</caption>"
                Dim item_cost_center_net_amt As Double = 0
                Dim summary_table As DataTable = e.Tables("item_summary").DefaultView.ToTable(True, "cost_center_name")
                ' The column is added to the distinct copy rather than to item_summary, so the
                ' source table keeps its own columns.
                summary_table.Columns.Add("net_price", GetType(Decimal))
                ' Loop cost centers 
                For Each row As DataRow In summary_table.Rows
                    row("net_price") = IsNull(e.Tables("item_summary").Compute("sum(net_price)", "cost_center_name='" & Replace(IsNull(row("cost_center_name"), ""), "'", "''") & "'"), 0)
                    If IsNull(row("net_price"), 0) <> 0 Then
                        item_cost_center_net_amt += IsNull(row("net_price"), 0)
                        report &= "<tr Class='item_summary_row'>"
                        report &= "<td Class='item_summary_head'>" & IsNull(row("cost_center_name"), "Unknown") & "</td><td Class='vat_summary_value'>" & IsNull_Curr(row("net_price"), True) & "</td> "
                        report &= "</tr>"
                    End If


                Next

                report &= "<tr Class='item_summary_row' style=' font-size:  small'>"
                report &= "<td Class='item_summary_head'>" & Get_Trans("Total Cost Center") & "</td><td class='vat_summary_value'>" & IsNull_Curr(item_cost_center_net_amt, True) & "</td> "
                report &= "</tr> "


                report &= " </table>"
            End If

            ' Cash Out amounts are negated before they are summed, so the total is cash in minus
            ' cash out; 100 in and 40 out give 60. Rows with any other pay_type keep their stored
            ' sign.
            If _Print_Settings.Display_Day_Cash_Transactions_Summary Then
                '  Cash_Transactions_Summary
                report &= "<table Class='cash_tran_summary' style='  width: 100%;  '>"
                report &= "<caption>" & Get_Trans("Cash Transactions[Pay In & Out]") & "</caption>"
                Dim cash_tran_net_amt As Double = 0
                ' Columns filled by a data adapter can arrive read-only, so the flag is cleared to
                ' allow the signed amount to be written back into each row.
                e.Tables("cash_tran").Columns("amt").ReadOnly = False
                ' Loop cash transactions 
                For Each row As DataRow In e.Tables("cash_tran").Rows
                    Select Case row("pay_type")
                        Case "Cash Out"
                            ' This changes the caller's DataSet in place. Rendering the same
                            ' DataSet a second time would negate the Cash Out rows again and turn
                            ' them positive.
                            row("amt") = IsNull(row("amt"), 0) * (-1)
                        Case "Cash In"
                            row("amt") = IsNull(row("amt"), 0)
                    End Select
                    cash_tran_net_amt += IsNull(row("amt"), 0)
                    report &= "<tr Class='cash_tran_row'>"
                    report &= "<td Class='cash_tran_head'>" & IsNull(row("descr"), "") & "</td><td Class='cash_tran_value'>" & IsNull_Curr(row("amt"), True) & "</td> "
                    report &= "</tr>"
                Next

                report &= "<tr Class='cash_tran_row' style=' font-size:  small'>"
                report &= "<td Class='cash_tran_head'>" & Get_Trans("Total Cash Trans") & "</td><td class='cash_tran_value'>" & IsNull_Curr(cash_tran_net_amt, True) & "</td> "
                report &= "</tr> "

                report &= " </table>"
            End If



            ' Closes the receipt div that was opened before the heading.
            report &= " </div><!-- End RECEIPT -->"

            report &= "

            </body>
                                                           </html>"

            Return report
        Catch ex As Exception

            ' After the message, the function ends without a Return and so yields Nothing;
            ' PrintDay_Report checks for that value.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try


    End Function
    ''' <summary>
    ''' Makes the named printer the Windows default through the WScript.Network COM object, then
    ''' checks the name with a PrintDocument. If the name is not valid, or setting it throws, the
    ''' previous default is restored and False is returned; True means the new default is in place.
    ''' The change applies to the user's whole session and remains after the program exits.
    ''' </summary>
    Public Function SetDefaulPrinter(strPrinterName As String) As Boolean
        Dim objDoc As New Printing.PrintDocument

        ' A new PrintDocument starts on the current default printer, so its name is the one to
        ' restore later.
        Dim strOldPrinter As String = objDoc.PrinterSettings.PrinterName

        ' The object is created late-bound with CreateObject, so the SetDefaultPrinter calls are
        ' resolved at run time.
        Dim objNetwork = CreateObject("WScript.Network")

        'Set the Default Printer
        Try
            objNetwork.SetDefaultPrinter(strPrinterName)

            objDoc.PrinterSettings.PrinterName = strPrinterName

            If objDoc.PrinterSettings.IsValid Then
                SetDefaulPrinter = True
            Else
                objNetwork.SetDefaultPrinter(strOldPrinter)
                SetDefaulPrinter = False
            End If
        Catch ex As Exception
            ' This restore call runs outside any Try, so an error here propagates to the caller
            ' after the Finally block runs.
            objNetwork.SetDefaultPrinter(strOldPrinter)

            SetDefaulPrinter = False
        Finally
            objNetwork = Nothing
            objDoc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the full path of a new, empty file in the user's temp folder, named with a GUID and
    ''' the given extension. Creating the file reserves the name. If the file already exists or
    ''' Create throws, a fresh GUID is tried, and the loop only ends once a file has been created.
    ''' </summary>
    Private Function GetTempFile(ByVal fileExtension As String) As String
        Dim tempFolder As String = Path.GetTempPath()
        Dim tempFilePath As String = String.Empty
        Do
            tempFilePath = String.Format("{0}.{1}", Guid.NewGuid().ToString(), fileExtension)
            tempFilePath = Path.Combine(tempFolder, tempFilePath)
            If File.Exists(tempFilePath) = False Then
                Try
                    ' Close releases the handle at once, so File.WriteAllText can open the file
                    ' afterwards.
                    File.Create(tempFilePath).Close()
                    Exit Do
                Catch
                    'Ignore exception and retry
                End Try
            End If
        Loop
        Return tempFilePath
    End Function
    ''' <summary>
    ''' DocumentCompleted handler for PrintDay_Report: prints the loaded page through the browser,
    ''' then disposes the control. It works on the sender, so it does not depend on which browser
    ''' the myweb field holds by then.
    ''' </summary>
    Private Sub PrintDocument(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
        Dim myWeb As WebBrowser = CType(sender, WebBrowser)
        ' Print the HTML content
        myWeb.Print()
        ' Dispose of the WebBrowser control
        myWeb.Dispose()
    End Sub
    ''' <summary>
    ''' Holds the browser created by PrintDay_Report so that it stays referenced until its
    ''' DocumentCompleted handler runs; each call replaces it.
    ''' </summary>
    Private WithEvents myweb As WebBrowser

End Class
