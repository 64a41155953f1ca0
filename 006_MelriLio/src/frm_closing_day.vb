' Closes the open POS business day for the current branch. The OK button runs close_day_process,
' which loads the open shift and the employee's open drawers in one batched query and shows the
' shift in frm_opened_drawers. If the user confirms, close_day runs the closing procedure and
' resets a document counter. A branch parameter decides whether the Z report is printed, and a
' background thread then builds the sales report with get_rpt_file and mails it. close_day,
' Print_Day and send_closing_by_mail read the fields pos_shift_id and current_date, so
' close_day_process must set them before calling any of these.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class frm_closing_day
    ''' <summary>
    ''' Id of the open shift found by close_day_process, which close_day passes to the closing
    ''' procedure.
    ''' </summary>
    Dim pos_shift_id As Integer
    ''' <summary>
    ''' Date of the shift being closed, used as both the start and the end of the printed and mailed
    ''' report ranges.
    ''' </summary>
    Dim current_date As Date
    Sub close_day_process()
        Try

            Dim con As SqlConnection = Get_Connection()
            Dim frm As New frm_closing_drawer

            Dim ds As New DataSet

            Dim str As String
            ' Two statements in one batch: Fill stores the open shifts (status 1) as table 0 and
            ' the employee's drawers with a nonzero status as table 1.
            str = "select * from pos_shift_master where branch_master_id=@branch_master_id and status = 1 ;"
            str = str + "select * from pos_open_drawer_master  where emp_id=@emp_id and branch_master_id=@branch_master_id and  isnull(pos_open_drawer_master.status,0) <> 0;"


            Dim cmd As New SqlCommand(str, con)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@sys_pos_id", pos_id)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "load_pos_shift_master")

            ' close connection
            If Not IsNothing(con) Then
                If con.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    con.Close()
                End If
                con.Dispose()
            End If
            cmd.Dispose()
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim shift_frm As New frm_opened_drawers

                    ' When several shifts have status 1, only the first returned row is closed.
                    pos_shift_id = ds.Tables(0).Rows(0)("pos_shift_id")
                    shift_frm.pos_shift_id = ds.Tables(0).Rows(0)("pos_shift_id")
                    shift_frm.branch_master_id = branch_master_id
                    shift_frm.txt_system_date.Text = Format(CDate(ds.Tables(0).Rows(0)("pos_shift_date")), date_frmt)
                    ' Formatting and then parsing back keeps only the parts that date_frmt
                    ' displays.
                    current_date = CDate(Format(CDate(ds.Tables(0).Rows(0)("pos_shift_date")), date_frmt))
                    If shift_frm.ShowDialog() = DialogResult.OK Then
                        Call close_day()
                        ' get_parameter returns rows, and IsNull turns a missing value into 0, so
                        ' no printing happens unless the branch parameter is set.
                        If CBool(IsNull(get_parameter(BranchParameters.Print_Day_End_During_Close_Time, False)(0)("value"), 0)) Then
                            Print_Day(ds.Tables(0).Rows(0)("pos_shift_id"))
                        End If
                        ' Mailing runs on a background thread so the form can close without
                        ' waiting for it. The thread reads current_date after this method returns,
                        ' and it ends if the application exits.
                        Dim t As Threading.Thread = New Threading.Thread(AddressOf send_closing_by_mail)
                        t.IsBackground = True
                        t.Start()
                        MsgBox("Day Closed Successfully")
                        Me.Close()
                    End If
                Else

                    MsgBox("Sorry, you does not have open day to close !")
                End If
            End If

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub Print_Day(pos_shift_id As Integer)
        Dim z As New frm_browse_zreport
        z.branch_master_id = branch_master_id
        z.Show()
        ' Passing the same date as both bounds limits the Z report to the closed day.
        z.print_z_report(current_date, current_date)
    End Sub

    Sub send_closing_by_mail()
        Dim msg As New MailSender(Now.ToString)
        ' When get_rpt_file fails, it shows the error and returns Nothing.
        msg.rpt = (get_rpt_file(current_date, current_date, company_master_id, branch_master_id))
        If msg.Send_Report("Grapes Mail Service [Sales] For Company :" + company_name + "  " + Format(current_date, date_frmt), "Grapes Mail Serives Report For Period :" + Format(current_date, date_frmt)) = Windows.Forms.DialogResult.OK Then
            MsgBox("Mail Sent Successfuly")
        Else
            MsgBox("Faild To Send Mail")
        End If
    End Sub
    Function get_rpt_file(ByVal from_date As Date, ByVal to_date As Date, ByVal company_master_id As Integer, ByVal branch_master_id As Integer) As ReportClass
        Try
            Dim con As SqlConnection = Get_Connection()
            Dim str As String = "pos_sales_auto_mail"

            Dim cmd As New SqlCommand(str, con)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@from_date", from_date)
            cmd.Parameters.Add("@to_date", to_date)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)

            Dim salesrpt As New rpt_auto_sales_report
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            ' The stored procedure must return at least four result sets, in this order: payments,
            ' transactions, modifiers, and staff food for the subreport.
            da.Fill(ds, "pos_sales_auto_mail")
            salesrpt.Database.Tables("payment").SetDataSource(ds.Tables(0))
            salesrpt.Database.Tables("trans").SetDataSource(ds.Tables(1))
            salesrpt.Database.Tables("modifiy").SetDataSource(ds.Tables(2))
            salesrpt.Subreports("staff_food").SetDataSource(ds.Tables(3))

            ' The report parameters must match the names defined in rpt_auto_sales_report.
            salesrpt.SetParameterValue("fromdate", from_date)
            salesrpt.SetParameterValue("todate", to_date)
            salesrpt.SetParameterValue("company", company_name)


            ' close connection
            If Not IsNothing(con) Then
                If con.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    con.Close()
                End If
                con.Dispose()
            End If
            cmd.Dispose()

            Return salesrpt
        Catch ex As Exception
            MsgBox(ex, , MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Closes the form without closing the day.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Sub close_day()
        Try
            Dim con As SqlConnection = Get_Connection()
            Dim cmd As New SqlCommand("close_pos_shift_master", con)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            ' pos_shift_id must already be set by close_day_process. On its own it stays at 0.
            cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
            cmd.ExecuteNonQuery()
            ' This runs only after the closing procedure succeeds, because any error skips it and
            ' is rethrown. It resets doc_code to 1 for document type 11 in this branch.
            Dim cmd2 As New SqlCommand("update sys_document_type_codes set doc_code = 1 where branch_master_id=@branch_master_id and document_type_id = 11", con)
            cmd2.CommandType = CommandType.Text
            cmd2.Parameters.Add("@branch_master_id", branch_master_id)
            cmd2.ExecuteNonQuery()

            If Not IsNothing(con) Then
                If con.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    con.Close()
                End If
                con.Dispose()
            End If
            cmd2.Dispose()
        Catch ex As Exception
            ' close_day_process shows the error, and neither prints, mails nor reports the day closed.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Entry point for the whole closing sequence.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Call close_day_process()
    End Sub
End Class
