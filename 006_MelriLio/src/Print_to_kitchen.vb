' Sends the unprinted lines of a job order to the kitchen printers through Crystal Reports, then
' records the order as sent to the kitchen. print_to_kitchen works on one copy of the order
' DataSet. For each kitchen printer, it tags the lines whose items are mapped to that printer, and
' their option lines, with a printer name. It prints a kitchen report for that printer only when
' at least one line matched. After all printers, update_kitchen_status runs the
' update_pos_job_order_kitchen stored procedure on a new connection, and its outcome becomes the
' function's result.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data
Public Class Print_to_kitchen
    Private dst_order As DataSet
    Sub New(ByVal dst As DataSet)
        dst_order = dst
    End Sub

    Function print_to_kitchen() As Boolean
        Dim result As Boolean
        Try
            'copy the dataset
            Dim dst_print As DataSet = dst_order.Copy
            For Each printer As DataRow In kitchenprinters.Tables(0).Rows
                Dim item_found As Boolean = False


                dst_print.AcceptChanges()
                For Each item As DataRow In dst_print.Tables("tran").Select("printed='False'")
                    Dim select_line() As DataRow
                    ' This finds the main (type 1) row that shares the line's job_order_tran_id.
                    ' Lines without such a row are skipped.
                    select_line = dst_print.Tables("tran").Select("job_order_tran_id=" & item.Item("job_order_tran_id") & " and job_order_tran_type_id = 1")
                    If select_line.Length > 0 Then


                        ' itemprinters links an item_master_id to a pos_kitchen_printer_id. One
                        ' matching line is enough for this printer to get a report.
                        If itemprinters.Tables(0).Select("item_master_id =" & item.Item("item_master_id") & " and pos_kitchen_printer_id=" & printer.Item("pos_kitchen_printer_id")).Length > 0 Then
                            item_found = True
                            Dim port As String
                            port = IsNull(itemprinters.Tables(0).Select("item_master_id =" & item.Item("item_master_id") & " and pos_kitchen_printer_id=" & printer.Item("pos_kitchen_printer_id"))(0).Item("pos_kitchen_printer_name"), "")
                            item("printer") = port
                            dst_print.AcceptChanges()
                            ' Option lines share the main line's tran id and have a type other
                            ' than 1. They take the same printer name and the main line's printed
                            ' flag, so they are tagged alongside the main item.
                            Dim select_options() As DataRow = dst_print.Tables("tran").Select("job_order_tran_id=" & item.Item("job_order_tran_id") & " and job_order_tran_type_id <> 1")
                            For Each option_line As DataRow In select_options
                                option_line.Item("printer") = port
                                option_line.Item("printed") = select_line(0).Item("printed")
                                dst_print.AcceptChanges()
                            Next


                        End If
                    End If
                Next

                dst_print.AcceptChanges()

                If item_found = True Then

                    Dim rpt_kitchen As New ReportDocument
                    ' A null design id counts as 2 and selects rpt_kitchen; only 1 selects
                    ' rpt_kitchen_ar. In both cases, a file in the reports folder takes precedence
                    ' over the built-in class.
                    If IsNull(printer.Item("printer_design_id"), 2) = 1 Then
                        Dim rpt_path As String = Application.StartupPath & "\reports\rpt_kitchen_ar.rpt"
                        If File.Exists(rpt_path) Then
                            rpt_kitchen.Load(rpt_path, OpenReportMethod.OpenReportByDefault)
                        Else
                            rpt_kitchen.Dispose()
                            rpt_kitchen = New rpt_kitchen_ar
                        End If
                    Else
                        Dim rpt_path As String = Application.StartupPath & "\reports\rpt_kitchen.rpt"
                        If File.Exists(rpt_path) Then
                            rpt_kitchen.Load(rpt_path, OpenReportMethod.OpenReportByDefault)
                        Else
                            rpt_kitchen.Dispose()
                            rpt_kitchen = New rpt_kitchen
                        End If
                    End If

                    ' Every table of the report and its subreports is bound to the whole copy. The
                    ' company and branch tables are rebound to the shared details afterwards, so
                    ' those two lines must follow these loops.
                    For Each table As CrystalDecisions.CrystalReports.Engine.Table In rpt_kitchen.Database.Tables
                        table.SetDataSource(dst_print)
                    Next

                    For Each rep As ReportDocument In rpt_kitchen.Subreports
                        For Each table As CrystalDecisions.CrystalReports.Engine.Table In rep.Database.Tables
                            table.SetDataSource(dst_print)
                        Next
                    Next

                    rpt_kitchen.Database.Tables("companyaddress").SetDataSource(dst_company_details)
                    rpt_kitchen.Database.Tables("branchaddress").SetDataSource(dst_branches_details)

                    rpt_kitchen.SetParameterValue("printer", printer.Item("pos_kitchen_printer_name").ToString)

                    'copy to printer
                    Dim curPrinter As PrinterSettings
                    curPrinter = New PrinterSettings()
                    ' Output goes to the pos_kitchen_printer_path column, not the name. The report
                    ' is disposed in Finally even if printing throws. That exception still reaches
                    ' the outer Catch, however, so any later printers are skipped.
                    curPrinter.PrinterName = printer.Item("pos_kitchen_printer_path").ToString
                    curPrinter.Collate = False
                    Try
                        rpt_kitchen.PrintToPrinter(curPrinter, New PageSettings, False)
                    Finally
                        rpt_kitchen.Dispose()
                    End Try
                    curPrinter = Nothing
                End If
            Next

            ' This runs once after all printers, even when no line matched any printer. The order
            ' and branch ids come from the first row of the order table.
            result = update_kitchen_status(Get_Connection, dst_print.Tables("order").Rows(0).Item("job_order_id"), dst_print.Tables("order").Rows(0).Item("branch_master_id"))
        Catch ex As Exception
            ' On any exception, result stays False.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            GC.Collect()
            Me.Finalize()
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns True as soon as the procedure runs. The Finally block closes and disposes the
    ''' connection and command on both outcomes and clears all pools. If execution throws, Finally
    ''' runs first, then the Catch shows the error and the function returns False.
    ''' </summary>
    Function update_kitchen_status(ByVal cn As System.Data.SqlClient.SqlConnection, job_order_id As Integer, branch_master_id As Integer) As Boolean
        Try
            Dim sql As String = "update_pos_job_order_kitchen"

            Dim sqlcmd As New System.Data.SqlClient.SqlCommand(sql, cn)
            sqlcmd.CommandType = CommandType.StoredProcedure
            sqlcmd.Parameters.Add("@job_order_id", job_order_id)
            sqlcmd.Parameters.Add("@branch_master_id", branch_master_id)


            Try
                sqlcmd.ExecuteNonQuery()
                Return True
            Finally
                'close connection

                If Not IsNothing(cn) Then
                    cn.Close()
                    SqlConnection.ClearAllPools()
                End If
                cn.Dispose()
                sqlcmd.Dispose()
            End Try

        Catch ex As Exception
            GC.Collect()

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.Finalize()
        End Try
        Return False
    End Function

End Class
