' Builds a point-of-sale summary report for one sales date and delivers it as an HTML string, as a
' temporary HTML file, or as a printout. GetDataSet runs four SQL queries into named tables:
' pending orders, collections by payment type, closed orders by mode, and the server print time.
' GetData turns those tables into an HTML receipt sized from the global receipt settings.
' PrintReport sets the Windows default printer, loads the HTML into a WebBrowser, and prints it
' when loading finishes. New and SetDefaulPrinter both write the PageSetup registry values that
' WebBrowser printing reads.
Imports System.IO

Public Class cls_sales_summary
    ''' <summary>
    ''' Set by GetDataSet from the main form's company label and used by GetData as the report
    ''' heading, so it stays empty until GetDataSet has run.
    ''' </summary>
    Public Property CompanyName As String
    ''' <summary>
    ''' Filled by Set_Print_Settings; any failure while loading leaves a new default instance here
    ''' rather than Nothing.
    ''' </summary>
    Public Property _Print_Settings As cls_x_z_report_settings

    ''' <summary>
    ''' Reads the branch parameter that holds the report settings as XML and deserializes it into
    ''' _Print_Settings. Any exception, such as no parameter row or XML that does not match
    ''' cls_x_z_report_settings, is caught and falls back to a default object.
    ''' </summary>
    Public Sub Set_Print_Settings()

        Try
            ' Takes the "value" column of the first returned row. When that value is null, the
            ' fallback is an empty string, which XmlSerializer cannot parse, so the Catch assigns
            ' the default settings.
            Dim settings_xml As String = IsNull(get_parameter(BranchParameters.cls_x_z_report_settings, False)(0).Item("value"), "")

            Dim x As New Xml.Serialization.XmlSerializer(GetType(cls_x_z_report_settings))
            Dim str As New IO.StringReader(settings_xml)
            Me._Print_Settings = x.Deserialize(str)
            str.Close()
            str.Dispose()
        Catch ex As Exception
            Me._Print_Settings = New cls_x_z_report_settings
        End Try

    End Sub
    ''' <summary>
    ''' Loads the print settings first, then writes the PageSetup registry values used when a
    ''' WebBrowser prints. PrintReport later calls SetDefaulPrinter, which overwrites the margins
    ''' written here with zero.
    ''' </summary>
    Public Sub New()
        Me.Set_Print_Settings()
        Const cstKey = "HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup"
        My.Computer.Registry.SetValue(cstKey, "duplex", "1")
        My.Computer.Registry.SetValue(cstKey, "orientation", "2")
        My.Computer.Registry.SetValue(cstKey, "header", "")
        My.Computer.Registry.SetValue(cstKey, "footer", "")
        ' Receipt margins are held in millimetres, and these registry values are written in
        ' inches, so each margin is divided by 25.4. For example, 12.7 mm is written as "0.5".
        ' InvariantCulture keeps '.' as the decimal separator whatever the machine's culture is.
        My.Computer.Registry.SetValue(cstKey, "margin_bottom", (Receipt_Settings.Global_Bottom_Margin / 25.4).ToString(System.Globalization.CultureInfo.InvariantCulture))
        My.Computer.Registry.SetValue(cstKey, "margin_left", (Receipt_Settings.Global_Left_Margin / 25.4).ToString(System.Globalization.CultureInfo.InvariantCulture))
        My.Computer.Registry.SetValue(cstKey, "margin_right", (Receipt_Settings.Global_Right_Margin / 25.4).ToString(System.Globalization.CultureInfo.InvariantCulture))
        My.Computer.Registry.SetValue(cstKey, "margin_top", (Receipt_Settings.Global_Top_Margin / 25.4).ToString(System.Globalization.CultureInfo.InvariantCulture))
    End Sub
    ''' <summary>
    ''' Returns a DataSet with the tables pinding, collect, order_mode and report_info, which
    ''' GetData reads by name. If the connection or anything outside the inner Try blocks fails, a
    ''' message box is shown and the function returns Nothing.
    ''' </summary>
    Function GetDataSet(branch_master_id As Integer, open_drawer_master_id As Integer, sale_date As String, sysposid As Integer) As DataSet

        Try
            ' Captures the company name here, so GetData only shows it after GetDataSet has run on
            ' this instance.
            CompanyName = frm_new_main.lbl_company_name.Text
            Dim conn As SqlClient.SqlConnection = Get_Connection()

            Dim dt As New DataSet
            Dim sql_statment As String
            Dim command As SqlClient.SqlCommand
            Dim adabter As SqlClient.SqlDataAdapter
            ' Each query has its own Try, so one failing query does not stop the others. The table
            ' it would have filled is then added empty to the DataSet.
            Try

                ' Pending orders: one row per branch and order mode, with the order count and
                ' summed amount. Because branch_master_id is in the GROUP BY, a mode can appear in
                ' several rows when more than one branch has pending orders.
                sql_statment = "SELECT COUNT(pos_job_order_master.job_order_id) AS order_count, SUM(pos_job_order_master.job_order_amt) AS amt, pos_job_order_mode_list.job_order_mode_en_name," &
                    "  pos_job_order_mode_list.job_order_mode_ar_name" &
                    " FROM     pos_job_order_master INNER JOIN" &
                    "   pos_job_order_mode_list ON pos_job_order_master.job_order_mode_id = pos_job_order_mode_list.job_order_mode_id"

                ' A NULL paid_status counts as 0, so orders with no payment status are treated as
                ' pending.
                sql_statment &= " WHERE    (ISNULL(pos_job_order_master.paid_status, 0) = 0) "
                ' Both bounds receive the same sale_date, so BETWEEN only matches rows whose
                ' sales_date equals that converted datetime. If a bound is NULL, ISNULL
                ' substitutes the row's own sales_date and that side of the test always passes.
                sql_statment &= " and  (pos_job_order_master.sales_date between isnull(convert(datetime,@from_date),pos_job_order_master.sales_date) and  isnull(convert(datetime,@to_date ),pos_job_order_master.sales_date))  "
                If sysposid > 0 Then
                    sql_statment &= " "

                End If

                sql_statment &= " GROUP BY pos_job_order_master.branch_master_id, pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_mode_list.job_order_mode_ar_name "

                command = New SqlClient.SqlCommand(sql_statment, conn)
                command.Parameters.Add("@from_date", sale_date)
                command.Parameters.Add("@to_date", sale_date)
                command.Parameters.Add("@sys_pos_id", sysposid)
                adabter = New SqlClient.SqlDataAdapter(command)
                ' The table name "pinding" must match the name GetData looks up. The Catch adds an
                ' empty table under the same name so that the later lookup does not fail.
                adabter.Fill(dt, "pinding")

            Catch ex As Exception
                MsgBox(ex.Message)
                If Not dt.Tables.Contains("pinding") Then dt.Tables.Add("pinding")
            End Try

            Try


                ' Collections: payment totals grouped per payment type and per open drawer. The
                ' same payment type can therefore come back in several rows, and GetData merges
                ' them. The print_time column is taken from the server's getdate().
                sql_statment = "SELECT (select getdate()) as print_time,sys_branch_payment_type_master.branch_payment_type_en_name, sys_branch_payment_type_master.branch_payment_type_ar_name, SUM(pos_job_order_payment.net_amt) AS amt, 
                  pos_job_order_payment.open_drawer_master_id, pos_job_order_payment.branch_payment_type_id
FROM     pos_job_order_payment INNER JOIN
                  sys_branch_payment_type_master ON pos_job_order_payment.branch_payment_type_id = sys_branch_payment_type_master.branch_payment_type_id  "

                sql_statment &= " WHERE     "
                sql_statment &= "   (pos_job_order_payment.sales_date between isnull(convert(datetime,@from_date),pos_job_order_payment.sales_date) and  isnull(convert(datetime,@to_date ),pos_job_order_payment.sales_date))  "
                sql_statment &= " GROUP BY sys_branch_payment_type_master.branch_payment_type_en_name, sys_branch_payment_type_master.branch_payment_type_ar_name, pos_job_order_payment.open_drawer_master_id, 
                  pos_job_order_payment.branch_payment_type_id "


                If sysposid > 0 Then
                    sql_statment &= " "

                End If


                command = New SqlClient.SqlCommand(sql_statment, conn)
                command.Parameters.Add("@from_date", sale_date)
                command.Parameters.Add("@to_date", sale_date)
                command.Parameters.Add("@sys_pos_id", sysposid)
                adabter = New SqlClient.SqlDataAdapter(command)
                adabter.Fill(dt, "collect")
            Catch ex As Exception
                MsgBox(ex.Message)
                If Not dt.Tables.Contains("collect") Then dt.Tables.Add("collect")
            End Try

            Try
                ' Closed orders by mode, one row per payment because of the join with
                ' pos_job_order_payment. An order paid in two parts appears twice with the same
                ' job_order_id and amt, and GetData removes that duplication before summing.
                sql_statment = "SELECT    (select getdate()) as print_time,pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_mode_list.job_order_mode_ar_name, pos_job_order_master.job_order_mode_id, pos_job_order_master.job_order_amt as amt, 
                  pos_job_order_master.job_order_id
FROM     pos_job_order_mode_list INNER JOIN
                  pos_job_order_master ON pos_job_order_mode_list.job_order_mode_id = pos_job_order_master.job_order_mode_id INNER JOIN
                  pos_job_order_payment ON pos_job_order_master.job_order_id = pos_job_order_payment.job_order_id AND pos_job_order_master.branch_master_id = pos_job_order_payment.branch_master_id   "


                sql_statment &= " WHERE     "
                sql_statment &= "   (pos_job_order_payment.sales_date between isnull(convert(datetime,@from_date),pos_job_order_payment.sales_date) and  isnull(convert(datetime,@to_date ),pos_job_order_payment.sales_date))  "

                If sysposid > 0 Then
                    sql_statment &= " "

                End If


                command = New SqlClient.SqlCommand(sql_statment, conn)
                command.Parameters.Add("@from_date", sale_date)
                command.Parameters.Add("@to_date", sale_date)
                command.Parameters.Add("@sys_pos_id", sysposid)
                adabter = New SqlClient.SqlDataAdapter(command)
                adabter.Fill(dt, "order_mode")
            Catch ex As Exception
                MsgBox(ex.Message)
                If Not dt.Tables.Contains("order_mode") Then dt.Tables.Add("order_mode")
            End Try

            Try
                ' A single row holding the database server's current time, which becomes the
                ' "Print Time" line at the bottom of the report.
                sql_statment = "SELECT (select getdate()) as print_time  "
                command = New SqlClient.SqlCommand(sql_statment, conn)
                adabter = New SqlClient.SqlDataAdapter(command)
                adabter.Fill(dt, "report_info")
            Catch ex As Exception
                MsgBox(ex.Message)
                If Not dt.Tables.Contains("report_info") Then dt.Tables.Add("report_info")
            End Try

            ' Only the adapter and command from the last query are still referenced here; the
            ' earlier ones were replaced as each query ran.
            conn.Close()
            conn.Dispose()
            adabter.Dispose()
            command.Dispose()
            GC.Collect()
            Return dt

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Builds the report HTML and writes it to a new, uniquely named file in the user's temp
    ''' folder, then returns that path. The file is not deleted here. On error, a message box is
    ''' shown and Nothing is returned.
    ''' </summary>
    Function GetHTMLFile(open_drawer_master_id As Integer, branch_master_id As Integer, sale_date As String, sysposid As Integer) As String
        Try
            Dim dt = GetDataSet(branch_master_id, open_drawer_master_id, sale_date, sysposid)
            Dim html_content = GetData(dt, sale_date)
            ' GetTempFile has already created the file empty, and WriteAllText overwrites it with
            ' the HTML.
            Dim temp_file = GetTempFile("html")

            File.WriteAllText(temp_file, html_content)

            Return temp_file
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same data path as GetHTMLFile, but returns the HTML string directly. On error it shows a
    ''' message box and returns Nothing.
    ''' </summary>
    Function GetHTML(open_drawer_master_id As Integer, branch_master_id As Integer, sale_date As String, sysposid As Integer) As String
        Try
            Dim dt = GetDataSet(branch_master_id, open_drawer_master_id, sale_date, sysposid)
            Return GetData(dt, sale_date)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Holds the HTML of the most recent PrintReport call so callers can reuse exactly what was
    ''' sent to the printer.
    ''' </summary>
    Public Property PrintedHTML As String
    ''' <summary>
    ''' Printing is asynchronous. This method only starts loading the HTML into a new WebBrowser,
    ''' and PrintDocument does the actual printing once DocumentCompleted fires.
    ''' </summary>
    Sub PrintReport(printer_name As String, open_drawer_master_id As Integer, branch_master_id As Integer, sale_date As String, sysposid As Integer)
        Try
            Dim dt = GetDataSet(branch_master_id, open_drawer_master_id, sale_date, sysposid)

            Dim html_content = GetData(dt, sale_date)
            ' WebBrowser.Print sends output to the Windows default printer, so the chosen printer
            ' is made the default first. The Boolean result is ignored, so printing goes ahead
            ' even if switching the printer failed.
            Me.SetDefaulPrinter(printer_name)
            ' Each call replaces myweb with a fresh browser, and the handler below is attached to
            ' that new instance only.
            Me.myweb = New WebBrowser
            myweb.AllowNavigation = True
            myweb.DocumentText = html_content
            PrintedHTML = html_content
            ' DocumentCompleted is raised later through the message loop, so attaching the handler
            ' after setting DocumentText still catches the first load.
            AddHandler myweb.DocumentCompleted, New WebBrowserDocumentCompletedEventHandler(AddressOf PrintDocument)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the complete HTML document from the DataSet. Each section is emitted only when its
    ''' table has rows, and all four table names must exist, as GetDataSet guarantees by adding
    ''' empty tables on failure.
    ''' </summary>
    Private Function GetData(ByVal e As DataSet, ByVal _sales_date As String) As String
        Dim _REceipt_Settings = MelriLio.code.Receipt_Settings
        ' CDate parses the date string using the current culture and throws if it cannot be
        ' parsed. It is then reformatted with date_frmt for display only; the queries already ran
        ' with the raw string.
        _sales_date = Format(CDate(_sales_date), date_frmt)


        Dim Receiptcaption As String = "Pos Summary Report"
        Dim html As String
        ' Paper width and the four margins from the receipt settings are inserted into the CSS in
        ' millimetres for the print rules, the body, and the .receipt container.
        html = "<!DOCTYPE html>

        <html>
            <head>
                <meta charset='UTF-8'>
                    <meta http-equiv="" X-UA-Compatible"" content="" IE=edge,chrome=1"">
                        <meta name='viewport' content='width=device-width, initial-scale=1.0'>
                            <style>
         
@media print {
    .hidden-print,
    .hidden-print * {
        display: none !important;
  width:  " & _REceipt_Settings.PeperSize.Width & "mm ;
   margin-bottom: " & _REceipt_Settings.Global_Bottom_Margin & "mm; margin-left:" & _REceipt_Settings.Global_Left_Margin & "mm; margin-right: " & _REceipt_Settings.Global_Right_Margin & "mm; margin-top: " & _REceipt_Settings.Global_Top_Margin & "mm; 

    }; padding: 0px;margin: 0px;

}


            *{
padding: 0px;margin: 0px;
}
        body {
  width:  " & _REceipt_Settings.PeperSize.Width & "mm ;
      margin-bottom: " & _REceipt_Settings.Global_Bottom_Margin & "mm; margin-left:" & _REceipt_Settings.Global_Left_Margin & "mm; margin-right: " & _REceipt_Settings.Global_Right_Margin & "mm; margin-top: " & _REceipt_Settings.Global_Top_Margin & "mm; 


            font-family: 'tahoma', sans-serif ;
            font-size:  small;
padding: 0px;margin: 0px;
        }

        .receipt {
  width:  " & _REceipt_Settings.PeperSize.Width & "mm ;
         margin-bottom: " & _REceipt_Settings.Global_Bottom_Margin & "mm; margin-left:" & _REceipt_Settings.Global_Left_Margin & "mm; margin-right: " & _REceipt_Settings.Global_Right_Margin & "mm; margin-top: " & _REceipt_Settings.Global_Top_Margin & "mm; 


            border: 1px solid black;
        }
        h3,h4 {
            margin: 2px;
            padding: 2px;
        }

        .header_table_row{
            background-color: whitesmoke
        }
        .header_table_value {
            text-align:  right
        }
        .cash_report_value{
            text-align:  right
        }
        .sales_summary_value{
            text-align:  right
        }
        .payment_mode_summary_value{
            text-align:  right
        }
        .order_mode_summary_value{
            text-align:  right
        }
        .vat_summary_value{
            text-align:  right
        }
        .item_summary_value{
            text-align:  right
        }
 .cash_tran_value{
            text-align:  right
        }

        caption{
            margin-top:  10px;
            padding:  5px;
            border:  black double thin;
            background-color:  lightyellow

        }

        </style>"

        html &= "    
        </head>
            <body>"

        html &= " <!-- START RECEIPT -->
                <div class='receipt'> "


        ' The heading shows CompanyName as set by GetDataSet, then branch_name, then the fixed
        ' caption.
        html &= "<h2 style='text-align:  center'>" & Me.CompanyName & "</h2><br> <h2 style='text-align:  center'>
" & branch_name & "</h2>
                    <h3 style='text-align:  center'>" & Receiptcaption & "</h3>

                    <div class='col-md-8' style='border-bottom: 1px solid black;  height: 2px;width: 100%'></div>"
        html &= "<table class='header_table' style='  width: 100%;  '>"
        html &= "<caption>Shift Info.</caption>"
        html &= "<tr class='header_table_row'>"
        html &= "<td class='header_table_head'>Sales Date:</td><td class='header_table_value'> " & _sales_date & "</td>"
        html &= "</tr>"


        html &= "</table>"

        ''''''''''''''''''''''''''' PINDDING CLOSED BILLS
        If e.Tables("pinding").Rows.Count > 0 Then


            ' Pending section: each row from the query is printed as it stands, and the count and
            ' amount are summed for the total line. Null amounts and counts are treated as 0.
            Dim total_order_Count As Integer
            Dim total_amt As Double = 0.0
            html &= "<table Class='order_mode_summary' style='  width: 100%;  '>"
            html &= "<caption> Pinding Summary</caption>"
            html &= " <tr>"
            html &= " <th style=' border:  lightgray double thin'> Mode</th>"
            html &= "    <th style=' border:  lightgray double thin'> Count</th>"
            html &= "     <th style=' border:  lightgray double thin'> Amount</th>"

            total_amt = 0

            For Each ee As DataRow In e.Tables("pinding").Rows
                total_amt += IsNull(ee.Item("amt"), 0)
                total_order_Count += IsNull(ee.Item("order_count"), 0)
                html &= "<tr Class='order_mode_summary_row'>"
                html &= "  <td Class='order_mode_summary_head'>" & IsNull(ee.Item("job_order_mode_en_name"), "") & "</td><td class='order_mode_summary_value'>" & IsNull(ee.Item("order_count"), 0) & "</td><td class='order_mode_summary_value'> " & IsNull_Curr(ee.Item("amt"), True) & "</td> "
                html &= "</tr>"

            Next

            html &= "  <tr Class='order_mode_summary_row' style=' font-size:  small'>"
            html &= "  <td Class='order_mode_summary_head'>Total Order Mode</td><td class='order_mode_summary_value'>" & total_order_Count & "</td><td class='order_mode_summary_value'>" & IsNull_Curr(total_amt, True) & "</td> "
            html &= "  </tr> "
            html &= "  </table>"
        End If
        ''''''''''''''''''''''''''''''''''''''''''END PINDDING CLOSED BILLS


        If e.Tables("order_mode").Rows.Count > 0 Then

            ' Closed-bill section: the order_mode table has one row per payment, so totals are
            ' computed after removing duplicate rows, not by summing directly.
            Dim total_order_Count As Integer
            Dim total_amt As Double = 0.0
            html &= "<table Class='order_mode_summary' style='  width: 100%;  '>"
            html &= "<caption> Closed Bill Summary</caption>"
            html &= " <tr>"
            html &= " <th style=' border:  lightgray double thin'> Mode</th>"
            html &= "    <th style=' border:  lightgray double thin'> Count</th>"
            html &= "     <th style=' border:  lightgray double thin'> Amount</th>"

            total_amt = 0
            ' One row per distinct mode id and English name; each becomes one line of the section.
            Dim emp_modes As DataTable = e.Tables("order_mode").DefaultView.ToTable(True, "job_order_mode_id", "job_order_mode_en_name")
            For Each ee As DataRow In emp_modes.Rows

                ' Keeps distinct (mode, amt, order id) rows. For example, order 7 of 50 paid as 20
                ' cash and 30 card arrives as two identical (mode, 50, 7) rows, which collapse to
                ' one, so the order counts once with 50.
                Dim tbl = e.Tables("order_mode").DefaultView.ToTable(True, "job_order_mode_id", "amt", "job_order_id")
                ' Sum returns DBNull when no rows match, hence the fallback to 0. The count column
                ' counts the remaining distinct order rows for this mode. Negative amounts are
                ' included here, so returns reduce this total.
                Dim total_emp_amt As Double = IsNull(tbl.Compute("sum(amt)", "job_order_mode_id=" & ee("job_order_mode_id")), 0)
                Dim total_emp_Count As Integer = IsNull(tbl.Compute("count(job_order_id)", "job_order_mode_id=" & ee("job_order_mode_id")), 0)
                total_order_Count += total_emp_Count
                total_amt += total_emp_amt
                html &= "<tr Class='order_mode_summary_row'>"
                html &= "  <td Class='order_mode_summary_head'>" & IsNull(ee.Item("job_order_mode_en_name"), "") & "</td><td class='order_mode_summary_value'>" & IsNull(total_emp_Count, 0) & "</td><td class='order_mode_summary_value'> " & IsNull_Curr(total_emp_amt, True) & "</td> "
                html &= "</tr>"
            Next

            html &= "  <tr Class='order_mode_summary_row' style=' font-size:  small'>"
            html &= "  <td Class='order_mode_summary_head'>Total Order Mode</td><td class='order_mode_summary_value'>" & total_order_Count & "</td><td class='order_mode_summary_value'>" & IsNull_Curr(total_amt, True) & "</td> "
            html &= "  </tr> "
            html &= "  </table>"
        End If

        'END ORDER MODE

        ' RETURN
        If e.Tables("order_mode").Rows.Count > 0 Then

            Dim total_order_Count As Integer
            Dim total_amt As Double = 0.0
            html &= "<table Class='order_mode_summary' style='  width: 100%;  '>"
            html &= "<caption>Sales Return</caption>"
            html &= " <tr>"
            html &= " <th style=' border:  lightgray double thin'> Mode</th>"
            html &= "    <th style=' border:  lightgray double thin'> Count</th>"
            html &= "     <th style=' border:  lightgray double thin'> Amount</th>"


            total_amt = 0
            ' Sales-return section: same source and de-duplication as the closed-bill section, but
            ' restricted to negative amounts. For example, mode rows of 40 and -15 show count 1
            ' and amount -15 here, while the closed-bill section showed count 2 and amount 25.
            Dim emp_modes As DataTable = e.Tables("order_mode").DefaultView.ToTable(True, "job_order_mode_id", "job_order_mode_en_name")
            For Each ee As DataRow In emp_modes.Rows

                Dim tbl = e.Tables("order_mode").DefaultView.ToTable(True, "job_order_mode_id", "amt", "job_order_id")
                Dim total_emp_amt As Double = IsNull(tbl.Compute("sum(amt)", " amt <0 and job_order_mode_id=" & ee("job_order_mode_id")), 0)
                Dim total_emp_Count As Integer = IsNull(tbl.Compute("count(job_order_id)", " amt < 0 and  job_order_mode_id=" & ee("job_order_mode_id")), 0)
                total_order_Count += total_emp_Count
                total_amt += total_emp_amt
                html &= "<tr Class='order_mode_summary_row'>"
                html &= "  <td Class='order_mode_summary_head'>" & IsNull(ee.Item("job_order_mode_en_name"), "") & "</td><td class='order_mode_summary_value'>" & IsNull(total_emp_Count, 0) & "</td><td class='order_mode_summary_value'> " & IsNull_Curr(total_emp_amt, True) & "</td> "
                html &= "</tr>"
            Next

            html &= "  <tr Class='order_mode_summary_row' style=' font-size:  small'>"
            html &= "  <td Class='order_mode_summary_head'>Total Order Mode</td><td class='order_mode_summary_value'>" & total_order_Count & "</td><td class='order_mode_summary_value'>" & IsNull_Curr(total_amt, True) & "</td> "
            html &= "  </tr> "
            html &= "  </table>"
        End If


        ''''''''''''''''''''''''' COLLECT THIS SHIFT
        If e.Tables("collect").Rows.Count > 0 Then
            html &= "<table Class='collect' style='  width: 100%;  '>"
            html &= "<caption> Collect Summary</caption>"
            Dim total_amt As Double = 0.0
            ' Collect section: the query returns one row per payment type per drawer, so this
            ' takes the distinct payment types. Compute then sums all of their rows, for example
            ' cash 100 from one drawer and 50 from another gives one Cash line of 150.
            Dim vat_modes As DataTable = e.Tables("collect").DefaultView.ToTable(True, "branch_payment_type_id", "branch_payment_type_en_name")
            For Each ee As DataRow In vat_modes.Rows
                Dim emp_amt = IsNull(e.Tables("collect").Compute("sum(amt)", ("branch_payment_type_id=" & ee("branch_payment_type_id"))), 0)
                total_amt += emp_amt
                html &= "<tr Class='payment_mode_summary_row'>"
                html &= "<td Class='payment_mode_summary_head'> " & IsNull(ee("branch_payment_type_en_name"), "") & " </td><td Class='payment_mode_summary_value'> " & IsNull_Curr(emp_amt, True) & " </td> "
                html &= "    </tr>"
            Next

            html &= " <tr Class='payment_mode_summary_row' style=' font-size  small'>"
            html &= "     <td Class='payment_mode_summary_head'>Total Collected</td><td class='payment_mode_summary_value'>" & IsNull_Curr(total_amt, True) & "</td> "
            html &= "  </tr> "
            html &= "  </table>"
        End If

        If e.Tables("report_info").Rows.Count > 0 Then
            ' Only the first row is used; its print_time is the server time from the report_info
            ' query.
            Dim r As DataRow = e.Tables("report_info").Rows(0)
            html &= "<br>"

            html &= "<div Class='payment_mode_summary_head'> Print Time :  " & r("print_time") & "</div>"
            html &= "<br>"
            html &= "<br>"
            html &= "<br>"

        End If
        html &= " </div><!-- End RECEIPT -->"
        html &= "

            </body>
                                                           </html>"
        Return html
    End Function

    ''' <summary>
    ''' Makes strPrinterName the Windows default printer through the WScript.Network COM object and
    ''' returns True if PrinterSettings accepts the name as valid. When the name is invalid or an
    ''' exception occurs, the previous default is restored and False is returned. After a successful
    ''' switch, nothing here restores the old default.
    ''' </summary>
    Function SetDefaulPrinter(ByVal strPrinterName As String) As Boolean
        '确定默认打印机已经安装
        Dim bExist = False
        Dim objPrintDoc As New Printing.PrintDocument()

        '获取当前默认打印机
        Dim strOldPrinterName As String = objPrintDoc.PrinterSettings.PrinterName

        ' Late-bound COM object, so SetDefaultPrinter calls are resolved only at run time.
        Dim objWsh As Object = CreateObject("WScript.Network")


        ' Rewrites the PageSetup values before each print, with all four margins set to zero,
        ' replacing the margins that New derived from the receipt settings.
        Const cstKey = "HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\PageSetup"
        My.Computer.Registry.SetValue(cstKey, "duplex", "1")
        My.Computer.Registry.SetValue(cstKey, "orientation", "2")
        My.Computer.Registry.SetValue(cstKey, "header", "")
        My.Computer.Registry.SetValue(cstKey, "footer", "")
        My.Computer.Registry.SetValue(cstKey, "margin_bottom", "0.00000")
        My.Computer.Registry.SetValue(cstKey, "margin_left", "0.00000")
        My.Computer.Registry.SetValue(cstKey, "margin_right", "0.00000")
        My.Computer.Registry.SetValue(cstKey, "margin_top", "0.00000")


        Try
            '设置默认打印机为strPrinterName
            objWsh.SetDefaultPrinter(strPrinterName)

            ' Assigning the name to a PrintDocument is only used to check the printer through
            ' IsValid. The system default was already changed by the COM call above.
            objPrintDoc.PrinterSettings.PrinterName = strPrinterName

            '查证设置是否成功
            If (objPrintDoc.PrinterSettings.IsValid) Then
                bExist = True

            Else
                '如果设置失败，则还原原默认打印机
                objWsh.SetDefaultPrinter(strOldPrinterName)
                bExist = False
            End If
        Catch ex As Exception
            '如果设置失败，则还原原默认打印机
            objWsh.SetDefaultPrinter(strOldPrinterName)
            bExist = False
        Finally
            objWsh = Nothing
            objPrintDoc = Nothing
        End Try

        Return bExist
    End Function
    ''' <summary>
    ''' Loops until it creates a file named with a new GUID in the temp folder. A name that already
    ''' exists, or a creation that throws, leads to another attempt with a fresh GUID. Creating and
    ''' immediately closing the file reserves the name before the caller writes to it.
    ''' </summary>
    Private Function GetTempFile(ByVal fileExtension As String) As String
        Dim rootPath = System.IO.Path.GetTempPath
        Dim fileName = String.Empty

        Do
            fileName = String.Format("{0}.{1}", Guid.NewGuid.ToString, fileExtension)
            fileName = System.IO.Path.Combine(rootPath, fileName)
            If Not System.IO.File.Exists(fileName) Then
                Try
                    System.IO.File.Create(fileName).Close()
                Catch ex As Exception
                    Continue Do
                End Try
                Exit Do
            End If
        Loop

        Return fileName
    End Function
    ''' <summary>
    ''' DocumentCompleted handler for the browser created in PrintReport. It prints the loaded
    ''' report to the current default printer and then disposes that browser.
    ''' </summary>
    Private Sub PrintDocument(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
        With DirectCast(sender, WebBrowser)
            .Print()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' The browser from the latest PrintReport call. A field is used so the control stays
    ''' referenced until its DocumentCompleted handler has run.
    ''' </summary>
    Private WithEvents myweb As System.Windows.Forms.WebBrowser
End Class
