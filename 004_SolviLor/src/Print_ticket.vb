' Prints a job order's receipt and item stickers through Crystal Reports and marks printed
' stickers in SQL Server. Each print method temporarily makes its target printer the Windows
' default. It loads a .rpt layout from the startup reports folder, or falls back to the report
' class compiled into the program. It then binds a copy of the order dataset plus the company and
' branch tables, and sets the curr_dec, header, logo and qr parameters. The qr image comes from
' GetQR_File only when the company row's ksa_qr flag is set. Both print methods dispose the order
' dataset, so one instance cannot print the same order twice.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices
Public Class Print_ticket : Implements IDisposable

    ''' <summary>
    ''' Order data: the first row of table 0 supplies job_order_id, stamp, job_order_amt and
    ''' vat_amt, and the "tran" table holds the lines that become stickers.
    ''' </summary>
    Dim dst_order As DataSet
    Dim header As String

    ''' <summary>
    ''' 1 selects the receipt_ar layout; any other value selects receipt.
    ''' </summary>
    Public Property receipt_printer_design_id() As Integer = 1
    Public Property dst_company_details As DataTable
    Public Property dst_branches_details As DataTable
    Public Property currency_decimal As Integer
    Public Property cashierprintername As String
    'Your Print_Ticket Constructor
    Sub New(ByVal dst As DataSet, ByVal header As String, _dst_company_details As DataTable,
            _dst_branches_details As DataTable, _currency_decimal As Integer,
            _cashierprintername As String)
        dst_order = dst
        Me.header = header
        dst_branches_details = _dst_branches_details
        dst_company_details = _dst_company_details
        currency_decimal = _currency_decimal
        ' Writes the module-wide currency_format that GenerateEInvoicingQR reads, so the last
        ' Print_ticket constructed decides how QR amounts are formatted; for example, 3 decimals
        ' gives "0.000".
        currency_format = "0." & New String("0"c, _currency_decimal)
        cashierprintername = _cashierprintername
    End Sub

    ''' <summary>
    ''' The caller passes an open connection, and this method closes and disposes it on both the
    ''' normal and the error path, so it cannot be reused afterwards.
    ''' </summary>
    Public Sub Print_Sticker(ByVal cn As SqlConnection, ByVal sticker_printer As String)
        Dim report As ReportDocument = Nothing
        Dim old_printer As String = Nothing
        Try
            report = New ReportDocument
            Dim printerSetting = New System.Drawing.Printing.PrinterSettings
            ' A fresh PrinterSettings reports the current default printer, which the Finally block
            ' switches back to even when printing fails.
            old_printer = printerSetting.PrinterName
            SetDefaultPrinter(sticker_printer)
            Dim report_path As String = log.GetStartupPath & "\reports\rpt_bill_sticker.rpt"
            If IO.File.Exists(report_path) = False Then
                ' Without a layout file on disk, the report compiled into the program is used.
                report = New rpt_bill_sticker
            Else
                report.Load(report_path, OpenReportMethod.OpenReportByTempCopy)
            End If
            ' The report is bound to a copy, while the line filtering below still reads dst_order
            ' itself.
            report.SetDataSource(dst_order.Copy)
            report.Database.Tables("companyaddress").SetDataSource(dst_company_details)
            report.Database.Tables("branchaddress").SetDataSource(dst_branches_details)
            Dim QR_str As String = ""
            Dim logo As String = If(IO.File.Exists(log.GetStartupPath & "\logo.jpg") = False, "", log.GetStartupPath & "\logo.jpg")
            Dim job_order_id As Integer
            job_order_id = dst_order.Tables(0).Rows(0)("job_order_id")
            ' A QR failure is logged and printing continues with an empty qr parameter.
            Try
                If IsNull(dst_company_details.Rows(0)("ksa_qr"), False) = True Then

                    Dim company_name As String = dst_company_details.Rows(0)("company_master_en_name")
                    Dim stamp As String = dst_order.Tables(0).Rows(0)("stamp")
                    Dim job_order_amt As Double = dst_order.Tables(0).Rows(0)("job_order_amt")
                    Dim vat_amt As Double = dst_order.Tables(0).Rows(0)("vat_amt")
                    Dim vat_trn As String = dst_company_details.Rows(0)("vat_trn")
                    QR_str = GetQR_File(job_order_id, company_name, stamp, job_order_amt, vat_amt, vat_trn)
                End If

            Catch ex As Exception
                MsgBox(ex, EventLogEntryType.Error)
            End Try
            Dim drows() As DataRow
            ' Only item lines of type 1 that are not yet stickered are printed, and each printed
            ' line is then marked stickered = 1 in the database.
            drows = dst_order.Tables("tran").Select("stickered=0 and job_order_tran_type_id=1")
            For Each dr As DataRow In drows
                Try
                    ' Rebinding "tran" to this single line makes each sticker show one item.
                    Dim dt_tran = dst_order.Tables("tran").Select("job_order_tran_id= " & dr("job_order_tran_id")).CopyToDataTable()
                    report.Database.Tables("tran").SetDataSource(dt_tran)
                    Dim qty As Integer
                    qty = dr("qty")
                    report.SetParameterValue("curr_dec", currency_decimal)
                    report.SetParameterValue("header", header)
                    report.SetParameterValue("qr", QR_str)
                    report.SetParameterValue("logo", logo)
                    ' One sticker per unit: a line with qty 3 calls PrintToPrinter three times,
                    ' while qty 0 prints nothing but the line is still marked stickered.
                    For i As Integer = 1 To qty
                        report.PrintToPrinter(1, False, 0, 0)
                    Next
                    update_print_sticker_status(cn, dr.Item("job_order_tran_id"), job_order_id)
                Catch ex As Exception
                    MsgBox(ex, EventLogEntryType.Error)
                End Try
            Next
            If IsNothing(cn) = False Then
                cn.Close()
                ' ClearAllPools drops every pooled connection in the process, not only this one.
                SqlConnection.ClearAllPools()
                cn.Dispose()
            End If
            report.Dispose()
            dst_order.Dispose()
            Finalize()
        Catch ex As Exception
            MsgBox(ex, EventLogEntryType.Error)
            If IsNothing(cn) = False Then
                cn.Close()
                cn.Dispose()
            End If
            If IsNothing(report) = False Then
                report.Dispose()
            End If
            dst_order.Dispose()
            Finalize()
        Finally
            If IsNothing(old_printer) = False Then
                SetDefaultPrinter(old_printer)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Prints copyof_receipt copies to cashierprintername. Zero or less prints nothing, but the
    ''' order dataset is still disposed and True is returned. An exception is logged and the
    ''' function returns False.
    ''' </summary>
    Public Function print_receipt(copyof_receipt As Integer) As Boolean
        Try
            If copyof_receipt > 0 Then

                Dim printerSetting = New System.Drawing.Printing.PrinterSettings
                Dim old_printer As String = printerSetting.PrinterName
                SetDefaultPrinter(cashierprintername)
                Dim report As ReportDocument = New ReportDocument
                If receipt_printer_design_id = 1 Then
                    Dim report_path As String = log.GetStartupPath & "\reports\receipt_ar.rpt"
                    ' MsgBox here is the module overload that writes to the log, so the chosen
                    ' path is recorded without a dialog.
                    MsgBox("Receipt ar Printer Path : " & report_path, EventLogEntryType.Warning)
                    If IO.File.Exists(report_path) = True Then
                        report.Load(report_path)
                    Else
                        report = New receipt_ar
                    End If
                Else
                    Dim report_path As String = log.GetStartupPath & "\reports\receipt.rpt"
                    MsgBox("Receipt EN Printer Path : " & report_path, EventLogEntryType.Warning)
                    If IO.File.Exists(report_path) = True Then
                        report.Load(report_path)
                    Else
                        report = New receipt
                    End If
                End If


                report.SetDataSource(dst_order.Copy)
                report.Database.Tables("companyaddress").SetDataSource(dst_company_details)
                report.Database.Tables("branchaddress").SetDataSource(dst_branches_details)
                report.SetParameterValue("curr_dec", currency_decimal)
                report.SetParameterValue("header", Me.header)
                report.SetParameterValue("logo", If(IO.File.Exists(log.GetStartupPath & "\logo.jpg") = False, "", log.GetStartupPath & "\logo.jpg"))

                Dim QR_str As String = ""
                Try
                    ' Unlike Print_Sticker, QR errors here are swallowed without logging.
                    If IsNull(dst_company_details.Rows(0)("ksa_qr"), False) = True Then
                        Dim job_order_id As String = dst_order.Tables(0).Rows(0)("job_order_id")
                        Dim company_name As String = dst_company_details.Rows(0)("company_master_en_name")
                        Dim stamp As String = dst_order.Tables(0).Rows(0)("stamp")
                        Dim job_order_amt As Double = dst_order.Tables(0).Rows(0)("job_order_amt")
                        Dim vat_amt As Double = dst_order.Tables(0).Rows(0)("vat_amt")
                        Dim vat_trn As String = dst_company_details.Rows(0)("vat_trn")
                        QR_str = GetQR_File(job_order_id, company_name, stamp, job_order_amt, vat_amt, vat_trn)
                    End If

                Catch ex As Exception

                End Try
                ' The qr parameter is always set; a failed QR step leaves QR_str empty.
                report.SetParameterValue("qr", QR_str)

                ' The settings name the printer explicitly and ask for one copy per call, so the
                ' loop decides the count; 2 gives two PrintToPrinter calls.
                Dim print_setting = New System.Drawing.Printing.PrinterSettings
                print_setting.PrinterName = cashierprintername
                print_setting.Collate = False
                print_setting.Copies = 1
                For i As Integer = 1 To copyof_receipt
                    report.PrintToPrinter(print_setting, New System.Drawing.Printing.PageSettings(), False)
                Next
                print_setting = Nothing
                SetDefaultPrinter(old_printer)

                report.Dispose()
            End If
            dst_order.Dispose()
            Return True
        Catch ex As Exception
            GetExceptionInfo(ex)
        End Try

    End Function

#Region "Kitchen Print"
    ''' <summary>
    ''' Runs the update_pos_job_order_kitchen procedure, then closes and disposes the passed
    ''' connection and clears all connection pools, so callers must not use cn afterwards.
    ''' </summary>
    Sub update_kitchen_status(ByVal cn As SqlConnection, job_order_id As Integer, branch_master_id As Integer)
        Try
            Dim sql As String = "update_pos_job_order_kitchen"
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.ExecuteNonQuery()

            If IsNothing(cn) = False Then
                cn.Close()
                SqlConnection.ClearAllPools()
            End If
            cn.Dispose()
            cmd.Dispose()

        Catch ex As Exception
            GetExceptionInfo(ex)
            Finalize()
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Leaves cn open so Print_Sticker can reuse it for every line. Both ids must match, so a line
    ''' id belonging to another order is not touched.
    ''' </summary>
    Sub update_print_sticker_status(ByVal cn As SqlConnection, job_order_tran_id As Integer, job_order_id As Integer)
        Try
            Dim sql As String = "update pos_job_order_tran set stickered = 1 where job_order_tran_id=@job_order_tran_id and job_order_id=@job_order_id"
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@job_order_tran_id", job_order_tran_id)
            cmd.Parameters.AddWithValue("@job_order_id", job_order_id)
            cmd.ExecuteNonQuery()
            cmd.Dispose()


        Catch ex As Exception
            GetExceptionInfo(ex)
            Finalize()
        End Try
    End Sub

#Region "Dispose"
    ' Dispose() calls Dispose(True)
    Public Sub Dispose() _
        Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Makes a second Dispose call a no-op.
    ''' </summary>
    Private disposed As Boolean = False
    Private handle As Runtime.InteropServices.SafeHandle =
        New Microsoft.Win32.SafeHandles.SafeFileHandle(IntPtr.Zero, True)
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Check to see if Dispose has already been called. 
        If Not Me.disposed Then
            If disposing Then
                ' Dispose managed resources.
                handle.Dispose()
            End If
            ' Mark the component as disposed. 
            Me.disposed = True
        End If
    End Sub
#End Region


End Class
