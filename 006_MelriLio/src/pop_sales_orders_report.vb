' Lets the user pick a company, a branch and a date range, then builds a Crystal report of sales
' orders from SQL Server and shows it in a viewer form. Loading the form fills the company combo.
' Each company selection rebuilds the branch combo, which gets an extra "All Branches" row with id
' 0. The print button runs the detail or the summary report. Each report sends both combo values
' and the two dates as query parameters, so the branch list must be loaded before printing.
Imports System.IO
Imports Microsoft.Reporting
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class pop_sales_orders_report
#Region "Functions"

    ''' <summary>
    ''' Fills the company combo from a stored procedure and picks the display column from
    ''' Selected_Language. It then selects the first row, which raises SelectedValueChanged and so
    ''' loads that company's branches.
    ''' </summary>
    Function load_sys_company_master()
        Try
            Dim Query As String = "load_sys_company_master"
            Dim cmd As New SqlClient.SqlCommand(Query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim dat As New SqlClient.SqlDataAdapter(cmd)
            Dim dst As New DataSet
            dat.Fill(dst, "load_sys_company_master")
            Me.cmb_company_master.DataSource = dst.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                Me.cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                Me.cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            ' Setting ValueMember raises ValueMemberChanged. The handler below also listens for
            ' that event, so the branch list can load here as well as when the index is set.
            Me.cmb_company_master.ValueMember = "company_master_id"
            ' With an empty result nothing is selected, so no branch list is loaded.
            If dst.Tables.Count > 0 Then
                If dst.Tables(0).Rows.Count > 0 Then
                    Me.cmb_company_master.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' IsNumeric skips moments when SelectedValue is not yet an id, such as while the combo is
    ''' bound but ValueMember is still unset.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(Me.cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(Me.cmb_company_master.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the branch combo for one company and adds a synthetic row that stands for every
    ''' branch.
    ''' </summary>
    Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim dst_list As New DataSet
            Dim Query As String = "load_sys_branch_master"
            Dim cmd As New SqlClient.SqlCommand(Query, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim dat_list As New SqlClient.SqlDataAdapter(cmd)
            dat_list.Fill(dst_list, "load_sys_branch_master")
            If dst_list.Tables.Count > 0 Then
                ' The added row goes at the end of the table. Its id 0 is the value both report
                ' queries treat as "no branch filter". Both name columns get the same English
                ' text, so it shows in either language.
                Dim newRow As DataRow = dst_list.Tables("load_sys_branch_master").Rows.Add()
                newRow.Item("branch_master_id") = 0
                newRow.Item("company_master_id") = company_master_id
                newRow.Item("branch_master_en_name") = "All Branches"
                newRow.Item("branch_master_ar_name") = "All Branches"
                ' Commits the added row so the bound table holds no pending changes.
                dst_list.AcceptChanges()
            End If
            Me.cmb_branch_master.DataSource = dst_list.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                Me.cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                Me.cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            Me.cmb_branch_master.ValueMember = "branch_master_id"
            If dst_list.Tables.Count > 0 Then
                If dst_list.Tables(0).Rows.Count > 0 Then
                    ' Selects by value rather than by index, so the default is "All Branches" even
                    ' though it is the last row. For example, with three branches returned it is
                    ' row four, and SelectedValue = 0 still picks it.
                    Me.cmb_branch_master.SelectedValue = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
   
    ''' <summary>
    ''' Detail report: one row per order line. A .rpt file in the reports folder beside the
    ''' executable takes precedence over the report class compiled into the program.
    ''' </summary>
    Sub Order_Details()
        Try
            Dim rpt_doc As New ReportDocument()
            Dim name As String = Application.StartupPath & "\reports\rpt_sales_orders.rpt"
            If File.Exists(name) Then
                rpt_doc.Load(name, OpenReportMethod.OpenReportByDefault)
            Else
                rpt_doc = New rpt_sales_orders
            End If
            Dim dst As New DataSet
            ' Line amounts are computed in SQL. For example, unit_price 2.5, qty 4 and a null
            ' line_discount give amt 10 and net_amt 10, because ISNULL treats a missing discount
            ' as 0. The RIGHT OUTER JOIN keeps orders with no matching customer, leaving the
            ' customer columns null. The address join does the same for the mobile number.
            Dim query As String = "SELECT    pos_job_order_tran.vat_mode,    pos_job_order_tran.job_order_id, sl_customer_master.customer_name_en AS cust_name, sl_customer_master.cr_no AS cust_cpr, pos_job_order_tran.item_master_en_name AS item_name,                           pos_job_order_tran.unit_price * pos_job_order_tran.qty AS amt, pos_job_order_tran.line_discount AS disc_amt, pos_job_order_tran.unit_price * pos_job_order_tran.qty - ISNULL(pos_job_order_tran.line_discount, 0) AS net_amt,                           pos_job_order_tran.vat_amt, pos_job_order_tran.qty, pos_job_order_master.sales_date, sys_company_master.company_master_en_name AS company_name,                           sys_address_master.mobile FROM            sl_customer_master RIGHT OUTER JOIN                          pos_job_order_master INNER JOIN                          pos_job_order_tran ON pos_job_order_master.job_order_id = pos_job_order_tran.job_order_id AND pos_job_order_master.branch_master_id = pos_job_order_tran.branch_master_id AND                           pos_job_order_master.company_master_id = pos_job_order_tran.company_master_id INNER JOIN                          sys_company_master ON pos_job_order_master.company_master_id = sys_company_master.company_master_id LEFT OUTER JOIN                          sys_address_master ON pos_job_order_master.address_id = sys_address_master.address_id ON sl_customer_master.customer_id = pos_job_order_master.customer_id   "
            ' Dates arrive as text formatted with date_frmt and are converted on the server.
            ' BETWEEN includes both ends. When the branch parameter is 0, the branch test is
            ' always true, so all branches of the company are returned.
            query += " where pos_job_order_master.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate) and pos_job_order_master.company_master_id = @company_master_id and (pos_job_order_master.branch_master_id = @branch_master_id or @branch_master_id = 0) ;"
            Dim dat As New SqlClient.SqlDataAdapter(query, Connect)
            dat.SelectCommand.CommandType = CommandType.Text
            ' Parameter types are inferred from the passed values: strings for the dates and the
            ' combo values for the ids.
            dat.SelectCommand.Parameters.Add("@fromdate", Format(Me.dt_from.Value, date_frmt))
            dat.SelectCommand.Parameters.Add("@todate", Format(Me.dt_to.Value, date_frmt))
            dat.SelectCommand.Parameters.Add("@company_master_id", Me.cmb_company_master.SelectedValue)
            dat.SelectCommand.Parameters.Add("@branch_master_id", Me.cmb_branch_master.SelectedValue)
            dat.Fill(dst, "sales_orders")

            Dim frm As New frm_report_viewer(Nothing)
            rpt_doc.SetDataSource(dst)
            ' The report header receives the same formatted dates that filtered the query, so the
            ' printed range matches the data.
            rpt_doc.SetParameterValue("fromdate", Format(Me.dt_from.Value, date_frmt))
            rpt_doc.SetParameterValue("todate", Format(Me.dt_to.Value, date_frmt))
            rpt_doc.SetParameterValue("cur", currency_decimal)
            frm.CrystalReportViewer1.ReportSource = rpt_doc
            frm.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Summary report: one row per order with master-level totals and the order mode name. The
    ''' INNER JOIN leaves out orders whose mode id has no row in the mode list.
    ''' </summary>
    Sub Order_Summary()
        Try
            Dim rpt_doc As New ReportDocument()
            Dim name As String = Application.StartupPath & "\reports\rpt_sales_order_summary.rpt"
            If File.Exists(name) Then
                rpt_doc.Load(name, OpenReportMethod.OpenReportByDefault)
            Else
                rpt_doc = New rpt_sales_order_summary
            End If
            Dim dst As New DataSet
            Dim query As String = "SELECT        pos_job_order_master.job_order_id, pos_job_order_master.branch_master_id, pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_master.job_order_tran_amt, 
                         pos_job_order_master.job_order_service_charge, pos_job_order_master.job_order_discount, pos_job_order_master.job_order_amt, pos_job_order_master.paid_status, 
                         pos_job_order_master.vat_amt, pos_job_order_master.sales_date
FROM            pos_job_order_master INNER JOIN
                         pos_job_order_mode_list ON pos_job_order_master.job_order_mode_id = pos_job_order_mode_list.job_order_mode_id   "
            query += " where pos_job_order_master.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate) and pos_job_order_master.company_master_id = @company_master_id and (pos_job_order_master.branch_master_id = @branch_master_id or @branch_master_id = 0) "
            ' Sorting by job_order_id gives the report its rows in order-number order.
            query += " order by  pos_job_order_master.job_order_id "
            Dim dat As New SqlClient.SqlDataAdapter(query, Connect)
            dat.SelectCommand.CommandType = CommandType.Text
            dat.SelectCommand.Parameters.Add("@fromdate", Format(Me.dt_from.Value, date_frmt))
            dat.SelectCommand.Parameters.Add("@todate", Format(Me.dt_to.Value, date_frmt))
            dat.SelectCommand.Parameters.Add("@company_master_id", Me.cmb_company_master.SelectedValue)
            dat.SelectCommand.Parameters.Add("@branch_master_id", Me.cmb_branch_master.SelectedValue)
            dat.Fill(dst, "sales_order_summary")

            ' A DataTable can belong to only one DataSet, so the company details table is copied
            ' rather than moved. Adding it directly would throw because it already has an owner.
            dst.Tables.Add(dst_company_details.Tables(0).Copy)


            Dim frm As New frm_report_viewer(Nothing)
            rpt_doc.SetDataSource(dst)
            rpt_doc.SetParameterValue("fromdate", Format(Me.dt_from.Value, date_frmt))
            rpt_doc.SetParameterValue("todate", Format(Me.dt_to.Value, date_frmt))
            rpt_doc.SetParameterValue("cur", currency_decimal)
            frm.CrystalReportViewer1.ReportSource = rpt_doc
            frm.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#Region "Buttons"
    ''' <summary>
    ''' Runs the report for each checked option, and each one opens its own viewer. With neither
    ''' option checked, nothing happens. The report methods catch their own errors, so this Catch
    ''' sees only other failures.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            If Me.rd_details.Checked Then
                Order_Details()
            End If
            If Me.rd_summary.Checked Then
                Order_Summary()
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without producing a report.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Starts the chain: companies load, then the first company's branches load through the
    ''' selection handler.
    ''' </summary>
    Private Sub pop_sales_orders_report_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_sys_company_master()
    End Sub
End Class
