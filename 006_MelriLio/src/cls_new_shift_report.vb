''' <summary>
''' Produces a shift-end report for a point-of-sale drawer shift as an HTML page, which is returned
''' as text, saved to a temp file or printed. The constructor loads the display flags into
''' _Print_Settings. GetDataSet runs a header query plus queries for the enabled sections into named
''' DataSet tables. GetData turns those tables into HTML and gates each section on the same flags,
''' so the two methods must stay in step. GetData also sets is_arabic, which Get_Trans reads to
''' choose Arabic or English labels and which switches the layout to right-to-left. PrintShift
''' switches the printer and page setup through SetDefaulPrinter and prints through a WebBrowser.
''' </summary>
Public Class cls_new_shift_report
    ''' <summary>
    ''' Filled by GetDataSet from the main form's company label and printed by GetData as the
    ''' report's top heading, so it only has a value once GetDataSet has run on this instance.
    ''' </summary>
    Public Property CompanyName As String
    ''' <summary>
    ''' After construction this points at the shared cachedPrintSettings object, so flag changes
    ''' made through one instance are seen by every instance holding the same object; only a failed
    ''' load gives an instance its own default object.
    ''' </summary>
    Public Property _Print_Settings As cls_x_z_report_settings
    ''' <summary>
    ''' Guards CacheRegistrySettings so the registry is read at most once per instance;
    ''' pageSetupMargins is written only there.
    ''' </summary>
    Private registrySettingsCached As Boolean = False
    Private pageSetupMargins As String
    ''' <summary>
    ''' Shared by all instances for the life of the process. This class sets it once, after the
    ''' first successful deserialization, and never clears it, so later changes to the stored branch
    ''' parameter are not picked up.
    ''' </summary>
    Private Shared cachedPrintSettings As cls_x_z_report_settings

    ''' <summary>
    ''' Reads the four page setup margins that WebBrowser printing uses from the current user's
    ''' registry and joins them as left;top;right;bottom. Missing values take the given defaults,
    ''' giving "0.25;0.5;0.25;0.5" when none are set.
    ''' </summary>
    Private Sub CacheRegistrySettings()
        If Not registrySettingsCached Then
            Dim regPath As String = "HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup"
            pageSetupMargins =
                My.Computer.Registry.GetValue(regPath, "margin_left", "0.25") & ";" &
                My.Computer.Registry.GetValue(regPath, "margin_top", "0.5") & ";" &
                My.Computer.Registry.GetValue(regPath, "margin_right", "0.25") & ";" &
                My.Computer.Registry.GetValue(regPath, "margin_bottom", "0.5")
            ' Set only after all four reads succeed, so an exception from the registry leaves the
            ' flag False and the next call tries again.
            registrySettingsCached = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the report section flags into _Print_Settings. The XML is deserialized only until one
    ''' call succeeds in the process; after that the shared result is reused.
    ''' </summary>
    Sub Set_Print_Settings()
        Try
            ' Avoid redundant deserialization
            If cachedPrintSettings Is Nothing Then
                ' Takes the "value" field of the first row returned for the report settings
                ' parameter. A null value becomes an empty string, which the serializer rejects
                ' with InvalidOperationException, sending control to the default-settings branch.
                Dim print_pref As String = IsNull(get_parameter(BranchParameters.cls_x_z_report_settings, False)(0)("value"), "")
                Using stringReader As New System.IO.StringReader(print_pref)
                    Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(cls_x_z_report_settings))
                    ' Assigned only when Deserialize returns, so a failed parse leaves the shared
                    ' cache as Nothing and the next instance tries again.
                    cachedPrintSettings = CType(serializer.Deserialize(stringReader), cls_x_z_report_settings)
                End Using
            End If
            _Print_Settings = cachedPrintSettings
        Catch ex As InvalidOperationException
            ' XmlSerializer reports malformed or empty XML as InvalidOperationException. The
            ' fallback object is not cached. Any other exception type, such as one from the
            ' parameter lookup, is not caught here and propagates out of the constructor.
            _Print_Settings = New cls_x_z_report_settings
        End Try
    End Sub
    ''' <summary>
    ''' Settings are loaded on construction so that GetDataSet and GetData can read the
    ''' _Print_Settings flags without first checking for Nothing.
    ''' </summary>
    Sub New()
        Set_Print_Settings()
    End Sub
#Region "Print"

    ''' <summary>
    ''' Fills a DataSet with one named table per report section, running only the queries whose
    ''' section flag is on; GetData reads the tables by these names. Each section has its own Try
    ''' with an empty Catch, so a failing query just leaves its table out of the DataSet while later
    ''' sections still load.
    ''' </summary>
    Function GetDataSet(branch_master_id As Integer, open_drawer_master_id As Integer) As DataSet
        Try
            ' Captured here rather than in GetData, so the heading shows the label text as it was
            ' when the data was fetched.
            CompanyName = frm_new_main.lbl_company_name.Text
            ' Every command below reuses this one connection; SqlDataAdapter.Fill opens it if it
            ' is closed and restores its earlier state after each fill.
            Dim cnn As SqlClient.SqlConnection = Get_Connection()
            Dim ds As New DataSet
            Dim cmd As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter
            Try
                ' The header query always runs, whatever the flags are set to; its "shift_header"
                ' table supplies the Shift Info. block.
                cmd = New SqlClient.SqlCommand("x_report_summary", cnn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                da = New SqlClient.SqlDataAdapter(cmd)
                ' Fill with a table name creates, or appends to, a DataTable of that name inside
                ' ds.
                da.Fill(ds, "shift_header")
            Catch ex As Exception
            End Try
            'shift Cash Report
            Try
                ' GetData reads the single row of "shift_details" for both the Cash Report block
                ' and the Sales Summary block.
                If _Print_Settings.Display_Shift_Cash_Report = True Then
                    cmd = New SqlClient.SqlCommand("x_Display_Shift_Cash_Report", cnn)
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@branch_master_id", branch_master_id)
                    cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                    da = New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(ds, "shift_details")
                End If
            Catch ex As Exception
            End Try
            'shift Payment Mode Summary
            Try
                If _Print_Settings.Display_Shift_Payment_Mode_Summary = True Then
                    cmd = New SqlClient.SqlCommand("x_Display_Shift_Payment_Mode_Summary", cnn)
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@branch_master_id", branch_master_id)
                    cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                    da = New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(ds, "payment_mode")
                End If
            Catch ex As Exception
            End Try
            'shift Order Mode Summary
            Try
                If _Print_Settings.Display_Shift_Order_Mode_Summary = True Then
                    cmd = New SqlClient.SqlCommand("x_Display_Shift_Order_Mode_Summary", cnn)
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@branch_master_id", branch_master_id)
                    cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                    da = New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(ds, "order_mode")
                End If
            Catch ex As Exception
            End Try
            'shift Vat Summary
            Try
                If _Print_Settings.Display_Shift_Vat_Summary = True Then
                    cmd = New SqlClient.SqlCommand("x_Display_Shift_Vat_Summary", cnn)
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@branch_master_id", branch_master_id)
                    cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                    da = New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(ds, "vat_summary")
                End If
            Catch ex As Exception
            End Try
            'sold Items
            Try
                ' One query serves both the item and category sections, so it runs when either
                ' flag is on. GetData's cost center block also groups this same table.
                If _Print_Settings.Display_Shift_Items_Summary = True Or _Print_Settings.Display_Shift_Category_Summary = True Then
                    cmd = New SqlClient.SqlCommand("x_Display_Shift_Items_Summary", cnn)
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@branch_master_id", branch_master_id)
                    cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                    da = New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(ds, "item_summary")
                End If
            Catch ex As Exception
            End Try
            'shift Cost Center Summary
            Try
                If _Print_Settings.Display_Shift_Cost_Center_Summary = True Then
                End If
            Catch ex As Exception
            End Try
            'shift cash transaction in/out
            Try
                If _Print_Settings.Display_Shift_Cash_Transactions_Summary = True Then
                    ' Built as plain SQL text rather than a stored procedure; it filters by branch
                    ' and, when a drawer id is given, also by drawer.
                    Dim txt = " select amt,descr,pay_type from pos_cash_trans  "
                    txt &= " WHERE branch_master_id= " & branch_master_id
                    ' A drawer id of 0 drops the drawer filter. For example, branch 3 with drawer
                    ' 0 yields "WHERE branch_master_id= 3", which lists every cash transaction of
                    ' that branch.
                    If open_drawer_master_id <> 0 Then
                        txt &= " and " & " pos_cash_trans.open_drawer_master_id = " & open_drawer_master_id
                    End If
                    cmd = New SqlClient.SqlCommand(txt, cnn)
                    cmd.CommandType = CommandType.Text
                    da = New SqlClient.SqlDataAdapter(cmd)
                    ' Rows carry amt, descr and pay_type; GetData later signs amt according to
                    ' pay_type.
                    da.Fill(ds, "cash_tran")
                End If
            Catch ex As Exception
            End Try


            ' At this point da and cmd are the last adapter and command created above; the
            ' connection is closed only when control reaches here.
            cnn.Close()
            cnn.Dispose()
            da.Dispose()
            cmd.Dispose()
            GC.Collect()
            Return ds
        Catch ex As Exception
            ' On any uncaught exception the user sees the message and the function ends without a
            ' Return, so the caller receives Nothing.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function
    ''' <summary>
    ''' Collapses SourceTable to one row per distinct combination of its non-summary columns and
    ''' fills each summary column with a total taken from SourceTable. Totals are matched by
    ''' item_master_id, so SourceTable must have that column, and rows sharing an item_master_id get
    ''' the same total even if their other grouping columns differ.
    ''' </summary>
    Function CreateGroupByTable(SourceTable As DataTable, SummaryFieldList As List(Of DataColumn)) As DataTable
        Dim GroupByColNameList As New List(Of String)
        Dim SummaryFieldNameList As New List(Of String)
        'Saves All Summary Field Name in List(of String)
        For Each col In SummaryFieldList
            SummaryFieldNameList.Add(col.ColumnName)
        Next
        ' Saves All Column Name except summary Fiels in List(of String)
        For Each col As DataColumn In SourceTable.Columns
            ' Every column not named in SummaryFieldList becomes a grouping column; the match is
            ' by exact column name.
            If Not SummaryFieldNameList.Contains(col.ColumnName) Then
                'It is Candidate For GroupBy Column
                GroupByColNameList.Add(col.ColumnName)
            End If
        Next
        'Make New DataTable with DISTINCT and GroupBy Columns
        Dim dt As DataTable = SourceTable.DefaultView.ToTable(True, GroupByColNameList.ToArray)
        'Add All SummaryField Columns To DistincTable 
        For Each col In SummaryFieldList
            ' Copies name, type, expression and mapping from the source column; the new column
            ' starts empty on every distinct row.
            dt.Columns.Add(New System.Data.DataColumn(col.ColumnName, col.DataType, col.Expression, col.ColumnMapping))
        Next
        dt.AcceptChanges()
        'For Each Summary Field set Total to Distinct DataTable
        For Each dr As DataRow In dt.Rows
            For Each col In SummaryFieldList
                ' Example: source rows (item_master_id 5, "Tea", qty 2) and (5, "Tea", qty 3),
                ' with qty as the summary field, give one distinct row (5, "Tea"). Its qty becomes
                ' sum(qty) over the rows where item_master_id='5' and qty is not null, which is 5.
                dr.Item(col.ColumnName) = Convert.ToDouble(SourceTable.Compute("sum(" & col.ColumnName & ")", "item_master_id='" & dr("item_master_id") & "'" & " and " & col.ColumnName & " is not null "))
            Next
        Next
        ' Accepts the summed values so the returned table carries no pending changes.
        dt.AcceptChanges()
        Return dt
    End Function
    ''' <summary>
    ''' Builds the report, writes it to a freshly reserved temp .html file and returns that file's
    ''' full path; on error it shows the message and returns Nothing. The drawer id comes first here
    ''' but is passed second to GetDataSet.
    ''' </summary>
    Function GetHTMLFile(open_drawer_master_id As Integer, branch_master_id As Integer, branch_name As String) As String
        Try
            Dim ds As DataSet = GetDataSet(branch_master_id, open_drawer_master_id)
            Dim HTML As String = GetData(ds, branch_name)
            ' GetTempFile has already created the empty file, so WriteAllText overwrites the
            ' reserved file rather than racing another writer for the name.
            Dim HTML_PATH As String = GetTempFile("html")
            System.IO.File.WriteAllText(HTML_PATH, HTML)
            Return HTML_PATH
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Function
    ''' <summary>
    ''' Does the same work as GetHTMLFile but returns the HTML text itself and writes nothing to
    ''' disk.
    ''' </summary>
    Function GetHTML(open_drawer_master_id As Integer, branch_master_id As Integer, branch_name As String) As String
        Try
            Dim ds As DataSet = GetDataSet(branch_master_id, open_drawer_master_id)
            Return GetData(ds, branch_name)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Function
    ''' <summary>
    ''' Assigned only by PrintShift; it holds the exact HTML handed to the browser for the last
    ''' print.
    ''' </summary>
    Public Property PrintedHTML As String

    ''' <summary>
    ''' Prints the report on the named printer. The data and HTML are built first, then the printer
    ''' and page setup are switched, and finally a new WebBrowser loads the HTML and prints it.
    ''' </summary>
    Sub PrintShift(printer_name As String, open_drawer_master_id As Integer, branch_master_id As Integer, branch_name As String)

        Try
            Dim ds As DataSet = GetDataSet(branch_master_id, open_drawer_master_id)
            Dim HTML As String = GetData(ds, branch_name)
            ' Changes the current user's default printer and the IE page setup registry values
            ' before printing, because the WebBrowser prints to the default printer using those
            ' settings.
            SetDefaulPrinter(printer_name)
            myweb = New WebBrowser
            myweb.AllowNavigation = True
            ' Setting DocumentText loads the page asynchronously; the DocumentCompleted handler
            ' attached below prints it once loading has finished.
            myweb.DocumentText = HTML
            PrintedHTML = HTML
            ' Attached after DocumentText is set; loading completes later on the UI message loop,
            ' so the event still reaches this handler.
            AddHandler myweb.DocumentCompleted, AddressOf PrintDocument
            myweb.Print()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' GetData sets this at the start of every call from the default language. Get_Trans reads it,
    ''' so labels translated outside GetData use whatever value the last GetData call left.
    ''' </summary>
    Public Property is_arabic As Boolean = False
    ''' <summary>
    ''' Maps a fixed set of English report labels to Arabic when is_arabic is True and otherwise
    ''' returns the input unchanged. In Arabic mode the key must equal a Case string exactly. A key
    ''' with no matching Case leaves the Select without a Return, so the function yields Nothing,
    ''' which concatenates into the HTML as an empty string.
    ''' </summary>
    Function Get_Trans(vl As String) As String
        If is_arabic = True Then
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
            End Select
        Else
            Return vl
        End If
    End Function
    ''' <summary>
    ''' Assembles the whole report as one HTML string: a style block sized from the receipt
    ''' settings, a heading with company, branch and title, then the sections in a fixed order. Each
    ''' section is emitted only when its _Print_Settings flag is on. Tables are read by the names
    ''' GetDataSet gives them, so a section turned on here needs its table loaded there.
    ''' </summary>
    Private Function GetData(e As DataSet, branch_name As String) As String
        ' The paper width and the four global margins come from the receipt settings object and
        ' are written into the CSS in millimetres.
        Dim setting As cls_receipt_settings = Receipt_Settings
        ' Sets is_arabic before any Get_Trans call, so every label in this run uses one language.
        If default_language_master_id = language_master.Arabic Then
            is_arabic = True
        Else
            is_arabic = False
        End If
        '---------Header--------
        Dim header As String = Get_Trans("Shift End Report")
        ' The meta tags declare UTF-8 for the Arabic labels and ask the embedded IE engine for
        ' edge mode, so the CSS renders in its newest standards mode.
        Dim receiptContent As String =
                    "<!DOCTYPE html>

        <html>
            <head>
                <meta charset='UTF-8'>
                    <meta http-equiv="" X-UA-Compatible"" content="" IE=edge,chrome=1"">
                        <meta name='viewport' content='width=device-width, initial-scale=1.0'>
                            <style>
         
@media print { "

        ' In Arabic mode the print rule keeps the page itself left-to-right, while the .receipt
        ' block below switches to right-to-left, so only the report content is mirrored.
        If is_arabic = True Then
            receiptContent &= "html { direction:ltr;}"
        End If
        ' The same width and margins are applied to the print rule, the body and .receipt. With an
        ' 80 mm paper width and 2 mm margins, each rule gets "width: 80mm" and "margin-left:2mm",
        ' and likewise for the other sides.
        receiptContent &=
"
    .hidden-print,
    .hidden-print * {
        display: none !important;
  width:  " & setting.PeperSize.Width & "mm ;
   margin-bottom: " & setting.Global_Bottom_Margin & "mm; margin-left:" & setting.Global_Left_Margin & "mm; margin-right: " & setting.Global_Right_Margin & "mm; margin-top: " & setting.Global_Top_Margin & "mm; 

    }; padding: 0px;margin: 0px;

}


            *{
padding: 0px;margin: 0px;
}
        body {
  width:  " & setting.PeperSize.Width & "mm ;
      margin-bottom: " & setting.Global_Bottom_Margin & "mm; margin-left:" & setting.Global_Left_Margin & "mm; margin-right: " & setting.Global_Right_Margin & "mm; margin-top: " & setting.Global_Top_Margin & "mm; 


            font-family: 'tahoma', sans-serif ;
            font-size:  small;
padding: 0px;margin: 0px;
        }

        .receipt {  "


        If is_arabic = True Then
            receiptContent &= "direction:  rtl;"
        Else
            receiptContent &= "direction:  ltr;"
        End If
        receiptContent &=
            "

  width:  " & setting.PeperSize.Width & "mm ;
         margin-bottom: " & setting.Global_Bottom_Margin & "mm; margin-left:" & setting.Global_Left_Margin & "mm; margin-right: " & setting.Global_Right_Margin & "mm; margin-top: " & setting.Global_Top_Margin & "mm; 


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
        ' Values align left in Arabic and right in English, which puts them at the edge opposite
        ' their labels in each reading direction.
        If is_arabic = True Then
            receiptContent &= "text-align:  left"
        Else
            receiptContent &= "text-align:  Right"
        End If
        receiptContent &=
        "}


        caption{
            margin-top:  10px;
            padding:  5px;
            border:  black double thin;
            background-color:  lightyellow

        }

        </style>"
        receiptContent &= "    
        </head>
            <body>"
        receiptContent &= " <!-- START RECEIPT -->
                <div class='receipt'> "
        ' CompanyName comes from the last GetDataSet call on this instance and branch_name from
        ' the caller; both are placed into the markup as given.
        receiptContent &= "<h2 style='text-align:  center'>" & CompanyName & "</h2>
                    <h3 style='text-align:  center'>" & branch_name & "</h3>
                    <h3 style='text-align:  center'>" & header & "</h3>
                    <div class='col-md-8' style='border-bottom: 1px solid black;  height: 2px;width: 100%'></div>"
        '------------End Of Header--------------
        'Open Drawer Header
        Dim rec As DataRow
        receiptContent &= "<table class='header_table' style='  width: 100%;  '>"
        receiptContent &= "<caption>" & Get_Trans("Shift Info.") & "</caption>"
        ' Only the first header row is shown; an empty result leaves the Shift Info. table with
        ' just its caption.
        If e.Tables("shift_header").Rows.Count > 0 Then
            rec = e.Tables("shift_header").Rows(0)
            'cashier name
            receiptContent &= "<tr Class='header_table_row'>"
            ' These header labels are fixed English text and do not pass through Get_Trans.
            receiptContent &= "<td class='header_table_head'>Cashier:</td><td class='header_table_value'> " & IsNull(rec("emp_name"), "") & "</td>"
            receiptContent &= "</tr>"
            'Shift ID
            receiptContent &= "<tr class='header_table_row'>"
            receiptContent &= "<td class='header_table_head'>Shift ID</td><td class='header_table_value'>  " & IsNull(rec("open_drawer_master_id"), "") & "</td> "
            receiptContent &= "</tr>"
            'open_time
            receiptContent &= "<tr class='header_table_row'>"
            receiptContent &= "<td class='header_table_head'> Start Time</td><td class='header_table_value'>" & IsNull(rec("open_time"), "") & "</td>"
            receiptContent &= "</tr>"
            'close_time
            receiptContent &= "<tr class='header_table_row'>"
            receiptContent &= "<td class='header_table_head'> Close Time</td><td class='header_table_value'>" & IsNull(rec("close_time"), "") & "</td>"
            receiptContent &= "</tr>"
            'POS Name
            receiptContent &= "<tr class='header_table_row'>"
            receiptContent &= "<td class='header_table_head'> POS Name</td><td class='header_table_value'>" & IsNull(rec("sys_pos_name"), "") & "</td>"
            receiptContent &= "</tr>"
        End If
        receiptContent &= "</table>"
        If _Print_Settings.Display_Shift_Cash_Report = True Then
            ' Add table for Open Cash Report
            receiptContent &= " <table Class='cash_report' style='  width: 100%;  '>"
            receiptContent &= "<caption> " & Get_Trans("Cash Report") & "</caption>"
            ' The cash report reads one row. Its lines run open cash, plus cash sales, minus cash
            ' out, plus cash in, minus the declared closing cash. The last line, short or excess,
            ' is taken straight from the row rather than computed here.
            If e.Tables("shift_details").Rows.Count > 0 Then
                rec = e.Tables("shift_details").Rows(0)
                'cash_in
                receiptContent &= "<tr Class='cash_report_row'>"
                receiptContent &= "<td Class='cash_report_head'>" & Get_Trans("Open Cash") & "</td><td class='cash_report_value'> " & IsNull_Curr(rec("cash_in"), True) & "</td> "
                receiptContent &= "</tr>"
                'cash_sales
                receiptContent &= "<tr Class='cash_report_row'>"
                receiptContent &= " <td Class='cash_report_head'>" & Get_Trans("+ Cash Sales") & "</td><td Class='cash_report_value'> " & IsNull_Curr(rec("cash_sales"), True) & "</td> "
                receiptContent &= " </tr>"
                'pay_cash_out
                receiptContent &= " <tr Class='cash_report_row'>"
                receiptContent &= "    <td Class='cash_report_head'>" & Get_Trans("- Cash out") & "</td><td Class='cash_report_value'> " & IsNull_Curr(rec("pay_cash_out"), True) & "</td> "
                receiptContent &= "</tr>"
                'pay_cash_in
                receiptContent &= " <tr Class='cash_report_row'>"
                receiptContent &= "   <td Class='cash_report_head'>" & Get_Trans("+ Cash In") & "</td><td Class='cash_report_value'> " & IsNull_Curr(rec("pay_cash_in"), True) & "</td> "
                receiptContent &= " </tr>  "
                'declare_cash
                receiptContent &= " <tr Class='cash_report_row'>"
                receiptContent &= "   <td Class='cash_report_head'>" & Get_Trans("- Closing Cash") & "</td><td Class='cash_report_value'>" & IsNull_Curr(rec("declare_cash"), True) & "</td> "
                receiptContent &= " </tr> "
                'short_excess
                receiptContent &= " <tr Class='cash_report_row'>"
                receiptContent &= "     <td Class='cash_report_head'>" & Get_Trans("= Short Or Excess") & "</td><td Class='cash_report_value'>" & IsNull_Curr(rec("short_excess"), True) & "</td> "
                receiptContent &= " </tr> "
            End If
            receiptContent &= "  </table>"
        End If
        '-----------------------------------------------------
        ' Add table for Sales Summary
        If _Print_Settings.Display_Shift_Sales_Summary = True Then
            ' Reuses row 0 of "shift_details". When that table has no rows the whole Sales Summary
            ' is omitted, caption included, whereas the Cash Report still prints its caption.
            If e.Tables("shift_details").Rows.Count > 0 Then
                rec = e.Tables("shift_details").Rows(0)
                receiptContent &= "<table Class='sales_summary' style='  width: 100%;  '>"
                receiptContent &= "<caption> " & Get_Trans("Sales Summary") & "</caption>"
                'total_line_discount
                receiptContent &= " <tr Class='sales_summary_row'>"
                receiptContent &= "   <td Class='sales_summary_head'>" & Get_Trans("Total Discount") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(rec("total_line_discount"), True) & "</td> "
                receiptContent &= " </tr>"
                'total_vat_amt
                receiptContent &= " <tr Class='sales_summary_row'>"
                receiptContent &= "   <td Class='sales_summary_head'>" & Get_Trans("Total VAT") & "</td><td Class='sales_summary_value'>" & IsNull_Curr(rec("total_vat_amt"), True) & "</td> "
                receiptContent &= " </tr>"
                'total_return
                receiptContent &= " <tr Class='sales_summary_row'>"
                receiptContent &= "     <td Class='sales_summary_head'>" & Get_Trans("Total Returns") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(rec("total_return"), True) & "</td> "
                receiptContent &= " </tr>"
                'total_modify
                receiptContent &= " <tr Class='sales_summary_row'>"
                receiptContent &= "     <td Class='sales_summary_head'>" & Get_Trans("Total Modified") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(rec("total_modify"), True) & "</td> "
                receiptContent &= "  </tr>  "
                'total_service_charge
                receiptContent &= "  <tr Class='sales_summary_row'>"
                receiptContent &= "     <td Class='sales_summary_head'>" & Get_Trans("Total Service Charge") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(rec("total_service_charge"), True) & "</td> "
                receiptContent &= " </tr> "
                'pending_order
                receiptContent &= "  <tr Class='sales_summary_row'>"
                ' Counts use IsNull with 0 and print unformatted, while money values go through
                ' IsNull_Curr.
                receiptContent &= "      <td Class='sales_summary_head'>" & Get_Trans("Count Of Open Orders") & "</td><td Class='sales_summary_value'> " & IsNull(rec("pending_order"), 0) & "</td> "
                receiptContent &= "  </tr>"
                'pending_amt
                receiptContent &= " <tr Class='sales_summary_row'>"
                receiptContent &= "    <td Class='sales_summary_head'>" & Get_Trans("Amount Of Open Orders") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(rec("pending_amt"), True) & "</td> "
                receiptContent &= "  </tr>"
                'guest_count
                receiptContent &= "   <tr Class='sales_summary_row'>"
                receiptContent &= "      <td Class='sales_summary_head'>" & Get_Trans("Count Of Guest") & "</td><td Class='sales_summary_value'> " & IsNull(rec("guest_count"), 0) & "</td> "
                receiptContent &= "  </tr>"
                'order_count
                receiptContent &= "   <tr Class='sales_summary_row'>"
                receiptContent &= "     <td Class='sales_summary_head'>" & Get_Trans("Count Of Closed Orders") & "</td><td Class='sales_summary_value'> " & IsNull(rec("order_count"), 0) & "</td> "
                receiptContent &= "   </tr> "
                'order_amt
                receiptContent &= "   <tr Class='sales_summary_row' style=' font-size:  large'>"
                receiptContent &= "     <td Class='sales_summary_head'>" & Get_Trans("Total Orders Amount") & "</td><td Class='sales_summary_value'> " & IsNull_Curr(rec("order_amt"), True) & "</td> "
                receiptContent &= "  </tr> "
                receiptContent &= " </table>"
            End If
        End If
        '----------------------------------------------------------
        ' Add table for Paymet Mode Summary
        If _Print_Settings.Display_Shift_Payment_Mode_Summary = True Then
            receiptContent &= "<table Class='payment_mode_summary' style='  width: 100%;  '>"
            receiptContent &= "<caption>" & Get_Trans("Payment Mode Summary") & "</caption>"
            ' Running total for the footer row, where a null amt adds 0; rows of 100 and 50 give a
            ' footer of 150.
            Dim payment_mode_summary_total As Double = 0
            'payment_mode_summary
            For Each rec In e.Tables("payment_mode").Rows
                payment_mode_summary_total += IsNull(rec("amt"), 0)
                receiptContent &= "<tr Class='payment_mode_summary_row'>"
                'each row
                Dim payment_mode_name As String
                ' The display name column is chosen by language here, unlike the item and group
                ' names further down.
                If is_arabic = True Then
                    payment_mode_name = IsNull(rec("branch_payment_type_ar_name"), "")
                Else
                    payment_mode_name = IsNull(rec("branch_payment_type_en_name"), "")
                End If
                receiptContent &= "<td Class='payment_mode_summary_head'> " & payment_mode_name & " </td><td Class='payment_mode_summary_value'> " & IsNull_Curr(rec("amt"), True) & " </td> "
                receiptContent &= "    </tr>"

            Next
            receiptContent &= " <tr Class='payment_mode_summary_row' style=' font-size  small'>"
            receiptContent &= "     <td Class='payment_mode_summary_head'>" & Get_Trans("Total Payment Mode") & "</td><td class='payment_mode_summary_value'>" & IsNull_Curr(payment_mode_summary_total, True) & "</td> "
            receiptContent &= "  </tr> "
            receiptContent &= "  </table>"
        End If
        '-----------------------------------------------------------
        ' Add table for Order Mode Summary
        If _Print_Settings.Display_Shift_Order_Mode_Summary = True Then
            receiptContent &= "<table Class='order_mode_summary' style='  width: 100%;  '>"
            receiptContent &= "<caption>" & Get_Trans("Order Mode Summary") & "</caption>"
            receiptContent &= " <tr>"
            receiptContent &= " <th style=' border:  lightgray double thin'> Mode</th>"
            receiptContent &= "    <th style=' border:  lightgray double thin'> Count</th>"
            receiptContent &= "     <th style=' border:  lightgray double thin'> Amount</th>"
            ' Both a count and an amount are totalled so the footer fills the three columns. For
            ' example, modes with counts 4 and 6 and amounts 40 and 90 give a footer of 10 and
            ' 130.
            Dim order_mode_summary_total As Double = 0
            Dim order_mode_summary_count As Integer = 0
            For Each rec In e.Tables("order_mode").Rows
                order_mode_summary_total += IsNull(rec("amt"), 0)
                order_mode_summary_count += IsNull(rec("count"), 0)
                receiptContent &= "<tr Class='order_mode_summary_row'>"

                Dim order_mode_name As String
                If is_arabic = True Then
                    order_mode_name = IsNull(rec("job_order_mode_ar_name"), "")
                Else
                    order_mode_name = IsNull(rec("job_order_mode_en_name"), "")
                End If
                receiptContent &= "  <td Class='order_mode_summary_head'>" & order_mode_name & "</td><td class='order_mode_summary_value'>" & IsNull(rec("count"), 0) & "</td><td class='order_mode_summary_value'> " & IsNull_Curr(rec("amt"), True) & "</td> "
                receiptContent &= "</tr>"
            Next
            receiptContent &= "  <tr Class='order_mode_summary_row' style=' font-size:  small'>"
            receiptContent &= "  <td Class='order_mode_summary_head'>" & Get_Trans("Total Order Mode") & "</td><td class='order_mode_summary_value'>" & order_mode_summary_count & "</td><td class='order_mode_summary_value'>" & IsNull_Curr(order_mode_summary_total, True) & "</td> "
            receiptContent &= "  </tr> "
            receiptContent &= "  </table>"
        End If
        '------------------------------------------------------------
        ' Add table for Tax Summary
        If _Print_Settings.Display_Shift_Vat_Summary = True Then
            receiptContent &= " <table Class='vat_summary' style='  width: 100%;  '>"
            receiptContent &= " <caption>" & Get_Trans("VAT Summary") & "</caption>"
            receiptContent &= " <tr>"
            receiptContent &= " <th style=' border:  lightgray double thin'> VAT</th>"
            receiptContent &= " <th style=' border:  lightgray double thin ; text-align:  right'> Net Price</th>"
            receiptContent &= " <th style=' border:  lightgray double thin ; text-align:  right'> VAT AMT</th>"
            receiptContent &= " </tr> "
            Dim total_net_price As Double = 0
            Dim total_vat_amt As Double = 0
            For Each rec In e.Tables("vat_summary").Rows
                Dim vat_name As String
                ' vat_mode values 0, 1 and 2 map to fixed English labels; any other value leaves
                ' vat_name unassigned, so that row's label cell is empty.
                Select Case rec("vat_mode")
                    Case 0
                        vat_name = "Zero VAT"
                    Case 1
                        vat_name = "Exclude Vat"
                    Case 2
                        vat_name = "Include Vat"
                End Select
                ' Nulls count as 0 in both footer totals.
                total_net_price += IsNull(rec("net_price"), 0)
                total_vat_amt += IsNull(rec("vat_amt"), 0)

                receiptContent &= "<tr Class='vat_summary_row'>"
                receiptContent &= "<td Class='order_mode_summary_head'> " & vat_name & "</td><td Class='vat_summary_value'>" & IsNull_Curr(rec("net_price"), True) & "</td><td Class='vat_summary_value'> " & IsNull_Curr(rec("vat_amt"), True) & "    </td> "
                receiptContent &= " </tr>"
            Next
            receiptContent &= " <tr Class='vat_summary_row' style=' font-size:  small'>"
            receiptContent &= " <td Class='vat_summary_head'>" & Get_Trans("Vat Summary") & "</td><td Class='vat_summary_value'>" & IsNull_Curr(total_net_price, True) & "</td><td Class='vat_summary_value'> " & IsNull_Curr(total_vat_amt, True) & "</td> "
            receiptContent &= " </tr> "
            receiptContent &= "  </table>"
        End If
        '-------------------------------------------------------
        ' Add table for Item Sold Summary
        If _Print_Settings.Display_Shift_Items_Summary = True Then
            ' Distinct groups of the sold items; each group becomes a bold heading row followed by
            ' its items.
            Dim qt As System.Data.DataTable = e.Tables("item_summary").DefaultView.ToTable(True, "group_id", "specifications_en_name", "specifications_ar_name")
            receiptContent &= "<table Class='item_summary' style='  width: 100%;  '>"
            receiptContent &= " <caption>" & Get_Trans("Item Sold Summary") & "</caption>"
            receiptContent &= " <tr>"
            receiptContent &= " <th style=' border:  lightgray double thin '> Name</th>"
            receiptContent &= "  <th style=' border:  lightgray double thin; text-align:  right'> Qty</th>"
            receiptContent &= "  <th style=' border:  lightgray double thin ; text-align:  right'> Net Amt.</th>"
            receiptContent &= " </tr>"
            Dim total_qty As Double = 0
            Dim total_net_price As Double = 0
            For Each rec In qt.Rows
                ' Group totals are computed over every row of the group with DataTable.Compute,
                ' and the result is passed through IsNull with 0. For example, group 7 with rows
                ' of qty 2 and 3 shows 5.
                Dim qty As Double = IsNull(e.Tables("item_summary").Compute("sum(qty)", "group_id = " & rec("group_id")), 0)
                Dim net_price As Double = IsNull(e.Tables("item_summary").Compute("sum(net_price)", "group_id = " & rec("group_id")), 0)
                Dim item_name As String = IsNull(rec("specifications_en_name"), "")
                total_qty += qty
                total_net_price += net_price
                receiptContent &= " <tr Class='item_summary_row'>"
                ' Group headings use the English specification name in both languages.
                receiptContent &= "    <td Class='group' style=' text-align:  center; font-weight:  bold; border-radius:  5px; border: black dashed thin'>" & item_name & "</td><td Class='vat_summary_value'>" & qty & "</td><td Class='vat_summary_value'> " & IsNull_Curr(net_price, True) & "</td>"
                receiptContent &= " </tr>"
                ' Each group_id in qt was taken from this same table, so Select finds rows for it
                ' and CopyToDataTable, which throws on an empty selection, has rows to copy.
                Dim dx As System.Data.DataTable = e.Tables("item_summary").Select("group_id = " & rec("group_id")).CopyToDataTable()
                ' Item rows are made distinct on id, name, qty and net_price together, so source
                ' rows that are identical in all four print as one line.
                For Each rec2 As System.Data.DataRow In dx.DefaultView.ToTable(True, "item_master_id", "item_master_en_name", "qty", "net_price").Rows
                    receiptContent &= " <tr Class='item_summary_row'>"
                    receiptContent &= "    <td Class='item_summary_head'>" & IsNull(rec2("item_master_en_name"), "") & "</td><td Class='vat_summary_value'>" & IsNull(rec2("qty"), 0) & "</td><td Class='vat_summary_value'> " & IsNull_Curr(rec2("net_price"), True) & "</td> "
                    receiptContent &= " </tr>"
                Next
            Next
            receiptContent &= "  <tr Class='item_summary_row' style=' font-size:  small'>"
            ' These totals are the sums of the group heading figures computed above, not sums of
            ' the printed item lines.
            receiptContent &= "    <td Class='item_summary_head'>" & Get_Trans("Total Sold Items") & "</td><td Class='vat_summary_value'>" & total_qty & "</td><td Class='vat_summary_value'>" & IsNull_Curr(total_net_price, True) & "</td> "
            receiptContent &= " </tr> "
            receiptContent &= "  </table>"
        End If
        '----------------------------------------------------------
        ' Add table for Category Wise Summary
        If _Print_Settings.Display_Shift_Category_Summary = True Then
            ' Uses the same grouping as the item section but prints only the group heading rows
            ' and their totals.
            Dim qt As System.Data.DataTable = e.Tables("item_summary").DefaultView.ToTable(True, "group_id", "specifications_en_name", "specifications_ar_name")

            receiptContent &= "<table Class='item_summary' style='  width: 100%;  '>"
            receiptContent &= " <caption>" & Get_Trans("Category Wise Summary") & "</caption>"
            receiptContent &= " <tr>"
            receiptContent &= " <th style=' border:  lightgray double thin '> Name</th>"
            receiptContent &= "  <th style=' border:  lightgray double thin; text-align:  right'> Qty</th>"
            receiptContent &= "  <th style=' border:  lightgray double thin ; text-align:  right'> Net Amt.</th>"
            receiptContent &= " </tr>"
            Dim total_qty As Double = 0
            Dim total_net_price As Double = 0
            For Each rec In qt.Rows
                Dim qty As Double = IsNull(e.Tables("item_summary").Compute("sum(qty)", "group_id = " & rec("group_id")), 0)
                Dim net_price As Double = IsNull(e.Tables("item_summary").Compute("sum(net_price)", "group_id = " & rec("group_id")), 0)
                Dim item_name As String = IsNull(rec("specifications_en_name"), "")
                total_qty += qty
                total_net_price += net_price
                receiptContent &= " <tr Class='item_summary_row'>"
                receiptContent &= "    <td Class='group' style=' text-align:  center; font-weight:  bold; border-radius:  5px; border: black dashed thin'>" & item_name & "</td><td Class='vat_summary_value'>" & qty & "</td><td Class='vat_summary_value'> " & IsNull_Curr(net_price, True) & "</td>"
                receiptContent &= " </tr>"
            Next
            receiptContent &= "  <tr Class='item_summary_row' style=' font-size:  small'>"
            receiptContent &= "    <td Class='item_summary_head'>" & Get_Trans("Total Category Wise") & "</td><td Class='vat_summary_value'>" & total_qty & "</td><td Class='vat_summary_value'>" & IsNull_Curr(total_net_price, True) & "</td> "
            receiptContent &= " </tr> "
            receiptContent &= "  </table>"
        End If
        '----------------end of Item Group Summary--------------
        ' Add table for cost center Summary
        If _Print_Settings.Display_Shift_Cost_Center_Summary = True Then
            receiptContent &= "<table Class='cost_center_summary' style='  width: 100%;  '>"
            receiptContent &= "<caption>" & Get_Trans("Cost Center Summary") & "</caption>"
            Dim cost_center_summary_total As Double = 0
            ' One row per distinct cost center name among the sold items, with a new net_price
            ' column that is filled from Compute below.
            Dim qt As System.Data.DataTable = e.Tables("item_summary").DefaultView.ToTable(True, "cost_center_name")
            qt.Columns.Add("net_price", GetType(Decimal))
            'cost_center_summary
            For Each rec In qt.Rows
                'set net price
                rec("net_price") = IsNull(e.Tables("item_summary").Compute("sum(net_price)", "cost_center_name='" & IsNull(rec("cost_center_name"), "") & "'"), 0)
                ' Cost centers whose total is zero are left out of both the rows and the total;
                ' with Kitchen at 120 and Bar at 0, only Kitchen prints and the footer shows 120.
                If Not IsNull(rec("net_price"), 0) = 0 Then
                    cost_center_summary_total += IsNull(rec("net_price"), 0)
                    receiptContent &= "<tr Class='item_summary_row'>"
                    'each row
                    receiptContent &= "<td Class='item_summary_head'>" & IsNull(rec("cost_center_name"), "Unknown") & "</td><td Class='vat_summary_value'>" & IsNull_Curr(rec("net_price"), True) & "</td> "
                    receiptContent &= "</tr>"
                End If
            Next
            receiptContent &= "<tr Class='item_summary_row' style=' font-size:  small'>"
            receiptContent &= "<td Class='item_summary_head'>" & Get_Trans("Total Cost Center") & "</td><td class='vat_summary_value'>" & IsNull_Curr(cost_center_summary_total, True) & "</td> "
            receiptContent &= "</tr> "
            receiptContent &= " </table>"
        End If
        '------------------------------------------
        ' Add table for Cash Transaction
        If _Print_Settings.Display_Shift_Cash_Transactions_Summary = True Then
            receiptContent &= "<table Class='cash_tran_summary' style='  width: 100%;  '>"
            receiptContent &= "<caption>" & Get_Trans("Cash Transactions[Pay In & Out]") & "</caption>"
            Dim cash_tran_total As Double = 0
            ' Unlocked so the signed amounts can be written back into the rows; the DataSet passed
            ' in is changed itself, not a copy.
            e.Tables("cash_tran").Columns("amt").ReadOnly = False
            For Each rec In e.Tables("cash_tran").Rows
                ' pay_type must be exactly "Cash Out" or "Cash In"; any other value leaves amt as
                ' it was loaded.
                Select Case rec("pay_type")
                    Case "Cash Out"
                        ' Cash Out amounts are negated in place. With Cash In of 200 and Cash Out
                        ' of 50, the rows print 200 and -50 and the footer prints 150.
                        rec("amt") = IsNull(rec("amt"), 0) * (-1)
                    Case "Cash In"
                        rec("amt") = IsNull(rec("amt"), 0)
                End Select
                cash_tran_total += IsNull(rec("amt"), 0)
                receiptContent &= "<tr Class='cash_tran_row'>"
                'each row
                receiptContent &= "<td Class='cash_tran_head'>" & IsNull(rec("descr"), "") & "</td><td Class='cash_tran_value'>" & IsNull_Curr(rec("amt"), True) & "</td> "
                receiptContent &= "</tr>"
            Next
            receiptContent &= "<tr Class='cash_tran_row' style=' font-size:  small'>"
            receiptContent &= "<td Class='cash_tran_head'>" & Get_Trans("Total Cash Trans") & "</td><td class='cash_tran_value'>" & IsNull_Curr(cash_tran_total, True) & "</td> "
            receiptContent &= "</tr> "
            receiptContent &= " </table>"
        End If

        '-----------------Footer-------------------


        receiptContent &= " </div><!-- End RECEIPT -->"
        receiptContent &= "

            </body>
            </html>"

        Return receiptContent
    End Function
    ''' <summary>
    ''' Points the default printer at strPrinterName and rewrites the current user's IE page setup
    ''' registry values. It returns True when the named printer is valid; otherwise it restores the
    ''' earlier default and returns False. The registry values are written before the printer switch
    ''' and are not restored on either path.
    ''' </summary>
    Function SetDefaulPrinter(strPrinterName As String) As Boolean
        Dim Pd As New System.Drawing.Printing.PrintDocument
        ' A new PrintDocument starts out on the current default printer, so this records the
        ' printer to restore on failure.
        Dim DefaultPrinter As String = Pd.PrinterSettings.PrinterName
        Dim obj As System.Object
        ' WScript.Network is the Windows Script Host COM object whose SetDefaultPrinter changes
        ' the user's default printer; the calls on it are late-bound through Object.
        obj = CreateObject("WScript.Network")
        Dim regPath As String = "HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup"
        ' These are stored as strings under the IE PageSetup key, which WebBrowser printing reads.
        ' Header and footer are blanked and all four margins are set to zero, overwriting the
        ' values CacheRegistrySettings reads.
        My.Computer.Registry.SetValue(regPath, "duplex", "1")
        ' 2 Landscape; 1 Portrait
        My.Computer.Registry.SetValue(regPath, "orientation", "2")
        My.Computer.Registry.SetValue(regPath, "header", "")
        My.Computer.Registry.SetValue(regPath, "footer", "")
        My.Computer.Registry.SetValue(regPath, "margin_bottom", "0.00000")
        My.Computer.Registry.SetValue(regPath, "margin_left", "0.00000")
        My.Computer.Registry.SetValue(regPath, "margin_right", "0.00000")
        My.Computer.Registry.SetValue(regPath, "margin_top", "0.00000")
        Try
            obj.SetDefaultPrinter(strPrinterName)
            Pd.PrinterSettings.PrinterName = strPrinterName
            ' Assigning PrinterName does not itself fail for an unknown name; IsValid is what
            ' shows whether the name matches an installed printer.
            If Pd.PrinterSettings.IsValid Then
                Return True
            Else
                obj.SetDefaultPrinter(DefaultPrinter)
                Return False
            End If
        Catch ex As Exception
            ' Any failure in the COM calls falls back to the earlier default printer; if that
            ' restore also throws, the exception leaves the function.
            obj.SetDefaultPrinter(DefaultPrinter)
            Return False
        Finally
            obj = Nothing
            Pd = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the full path of a new empty file in the user's temp folder, named by a GUID plus
    ''' the given extension, such as "&lt;temp&gt;\&lt;guid&gt;.html". It loops until a name is both
    ''' unused and successfully created.
    ''' </summary>
    Private Function GetTempFile(fileExtension As String) As String
        Dim tempPath As String = System.IO.Path.GetTempPath()
        Dim NewFile As String = String.Empty
        While True
            NewFile = String.Format("{0}.{1}", Guid.NewGuid().ToString(), fileExtension)
            NewFile = System.IO.Path.Combine(tempPath, NewFile)
            ' The existence check alone leaves a gap before creation; creating and closing the
            ' file claims the name, so later writers overwrite this same file.
            If Not System.IO.File.Exists(NewFile) Then
                Try
                    'Create a file to *reserve* the filename.
                    System.IO.File.Create(NewFile).Close()
                    ' Reached only after Create succeeds, so the returned path names a file that
                    ' exists.
                    Exit While
                Catch
                    'An exception means that the file is in use
                End Try
            End If
        End While
        Return NewFile
    End Function
    ''' <summary>
    ''' DocumentCompleted handler wired up by PrintShift. It prints from the browser that raised the
    ''' event, not from the myweb field, which a later PrintShift call may already have replaced.
    ''' </summary>
    Private Sub PrintDocument(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
        Try
            DirectCast(sender, WebBrowser).Print() 'call Print Using the sender WebBrowser
        Catch ex As Exception
            MsgBox("Error in PrintDocument: " & ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Holds the browser created by the latest PrintShift call; each call assigns a new WebBrowser,
    ''' and this field keeps it referenced while it loads and prints.
    ''' </summary>
    Private WithEvents myweb As WebBrowser
#End Region
End Class
