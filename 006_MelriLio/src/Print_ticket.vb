' Prints bill stickers and customer receipts for one job order through Crystal Reports, and
' records sticker printing in SQL Server. The constructor keeps the order DataSet and header text
' and picks the receipt layout from the POS parameters. Each print method binds that DataSet and
' the shared company and branch details to a report, sets the currency, header, logo and optional
' QR parameters, and then prints. Print_Sticker marks each printed line through
' update_print_sticker_status, using one connection for the whole run. After a successful run,
' both print methods dispose the order DataSet, so an instance serves a single print call.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data
Class Print_ticket
    Private dst_order As DataSet
    Private header As String
    Private receipt_printer_design_id As Integer
    Sub New(ByVal dst As DataSet, ByVal header As String)
        'initialize tickets
        dst_order = dst
        Me.header = header
        ' A design id of 1 selects the receipt_ar layout in print_receipt, and any other value
        ' selects receipt. The value comes from the first row of the second parameter table, and
        ' IsNull is given 1 as the fallback for a null.
        receipt_printer_design_id = IsNull(sys_pos_parameters.Tables(1).Rows(0).Item("printer_design_id"), 1)
    End Sub
    Sub Print_Sticker()
        Dim rpt_doc As ReportDocument
        Dim pset As PrinterSettings
        Dim defaultprinter_name As String
        Dim sqlcn As System.Data.SqlClient.SqlConnection

        Try
            rpt_doc = New ReportDocument
            pset = New PrinterSettings
            defaultprinter_name = pset.PrinterName
            ' The sticker_printer parameter becomes the system default printer, falling back to
            ' the current default's name. The method does not switch the default back when it
            ' ends.
            SetDefaultPrinter(IsNull(get_pos_parameter("sticker_printer"), defaultprinter_name))

            Dim reportPath As String = Application.StartupPath & "\reports\rpt_bill_sticker.rpt"
            ' A report file in the reports folder beside the executable takes precedence over the
            ' built-in rpt_bill_sticker class. It is opened through a temporary copy.
            If Not File.Exists(reportPath) Then
                rpt_doc.Dispose()
                rpt_doc = New rpt_bill_sticker
            Else
                rpt_doc.Load(reportPath, OpenReportMethod.OpenReportByTempCopy)
            End If
            ' The whole order is bound first. The tran table is narrowed to a single line inside
            ' the loop below.
            rpt_doc.SetDataSource(dst_order.Copy)

            rpt_doc.Database.Tables("companyaddress").SetDataSource(dst_company_details)
            rpt_doc.Database.Tables("branchaddress").SetDataSource(dst_branches_details)

            Dim qrpath As String = ""

            Dim imgLogo As String

            If System.IO.File.Exists(Application.StartupPath & "\logo.jpg") Then
                imgLogo = Application.StartupPath & "\logo.jpg"
            End If

            ' The job_order_id from the first order row identifies the order both for the QR file
            ' and for the stickered update.
            Dim jd_id As Integer = dst_order.Tables(0).Rows(0).Item("job_order_id")

            Try
                ' A QR file is made only when the company's ksa_qr flag is set. Any failure here,
                ' such as a null or a missing column, is swallowed and leaves qrpath empty, so the
                ' stickers still print without a QR. The timestamp is written as
                ' yyyy-MM-ddTHH:mm:ss with a literal Z appended, and the local value is not
                ' converted.
                If IsNull(dst_company_details.Tables(0).Rows(0).Item("ksa_qr"), False) = True Then
                    Dim seller As String = dst_company_details.Tables(0).Rows(0).Item("company_master_en_name") ' company name
                    Dim timeStamp As String = dst_order.Tables(0).Rows(0).Item("stamp")
                    timeStamp = CType(timeStamp, Date).ToString("yyyy-MM-ddTHH:mm:ssZ")
                    Dim totalWithVat As Double = dst_order.Tables(0).Rows(0).Item("job_order_amt")
                    Dim vatTotal As Double = dst_order.Tables(0).Rows(0).Item("vat_amt")
                    Dim vatnumber As String = dst_company_details.Tables(0).Rows(0).Item("vat_trn")
                    qrpath = GetQR_File(jd_id, seller, timeStamp, totalWithVat, vatTotal, vatnumber)
                End If
            Catch ex As Exception

            End Try


            Dim dr() As DataRow
            ' Only main lines (type 1) that are not yet stickered are printed, so a rerun skips
            ' lines already marked. A connection is obtained only when at least one such line
            ' exists.
            dr = dst_order.Tables("tran").Select("stickered=0 and job_order_tran_type_id=1")
            If dr.Count > 0 Then
                sqlcn = Get_Connection()
            End If
            For Each r In dr
                Try
                    ' The tran table is rebound to this one line, so each sticker shows only that
                    ' line. The lookup uses the line's own id, so it always finds the row.
                    rpt_doc.Database.Tables("tran").SetDataSource(dst_order.Tables("tran").Select("job_order_tran_id= " & r.Item("job_order_tran_id")).CopyToDataTable)
                    Dim working_qty As Integer
                    working_qty = r.Item("qty")

                    rpt_doc.SetParameterValue("curr_dec", currency_decimal)
                    rpt_doc.SetParameterValue("header", header)
                    rpt_doc.SetParameterValue("qr", qrpath)
                    rpt_doc.SetParameterValue("logo", Application.StartupPath & "\logo.jpg")
                    ' Each unit is a separate print job, so a qty of 3 gives three jobs. A qty of
                    ' 0 or less prints nothing, but the line is still marked as stickered.
                    For w = 1 To working_qty
                        rpt_doc.PrintToPrinter(1, False, 0, 0)
                    Next

                    ' Marking comes after printing in the same Try. A line whose printing throws
                    ' therefore stays unmarked and is picked up next time, and the loop moves on
                    ' to the next line.
                    update_print_sticker_status(sqlcn, r.Item("job_order_tran_id"), jd_id)
                Catch ex As Exception

                End Try
            Next
            'closing connection
            If Not IsNothing(sqlcn) Then
                ' The shared connection is closed only after every line has been handled.
                ' ClearAllPools also empties every pooled connection in the process.
                sqlcn.Close()
                SqlConnection.ClearAllPools()
                sqlcn.Dispose()
            End If
            rpt_doc.Dispose()
            ' This disposes the DataSet the caller passed in, not a copy.
            dst_order.Dispose()
            Me.Finalize()
        Catch ex As Exception
            If Not IsNothing(rpt_doc) Then rpt_doc.Dispose()
            ' Any failure outside a single line's printing, such as loading the report, binding
            ' data or a missing first order row, ends the run with a message box. The order
            ' DataSet is not disposed on this path.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.Finalize()
        End Try
    End Sub
    ''' <summary>
    ''' copyof_receipt is the number of separate print jobs. Zero or a negative value skips printing
    ''' entirely, but the order DataSet is still disposed and the cashier printer is still set as
    ''' default.
    ''' </summary>
    Sub print_receipt(ByVal copyof_receipt As Integer)
        Dim rpt_doc As ReportDocument = Nothing

        Try
            If copyof_receipt > 0 Then
                Dim pset As New PrinterSettings
                Dim defaultprinter_name As String
                defaultprinter_name = pset.PrinterName
                ' The cashier printer becomes the system default. It is set again after the Try,
                ' so it stays the default even after an error.
                SetDefaultPrinter(cashierprintername)

                rpt_doc = New ReportDocument

                If receipt_printer_design_id = 1 Then
                    Dim rpt_path As String = EventLog.GetStartupPath() & "\reports\receipt_ar.rpt"
                    EventLog.Message("Print POS Receipt En :" & rpt_path, EventLogEntryType.Warning)
                    If File.Exists(rpt_path) Then
                        ' Unlike the sticker report, the receipt file is opened directly rather
                        ' than through a temporary copy.
                        rpt_doc.Load(rpt_path, OpenReportMethod.OpenReportByDefault)
                    Else
                        rpt_doc.Dispose()
                        rpt_doc = New receipt_ar
                    End If
                Else
                    Dim rpt_path As String = EventLog.GetStartupPath() & "\reports\receipt.rpt"
                    EventLog.Message("Print POS Receipt En :" & rpt_path, EventLogEntryType.Warning)

                    If File.Exists(rpt_path) Then
                        rpt_doc.Load(rpt_path, OpenReportMethod.OpenReportByDefault)
                    Else
                        rpt_doc.Dispose()
                        rpt_doc = New receipt
                    End If
                End If

                rpt_doc.SetDataSource(dst_order.Copy)
                rpt_doc.Database.Tables("companyaddress").SetDataSource(dst_company_details)
                rpt_doc.Database.Tables("branchaddress").SetDataSource(dst_branches_details)

                rpt_doc.SetParameterValue("curr_dec", currency_decimal)
                rpt_doc.SetParameterValue("header", header)
                ' The logo parameter is an empty string when logo.jpg is absent.
                If File.Exists(EventLog.GetStartupPath() & "\logo.jpg") = False Then
                    rpt_doc.SetParameterValue("logo", "")
                Else
                    rpt_doc.SetParameterValue("logo", Application.StartupPath & "\logo.jpg")
                End If

                Dim qrpath As String = ""
                Try
                    ' The QR data matches the sticker's, except that the timestamp has no trailing
                    ' Z and the order id is passed as text. A failure here is shown to the
                    ' cashier, and the receipt still prints with an empty qr parameter.
                    If IsNull(dst_company_details.Tables(0).Rows(0).Item("ksa_qr"), False) = True Then
                        Dim orderid As String = dst_order.Tables(0).Rows(0).Item("job_order_id")
                        Dim seller As String = dst_company_details.Tables(0).Rows(0).Item("company_master_en_name") ' company name
                        Dim timeStamp As String = dst_order.Tables(0).Rows(0).Item("stamp")
                        timeStamp = CType(timeStamp, Date).ToString("yyyy-MM-ddTHH:mm:ss")
                        Dim totalWithVat As Double = dst_order.Tables(0).Rows(0).Item("job_order_amt")
                        Dim vatTotal As Double = dst_order.Tables(0).Rows(0).Item("vat_amt")
                        Dim vatnumber As String = dst_company_details.Tables(0).Rows(0).Item("vat_trn")
                        qrpath = GetQR_File(orderid, seller, timeStamp, totalWithVat, vatTotal, vatnumber)

                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End Try


                rpt_doc.SetParameterValue("qr", qrpath)

                Dim curPrinter As PrinterSettings

                curPrinter = New PrinterSettings

                curPrinter.PrinterName = cashierprintername

                ' Each job carries one copy, so a copyof_receipt of 2 sends two single-copy jobs
                ' to cashierprintername.
                curPrinter.Collate = False
                curPrinter.Copies = 1

                For p = 1 To copyof_receipt
                    rpt_doc.PrintToPrinter(curPrinter, New PageSettings, False)

                Next
                curPrinter = Nothing

                rpt_doc.Dispose()
            End If


            ' This runs whether or not any copies were requested.
            dst_order.Dispose()
            Me.Finalize()

        Catch ex As Exception
            If Not IsNothing(rpt_doc) Then rpt_doc.Dispose()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.Finalize()
        End Try
        ' This runs after the Try on both the success and the error path.
        SetDefaultPrinter(cashierprintername)


    End Sub
    ''' <summary>
    ''' Runs the update_pos_job_order_kitchen stored procedure for the order and branch, then closes
    ''' and disposes the connection it was given, so each call needs a fresh connection. On failure,
    ''' it disposes the command and connection and shows a message box; nothing is returned to the
    ''' caller.
    ''' </summary>
    Sub update_kitchen_status(ByVal cn As System.Data.SqlClient.SqlConnection, job_order_id As Integer, branch_master_id As Integer)
        Dim sqlcmd As System.Data.SqlClient.SqlCommand = Nothing
        Try
            Dim sql As String = "update_pos_job_order_kitchen"

            sqlcmd = New System.Data.SqlClient.SqlCommand(sql, cn)
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Parameters.Add("@job_order_id", job_order_id)
            sqlcmd.Parameters.Add("@branch_master_id", branch_master_id)


            sqlcmd.ExecuteNonQuery()
            'close connection

            If Not IsNothing(cn) Then
                cn.Close()
                ' ClearAllPools discards every pooled connection, not only this one.
                SqlConnection.ClearAllPools()
            End If
            cn.Dispose()
            sqlcmd.Dispose()

        Catch ex As Exception
            If Not IsNothing(sqlcmd) Then sqlcmd.Dispose()
            If Not IsNothing(cn) Then
                cn.Close()
                cn.Dispose()
            End If
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.Finalize()
        End Try
    End Sub
    ''' <summary>
    ''' Marks one line as stickered. The WHERE clause also requires the job_order_id, so a line id
    ''' from another order changes nothing. The connection stays open so that Print_Sticker can
    ''' reuse it for the next line. Errors are shown in a message box and not rethrown, so
    ''' Print_Sticker carries on with the remaining lines.
    ''' </summary>
    Sub update_print_sticker_status(ByVal cn As System.Data.SqlClient.SqlConnection, ByVal job_order_tran_id As Integer, job_order_id As Integer)
        Try


            Dim sql As String = "update pos_job_order_tran set stickered = 1 where job_order_tran_id=@job_order_tran_id and job_order_id=@job_order_id"

            Dim sqlcmd As New System.Data.SqlClient.SqlCommand(sql, cn)
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.Parameters.AddWithValue("@job_order_tran_id", job_order_tran_id)
            sqlcmd.Parameters.AddWithValue("@job_order_id", job_order_id)

            'execute query
            sqlcmd.ExecuteNonQuery()

            sqlcmd.Dispose()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.Finalize()
        End Try
    End Sub
End Class
