''' <summary>
''' Shows sales summaries for the point of sale from a form with several buttons. load_report counts
''' and totals unpaid type-1 job orders per order mode for the date held in sale_date, optionally
''' for one POS id, filling a local DataSet. The other buttons render cls_sales_summary HTML into
''' WebBrowser1, print it to the cashier printer, or open the shift summary form modally.
''' </summary>
Public Class frm_summary_report
    Public pos_shift_id As Integer, sale_date As String
    Private _open_drawer_master_id As Integer

    Property open_drawer_master_id() As Integer
        Get
            Return _open_drawer_master_id
        End Get
        Set(ByVal value As Integer)
            _open_drawer_master_id = value
        End Set
    End Property
    Sub load_report(ByVal sysposid As Integer, ByVal open_drawer_master_id As Integer)
        Try
            Dim sql As String = "SELECT COUNT(pos_job_order_master.job_order_id) AS order_count, SUM(pos_job_order_master.job_order_amt) AS amt, pos_job_order_mode_list.job_order_mode_en_name, " & _
            " pos_job_order_mode_list.job_order_mode_ar_name" & _
            " FROM     pos_job_order_master INNER JOIN" & _
                           "   pos_job_order_mode_list ON pos_job_order_master.job_order_mode_id = pos_job_order_mode_list.job_order_mode_id"
            ' Orders whose paid_status is 0 or NULL both pass, so only unpaid orders are counted.
            sql &= " WHERE   (pos_job_order_master.pos_job_order_type_id = 1) and (ISNULL(pos_job_order_master.paid_status, 0) = 0) "
            ' Both bounds receive sale_date, so this matches a single date; a NULL parameter falls
            ' back to the row's own sales_date, which makes that bound always true.
            sql &= " and  (pos_job_order_master.sales_date between isnull(convert(datetime,@from_date),pos_job_order_master.sales_date) and  isnull(convert(datetime,@to_date ),pos_job_order_master.sales_date))  "
            ' A sysposid of 0 or less leaves the POS filter out and covers every POS; the
            ' @sys_pos_id parameter is still added below either way.
            If sysposid > 0 Then
                sql &= " and (pos_job_order_master.sys_pos_id = @sys_pos_id) "
            End If
            ' Grouping also by branch_master_id gives one row per branch and order mode, so the
            ' same mode can appear on several rows.
            sql &= " GROUP BY pos_job_order_master.branch_master_id, pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_mode_list.job_order_mode_ar_name "

            Dim ds As New DataSet
            Dim com As New SqlClient.SqlCommand(sql, Connect)
            com.Parameters.Add("@from_date", sale_date)
            com.Parameters.Add("@to_date", sale_date)
            com.Parameters.Add("@sys_pos_id", sysposid)
            Dim adapter As New SqlClient.SqlDataAdapter(com)
            adapter.Fill(ds, "summary")


        Catch ex As Exception
            ' Any query or connection error is shown to the user rather than rethrown.
            MsgBox(ex)
        End Try

        
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frm_summary_report_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try

            Dim summary As New cls_sales_summary
            ' Takes the value column of the first row returned for the cashier printer setting,
            ' with IsNull turning a null into an empty name.
            Dim kitchen_printername As String = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0)("value"), "")
            WebBrowser1.AllowNavigation = True
            ' The report is shown on screen first and then printed with the same arguments;
            ' Sales_Date and pos_id are used here, not this form's sale_date field.
            WebBrowser1.DocumentText = summary.GetHTML(0, 0, Sales_Date, pos_id)
            summary.PrintReport(kitchen_printername, 0, 0, Sales_Date, pos_id)
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_current.Click
        ' Reports for the current POS with a drawer id of 0, while Button3 passes the
        ' open_drawer_master_id property.
        load_report(pos_id, 0)
    End Sub

    Private Sub btn_all_pos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_all_pos.Click
        Dim summary As New cls_sales_summary
        WebBrowser1.AllowNavigation = True
        ' Shows the same HTML as Button2 without printing it.
        WebBrowser1.DocumentText = summary.GetHTML(0, 0, Sales_Date, pos_id)
    End Sub
    Public Sub Load_Current_shift_summary()

    End Sub
    Private Sub btn_current_shift_only_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_current_shift_only.Click
        ' Opens the shift summary form modally, so this handler waits until it closes.
        Dim f As New frm_shfit_summary_report
        f.ShowDialog()
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        load_report(pos_id, open_drawer_master_id)
    End Sub
End Class
