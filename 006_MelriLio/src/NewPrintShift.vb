' Draws a shift-end report for a receipt printer from a DataSet, with every section placed top to
' bottom on one printed page. Print creates a PrintDocument whose PrintPage handler calls
' PrintPageHandler. That handler draws the header and then the section drawers in a fixed order.
' The header returns its last y position. Each later section reads its start from the NextSectionY
' field and writes the next start back, so the calls must keep their order. A section draws only
' when its source table exists and has rows, and labels pass through Get_Trans, which gives Arabic
' text when the default language is Arabic.
Imports System.Drawing
Imports System.Data
Imports System.Drawing.Printing
Public Class NewPrintShift
    Private PrinterName As String
    ''' <summary>
    ''' Used by the header and the cash report for text and line height. The later sections build
    ''' their own Tahoma 10 fonts of the same size, so line spacing stays the same across the whole
    ''' page.
    ''' </summary>
    Private GlobalFont As New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)

    Private ReceiptWidth As Single = 80 ' Width of the receipt in mm for 80mm printer
    ''' <summary>
    ''' Set once in the constructor. It picks the Arabic labels in Get_Trans, and it is passed into
    ''' the section drawers that choose between Arabic and English name columns.
    ''' </summary>
    Private isArabic As Boolean = False
    ''' <summary>
    ''' Shared layout cursor between section drawers. Each drawer writes the y where the following
    ''' section should begin, and PrintPageHandler reads it back as the next call's startY.
    ''' </summary>
    Private NextSectionY As Single

    ''' <summary>
    ''' The language is read from the global default_language_master_id only here, so it stays fixed
    ''' for the life of this instance even if the global changes later.
    ''' </summary>
    Public Sub New(printerName As String)
        If default_language_master_id = language_master.Arabic Then
            isArabic = True
        Else
            isArabic = False
        End If
        Me.PrinterName = printerName
        Me.GlobalFont = GlobalFont
        Me.isArabic = isArabic
    End Sub

    ''' <summary>
    ''' Translates by exact string match. Any text not listed among the cases comes back unchanged,
    ''' and when isArabic is False every text comes back unchanged. Callers can pass any label and
    ''' always get something printable.
    ''' </summary>
    Function Get_Trans(vl As String) As String
        If isArabic Then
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
                ' Unlisted text, such as labels that end in ": ", falls through here and is
                ' printed as given.
                Case Else
                    Return vl
            End Select
        Else
            Return vl
        End If
    End Function


    ''' <summary>
    ''' The DataSet is expected to hold tables named shift_header, shift_details, payment_mode,
    ''' vat_summary, item_summary and cash_tran. Any that are missing or empty are skipped by their
    ''' drawer.
    ''' </summary>
    Public Sub Print(ByVal e As DataSet)


        Dim pd As New PrintDocument()
        ' When the name is empty or Nothing, PrinterSettings keeps its default printer.
        If Not String.IsNullOrEmpty(PrinterName) Then
            pd.PrinterSettings.PrinterName = PrinterName
        End If
        ' The lambda captures the DataSet so that the page handler can reach it. HasMorePages is
        ' never set and defaults to False, so the whole report is one page and anything drawn
        ' below the page edge is not printed.
        AddHandler pd.PrintPage, Sub(sender, args)
                                     PrintPageHandler(args.Graphics, e)
                                 End Sub

        pd.Print()
    End Sub
    ''' <summary>
    ''' The margins are in the Graphics object's current page units. Every section shares leftMargin
    ''' as its x.
    ''' </summary>
    Private Sub PrintPageHandler(graphics As Graphics, e As DataSet)

        Dim leftMargin As Single = 10
        Dim topMargin As Single = 10
        Dim currentY As Single = topMargin

        ' Use the DrawShiftEndHeader function
        currentY = DrawShiftEndHeader(graphics, e, leftMargin, topMargin)
        ' The header returns the top y of its last drawn line. Adding two line heights leaves one
        ' blank line before the cash report. Without a header table it returns topMargin, so the
        ' cash report starts at 10 + 2 × line height.
        DrawCashReport(graphics, e, leftMargin, currentY + GlobalFont.GetHeight(graphics) * 2)
        ' From here on, each section starts where the previous drawer left NextSectionY.
        ' Reordering these calls changes the layout, and a section that draws nothing leaves the
        ' cursor where it was.
        DrawSalesSummary(graphics, e, leftMargin, NextSectionY)
        DrawPaymentModeSummary(graphics, e, leftMargin, NextSectionY, isArabic)
        DrawVATSummary(graphics, e, leftMargin, NextSectionY)
        DrawItemSummary(graphics, e, leftMargin, NextSectionY, isArabic)
        DrawCategorySummary(graphics, e, leftMargin, NextSectionY, isArabic)
        DrawItemCostCenterSummary(graphics, e, leftMargin, NextSectionY)
        DrawCashTransactionsSummary(graphics, e, leftMargin, NextSectionY)
    End Sub

    ''' <summary>
    ''' Draws the title and five labeled fields from the first shift_header row, each value falling
    ''' back to an empty string. It returns the y of the last line it drew, or startY when the table
    ''' is absent or empty.
    ''' </summary>
    Private Function DrawShiftEndHeader(g As Graphics, e As DataSet, startX As Single, startY As Single)
        Dim font As Font = GlobalFont
        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = GlobalFont.GetHeight(g)
        Dim currentY As Single = startY
        Dim size As SizeF

        ' Draw Shift Info
        If e.Tables.Contains("shift_header") AndAlso e.Tables("shift_header").Rows.Count > 0 Then
            Dim header As DataRow = e.Tables("shift_header").Rows(0)
            font = New Font(GlobalFont.FontFamily, GlobalFont.Size, FontStyle.Bold)
            Dim s As String = ""
            s = Get_Trans("Shift Info")
            ' The title height is measured with wrapping at width 80, so a title that wraps moves
            ' currentY down by its full wrapped height rather than by one line.
            size = g.MeasureString(s, font, CInt(ReceiptWidth))
            g.DrawString(s, font, brush, startX, currentY)
            currentY += size.Height
            g.DrawString(Get_Trans("Cashier: ") & IsNull(header("emp_name"), ""), GlobalFont, brush, startX, currentY)
            currentY += height
            g.DrawString(Get_Trans("Shift ID: ") & IsNull(header("open_drawer_master_id"), ""), GlobalFont, brush, startX, currentY)
            currentY += height
            g.DrawString(Get_Trans("Start Time: ") & IsNull(header("open_time"), ""), GlobalFont, brush, startX, currentY)
            currentY += height
            g.DrawString(Get_Trans("Close Time: ") & IsNull(header("close_time"), ""), GlobalFont, brush, startX, currentY)
            currentY += height
            g.DrawString(Get_Trans("POS Name: ") & IsNull(header("sys_pos_name"), ""), GlobalFont, brush, startX, currentY)
        End If
        ' No height is added after the last field. The caller supplies the gap below the header.
        Return currentY
    End Function
    ''' <summary>
    ''' Uses only the first shift_details row and prints six cash figures, each formatted through
    ''' IsNullCurr so that nulls show as 0.00.
    ''' </summary>
    Private Sub DrawCashReport(graphics As Graphics, e As DataSet, startX As Single, startY As Single)

        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = GlobalFont.GetHeight(graphics)
        Dim currentY As Single = startY

        ' Draw Cash Report  
        If e.Tables.Contains("shift_details") AndAlso e.Tables("shift_details").Rows.Count > 0 Then
            Dim shiftDetails As DataRow = e.Tables("shift_details").Rows(0)
            ' The title font is 2 points larger, but spacing still uses 1.5 × the GlobalFont line
            ' height, so the gap below the title does not grow with the larger font.
            graphics.DrawString(Get_Trans("Cash Report"), New Font(GlobalFont.FontFamily, GlobalFont.Size + 2, FontStyle.Bold), brush, startX, currentY)
            currentY += height * 1.5
            graphics.DrawString(Get_Trans("Open Cash: ") & IsNullCurr(shiftDetails("cash_in"), True), GlobalFont, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("+ Cash Sales: ") & IsNullCurr(shiftDetails("cash_sales"), True), GlobalFont, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("- Cash Out: ") & IsNullCurr(shiftDetails("pay_cash_out"), True), GlobalFont, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("+ Cash In: ") & IsNullCurr(shiftDetails("pay_cash_in"), True), GlobalFont, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("- Closing Cash: ") & IsNullCurr(shiftDetails("declare_cash"), True), GlobalFont, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("= Short Or Excess: ") & IsNullCurr(shiftDetails("short_excess"), True), GlobalFont, brush, startX, currentY)

        End If
        ' Example with height 16 and startY 100: the last line is drawn at 100 + 24 + 5×16 = 204,
        ' so NextSectionY becomes 236. When nothing was drawn, currentY equals startY and the
        ' cursor stays put, so an empty section adds no gap.
        NextSectionY = If(currentY > startY, currentY + height * 2, startY)


    End Sub
    ''' <summary>
    ''' Reads the same first shift_details row as the cash report and prints discount, VAT, return,
    ''' order and guest figures below it.
    ''' </summary>
    Private Sub DrawSalesSummary(graphics As Graphics, e As DataSet, startX As Single, startY As Single)

        Dim font As New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        Dim fontB As New Font("Tahoma", 10, System.Drawing.FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = font.GetHeight(graphics)
        Dim currentY As Single = startY

        ' Draw Sales Summary
        If e.Tables.Contains("shift_details") AndAlso e.Tables("shift_details").Rows.Count > 0 Then
            Dim shiftDetails As DataRow = e.Tables("shift_details").Rows(0)
            graphics.DrawString(Get_Trans("Sales Summary"), fontB, brush, startX, currentY)
            currentY += height * 1.5
            graphics.DrawString(Get_Trans("Total Discount: ") & IsNullCurr(shiftDetails("total_line_discount"), True), font, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("Total VAT: ") & IsNullCurr(shiftDetails("total_vat_amt"), True), font, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("Total Returns: ") & IsNullCurr(shiftDetails("total_return"), True), font, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("Total Modified: ") & IsNullCurr(shiftDetails("total_modify"), True), font, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("Total Service Charge: ") & IsNullCurr(shiftDetails("total_service_charge"), True), font, brush, startX, currentY)
            currentY += height
            ' Counts use a 0 fallback and are appended as plain values, not through currency
            ' formatting, so they print without decimals.
            graphics.DrawString(Get_Trans("Count Of Open Orders: ") & IsNull(shiftDetails("pending_order"), 0), font, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("Amount Of Open Orders: ") & IsNullCurr(shiftDetails("pending_amt"), True), font, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("Count Of Guests: ") & IsNull(shiftDetails("guest_count"), 0), font, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("Count Of Closed Orders: ") & IsNull(shiftDetails("order_count"), 0), font, brush, startX, currentY)
            currentY += height
            graphics.DrawString(Get_Trans("Total Orders Amount: ") & IsNullCurr(shiftDetails("order_amt"), True), font, brush, startX, currentY)
            ' Unlike the cash report, the last line here also advances currentY. The next section
            ' therefore starts three line heights below this section's last line top, not two.
            currentY += height
        End If
        NextSectionY = If(currentY > startY, currentY + height * 2, startY)
    End Sub

    ''' <summary>
    ''' Prints one line per payment_mode row with its amount, then a bold total of all rows.
    ''' </summary>
    Private Sub DrawPaymentModeSummary(graphics As Graphics, e As DataSet, startX As Single, startY As Single, isArabic As Boolean)

        Dim font As New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        Dim fontB As New Font("Tahoma", 10, System.Drawing.FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = font.GetHeight(graphics)
        Dim currentY As Single = startY
        Dim totalPaymentMode As Double = 0

        ' Draw Payment Mode Summary
        If e.Tables.Contains("payment_mode") AndAlso e.Tables("payment_mode").Rows.Count > 0 Then
            graphics.DrawString(Get_Trans("Payment Mode Summary"), fontB, brush, startX, currentY)
            currentY += height * 1.5
            For Each row As DataRow In e.Tables("payment_mode").Rows
                ' The total sums the raw amt values. For example, rows of 100 and 50.5 give a
                ' printed total of 150.5 formatted as currency.
                totalPaymentMode += IsNull(row("amt"), 0)
                ' The name column follows the isArabic argument. A null name prints as an empty
                ' label followed by ": ".
                Dim paymentName As String = If(isArabic, IsNull(row("branch_payment_type_ar_name"), ""), IsNull(row("branch_payment_type_en_name"), ""))
                graphics.DrawString(paymentName & ": " & IsNullCurr(row("amt"), True), font, brush, startX, currentY)
                currentY += height
            Next
            ' The total line is drawn without advancing currentY. The next section begins two line
            ' heights below this line's top.
            graphics.DrawString(Get_Trans("Total Payment Mode: ") & IsNullCurr(totalPaymentMode, True), fontB, brush, startX, currentY)
        End If
        NextSectionY = If(currentY > startY, currentY + height * 2, startY)

    End Sub

    ''' <summary>
    ''' Prints one line per order_mode row with its count and amount, and adds both to running
    ''' totals for a bold closing line. It does not write NextSectionY, so the cursor keeps whatever
    ''' value it had before this call.
    ''' </summary>
    Private Sub DrawOrderModeSummary(graphics As Graphics, e As DataSet, startX As Single, startY As Single, isArabic As Boolean)

        Dim font As New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        Dim fontB As New Font("Tahoma", 10, System.Drawing.FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = font.GetHeight(graphics)
        Dim currentY As Single = startY
        Dim totalOrderMode As Double = 0
        Dim totalOrderModeCount As Integer = 0

        ' Draw Order Mode Summary
        If e.Tables.Contains("order_mode") AndAlso e.Tables("order_mode").Rows.Count > 0 Then
            graphics.DrawString(Get_Trans("Order Mode Summary"), fontB, brush, startX, currentY)
            currentY += height * 1.5
            For Each row As DataRow In e.Tables("order_mode").Rows
                totalOrderMode += IsNull(row("amt"), 0)
                totalOrderModeCount += IsNull(row("count"), 0)
                Dim orderModeName As String = If(isArabic, IsNull(row("job_order_mode_ar_name"), ""), IsNull(row("job_order_mode_en_name"), ""))

                graphics.DrawString(orderModeName & " - Count: " & IsNull(row("count"), 0) & ", Amount: " & IsNullCurr(row("amt"), True), font, brush, startX, currentY)
                currentY += height
            Next
            graphics.DrawString(Get_Trans("Total Order Mode: Count: ") & totalOrderModeCount & ", Amount: " & IsNullCurr(totalOrderMode, True), fontB, brush, startX, currentY)
        End If


    End Sub


    ''' <summary>
    ''' Prints one line per vat_summary row, labeled by its vat_mode, and a bold line with the
    ''' totals of net price and VAT.
    ''' </summary>
    Private Sub DrawVATSummary(graphics As Graphics, e As DataSet, startX As Single, startY As Single)

        Dim font As New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        Dim fontB As New Font("Tahoma", 10, System.Drawing.FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = font.GetHeight(graphics)
        Dim currentY As Single = startY
        Dim totalVatAmount As Double = 0
        Dim totalNetPrice As Double = 0

        ' Draw VAT Summary
        If e.Tables.Contains("vat_summary") AndAlso e.Tables("vat_summary").Rows.Count > 0 Then
            graphics.DrawString(Get_Trans("VAT Summary"), fontB, brush, startX, currentY)
            currentY += height * 1.5
            For Each row As DataRow In e.Tables("vat_summary").Rows
                Dim vatModeText As String = ""
                ' Only modes 0, 1 and 2 get a label. Any other value leaves vatModeText empty, and
                ' the row still prints and still counts toward the totals.
                Select Case row("vat_mode")
                    Case 0
                        vatModeText = "Zero VAT"
                    Case 1
                        vatModeText = "Exclude VAT"
                    Case 2
                        vatModeText = "Include VAT"
                End Select
                ' Totals come from the raw column values. For example, rows with net 100/VAT 15
                ' and net 40/VAT 0 give totals of 140 and 15.
                totalNetPrice += IsNull(row("net_price"), 0)
                totalVatAmount += IsNull(row("vat_amt"), 0)
                graphics.DrawString(vatModeText & Get_Trans(" - Net Price: ") & IsNullCurr(row("net_price"), True) & ", VAT Amount: " & IsNullCurr(row("vat_amt"), True), font, brush, startX, currentY)
                currentY += height
            Next
            graphics.DrawString(Get_Trans("Total VAT Summary: Net Price: ") & IsNullCurr(totalNetPrice, True) & ", VAT Amount: " & IsNullCurr(totalVatAmount, True), fontB, brush, startX, currentY)
        End If
        NextSectionY = If(currentY > startY, currentY + height * 2, startY)


    End Sub
    ''' <summary>
    ''' Groups item_summary rows by group_id. For each group it prints a subtotal line, then
    ''' indented item lines, and ends with a grand total of every group.
    ''' </summary>
    Private Sub DrawItemSummary(graphics As Graphics, e As DataSet, startX As Single, startY As Single, isArabic As Boolean)

        Dim font As New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        Dim fontB As New Font("Tahoma", 10, System.Drawing.FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = font.GetHeight(graphics)
        Dim currentY As Single = startY
        Dim totalQty As Double = 0
        Dim totalNet As Double = 0
        ' Draw Item Summary
        If e.Tables.Contains("item_summary") AndAlso e.Tables("item_summary").Rows.Count > 0 Then
            graphics.DrawString(Get_Trans("Item Sold Summary"), fontB, brush, startX, currentY)
            currentY += height * 1.5
            ' There is one row per distinct pair of group_id and the specification name for the
            ' current language. The same group_id with two different names would appear twice.
            Dim uniqueGroups As DataTable = e.Tables("item_summary").DefaultView.ToTable(True, "group_id", If(isArabic, "specifications_ar_name", "specifications_en_name"))
            Dim sp As String = If(isArabic, "specifications_ar_name", "specifications_en_name")
            For Each row As DataRow In uniqueGroups.Rows
                ' The filter is built by concatenating the group_id value into the expression. For
                ' example, rows of group 3 with qty 2 and 5 give a groupQuantity of 7.
                Dim groupQuantity As Double = IsNull(e.Tables("item_summary").Compute("sum(qty)", "group_id = " & row("group_id")), 0)
                Dim groupNet As Double = IsNull(e.Tables("item_summary").Compute("sum(net_price)", "group_id = " & row("group_id")), 0)
                Dim iem_name As String = IsNull(row(sp), "")

                totalQty += groupQuantity
                totalNet += groupNet

                ' Draw Group
                graphics.DrawString($"{iem_name} - Qty: {groupQuantity}, Net Amt: {IsNullCurr(groupNet, True)}", font, brush, startX, currentY)
                currentY += height

                ' The Select always finds at least one row here, because the group id was taken
                ' from this same table.
                Dim groupItems As DataTable = e.Tables("item_summary").Select($"group_id = {row("group_id")}").CopyToDataTable()
                ' The item list is distinct on id, name, qty and net_price together. Rows equal in
                ' all four print as one line, while the group subtotal above still sums every row.
                Dim uniquegroupItems As DataTable = groupItems.DefaultView.ToTable(True, "item_master_id", If(isArabic, "item_master_ar_name", "item_master_en_name"), "qty", "net_price")

                For Each itemRow As DataRow In uniquegroupItems.Rows
                    Dim itemName As String = IsNull(itemRow(If(isArabic, "item_master_ar_name", "item_master_en_name")), "")
                    Dim qty As Double = IsNull(itemRow("qty"), 0)
                    Dim netPrice As Double = IsNull(itemRow("net_price"), 0)

                    ' Draw Item Name
                    graphics.DrawString($"  {itemName} - Qty: {qty}, Net Amt: {IsNullCurr(netPrice, True)}", font, brush, startX + 10, currentY)
                    currentY += height

                Next

            Next

            ' Draw Grand Totals
            graphics.DrawString($"Total Sold Items - Qty: {totalQty}, Net Amt: {IsNullCurr(totalNet, True)}", fontB, brush, startX, currentY)
        End If
        NextSectionY = If(currentY > startY, currentY + height * 2, startY)


    End Sub

    ''' <summary>
    ''' Uses the same grouping and sums as DrawItemSummary but prints only the group lines. Its
    ''' grand total therefore matches that section's grand total.
    ''' </summary>
    Private Sub DrawCategorySummary(graphics As Graphics, e As DataSet, startX As Single, startY As Single, isArabic As Boolean)

        Dim font As New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        Dim fontB As New Font("Tahoma", 10, System.Drawing.FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = font.GetHeight(graphics)
        Dim currentY As Single = startY
        Dim totalQty As Double = 0
        Dim totalNet As Double = 0

        ' Draw Category Wise Summary
        If e.Tables.Contains("item_summary") AndAlso e.Tables("item_summary").Rows.Count > 0 Then
            graphics.DrawString(Get_Trans("Category Wise Summary"), fontB, brush, startX, currentY)
            currentY += height * 1.5

            ' One row per distinct pair of group_id and the specification name for the current
            ' language.
            Dim uniqueGroups As DataTable = e.Tables("item_summary").DefaultView.ToTable(True, "group_id", If(isArabic, "specifications_ar_name", "specifications_en_name"))
            Dim sp As String = If(isArabic, "specifications_ar_name", "specifications_en_name")

            ' Draw Each Group


            For Each row As DataRow In uniqueGroups.Rows
                ' The sums cover every item_summary row with this group_id, whatever its
                ' specification name.
                Dim groupQuantity As Double = IsNull(e.Tables("item_summary").Compute("sum(qty)", "group_id = " & row("group_id")), 0)
                Dim groupNet As Double = IsNull(e.Tables("item_summary").Compute("sum(net_price)", "group_id = " & row("group_id")), 0)
                Dim iem_name As String = IsNull(row(sp), "")

                totalQty += groupQuantity
                totalNet += groupNet

                ' Draw Group
                graphics.DrawString($"{iem_name} - Qty: {groupQuantity}, Net Amt: {IsNullCurr(groupNet, True)}", font, brush, startX, currentY)
                currentY += height


            Next

            ' Draw Grand Totals
            graphics.DrawString($"Total Category Wise - Qty: {totalQty}, Net Amt: {IsNullCurr(totalNet, True)}", fontB, brush, startX, currentY)
        End If
        NextSectionY = If(currentY > startY, currentY + height * 2, startY)

    End Sub

    ''' <summary>
    ''' Sums item_summary net prices per cost_center_name and prints one line per center with a
    ''' non-zero sum, followed by their total.
    ''' </summary>
    Private Sub DrawItemCostCenterSummary(graphics As Graphics, e As DataSet, startX As Single, startY As Single)
        Dim font As New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        Dim fontB As New Font("Tahoma", 10, System.Drawing.FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = font.GetHeight(graphics)
        Dim currentY As Single = startY
        Dim totalNet As Double = 0

        ' Draw Item Cost Center Summary
        If e.Tables.Contains("item_summary") AndAlso e.Tables("item_summary").Rows.Count > 0 Then
            graphics.DrawString(Get_Trans("Cost Center Summary"), fontB, brush, startX, currentY)
            currentY += height * 1.5
            ' The distinct list has one row per cost center name, including at most one row for a
            ' null name.
            Dim costCenterTable As DataTable = e.Tables("item_summary").DefaultView.ToTable(True, "cost_center_name")
            ' The column is added only to this new distinct table, so the DataSet passed in is not
            ' changed.
            costCenterTable.Columns.Add("net_price", GetType(Decimal))

            For Each row As DataRow In costCenterTable.Rows
                ' A null name is shown as "Unknown". The filter below then matches the rows whose
                ' name is null, so those rows fall into that bucket.
                Dim costCenterName As String = IsNull(row("cost_center_name"), "Unknown")

                ' Single quotes are doubled for the filter expression. For example, the name
                ' O'Neil becomes cost_center_name='O''Neil'.
                Dim groupNetPrice As Double = IsNull(e.Tables("item_summary").Compute("sum(net_price)", If(row("cost_center_name") Is DBNull.Value, "cost_center_name IS NULL", $"cost_center_name='{costCenterName.Replace("'", "''")}'")), 0)

                row("net_price") = groupNetPrice

                ' A center whose sum is exactly 0 is neither printed nor added to the total, and
                ' it takes no vertical space.
                If groupNetPrice <> 0 Then
                    totalNet += groupNetPrice

                    ' Draw Cost Center Net Price
                    graphics.DrawString($"{costCenterName} - Net Amt: {IsNullCurr(groupNetPrice, True)}", font, brush, startX, currentY)
                    currentY += height
                End If
            Next

            ' Draw Total
            graphics.DrawString($"Total Cost Center: {IsNullCurr(totalNet, True)}", fontB, brush, startX, currentY)
        End If
        NextSectionY = If(currentY > startY, currentY + height * 2, startY)
    End Sub

    ''' <summary>
    ''' Prints each cash_tran row with its description and a signed amount, then a total of those
    ''' signed amounts.
    ''' </summary>
    Private Sub DrawCashTransactionsSummary(graphics As Graphics, e As DataSet, startX As Single, startY As Single)
        Dim font As New Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
        Dim fontB As New Font("Tahoma", 10, System.Drawing.FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        Dim height As Single = font.GetHeight(graphics)
        Dim currentY As Single = startY
        Dim totalTran As Double = 0

        ' Draw Cash Transactions Summary
        If e.Tables.Contains("cash_tran") AndAlso e.Tables("cash_tran").Rows.Count > 0 Then
            graphics.DrawString(Get_Trans("Cash Transactions [Pay In & Out]"), fontB, brush, startX, currentY)
            currentY += height * 1.5
            For Each row As DataRow In e.Tables("cash_tran").Rows
                Dim cashAmount As Double = IsNull(row("amt"), 0)
                Dim cashDescription As String = IsNull(row("descr"), "")
                ' A DBNull pay_type becomes an empty string through ToString, so it matches
                ' neither branch and its amount keeps its sign.
                Dim payType As String = row("pay_type").ToString()

                ' Determine if it's 'Cash Out' and if so, make the amount negative
                If payType = "Cash Out" Then
                    cashAmount *= -1 ' Multiply by -1 if 'Cash Out'
                ElseIf payType = "Cash In" Then
                    ' No change needed for 'Cash In'
                Else
                End If
                ' Example: Cash In of 30 and Cash Out of 50 give a printed total of -20. Rows of
                ' other pay types are added with their sign unchanged.
                totalTran += cashAmount

                ' Draw Cash Transaction Details
                graphics.DrawString($"{cashDescription} - Amt: {IsNullCurr(cashAmount, True)}", font, brush, startX, currentY)
                currentY += height
            Next
            graphics.DrawString($"Total Cash Transactions: {IsNullCurr(totalTran, True)}", fontB, brush, startX, currentY)
        End If
        NextSectionY = If(currentY > startY, currentY + height * 2, startY)

    End Sub
    ''' <summary>
    ''' Turns a cell value into display text. DBNull and Nothing both become "0.00", whatever
    ''' formatCurrency is. Every call in this class passes True, so values go through Decimal
    ''' conversion and the global currency_format.
    ''' </summary>
    Private Function IsNullCurr(value As Object, Optional formatCurrency As Boolean = False) As String
        If value Is DBNull.Value OrElse value Is Nothing Then
            Return "0.00"
        Else
            If formatCurrency Then
                ' CDec throws OverflowException for values outside the Decimal range.
                Return Format(CDec(value), currency_format)
            Else
                ' Without currency formatting the value's own ToString text is returned, so no
                ' rounding is applied.
                Return value.ToString()
            End If
        End If
    End Function
End Class
