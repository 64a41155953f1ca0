' Builds a sales-by-order-mode report for a chosen company, branch and date range, and shows it in
' a report viewer. On load the company combo is filled, and each company selection reloads the
' branch combo, which gets an extra "All Branches" entry with id 0. The show button builds an SQL
' query from the date pickers, the company and, unless "All Branches" is chosen, the branch. It
' fills a DataSet, adds company details and passes both with parameters to a Crystal report. A
' second class wraps the cashier status report for report caching, with fixed settings whose
' setters ignore their values.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Public Class pop_sales_by_order_mode
    ''' <summary>
    ''' Fills the company combo from a stored procedure, with the display column picked by
    ''' Selected_Language. Binding the data source and setting SelectedIndex to 0 raise
    ''' SelectedValueChanged, which loads the branches. If the procedure returns no rows, setting
    ''' SelectedIndex to 0 throws, and the catch shows the exception.
    ''' </summary>
    Function load_sys_company_master()
        Try
            Dim sql = "load_sys_company_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim sda6 As New SqlDataAdapter(cmd)
            Dim ds6 As New DataSet
            sda6.Fill(ds6, "load_sys_company_master")
            cmb_company_master.DataSource = ds6.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If

            cmb_company_master.ValueMember = "company_master_id"
            cmb_company_master.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    ''' <summary>
    ''' Also runs on ValueMemberChanged. The IsNumeric check skips the calls made during binding,
    ''' while SelectedValue can still be a DataRowView instead of the id.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the branch combo for one company. The result table comes from the stored procedure,
    ''' and one synthetic row is added to it.
    ''' </summary>
    Sub load_sys_company_branches_list(ByVal company_master_id As Integer)
        Dim dt As New DataSet
        Try

            Dim sql = "load_sys_branch_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim sda As New SqlDataAdapter(cmd)
            sda.Fill(dt, "load_sys_branch_master")
            ' The added row is appended after the procedure's rows. With 3 branches returned, the
            ' combo has 4 items and index 3 is "All Branches" with value 0. AcceptChanges marks
            ' the row as unchanged, so the table carries no pending edits.
            If dt.Tables.Count > 0 Then
                Dim r As DataRow = dt.Tables("load_sys_branch_master").Rows.Add()
                r("branch_master_id") = 0
                r("company_master_id") = company_master_id
                r("branch_master_en_name") = "All Branches"
                r("branch_master_ar_name") = "All Branches"
                dt.AcceptChanges()
            End If
            cmb_branch_master.DataSource = dt.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            ' SelectedIndex 0 picks the first branch from the procedure. It is "All Branches" only
            ' when the procedure returned no branches.
            If dt.Tables.Count > 0 Then
                If dt.Tables(0).Rows.Count > 0 Then
                    cmb_branch_master.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Builds and shows the report. The date, company and branch filters are sent as parameters,
    ''' and only the optional branch clause is text added conditionally.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim rpt As New rpt_sales_order_mode_wise_en
        Try
            Dim dt As New DataSet
            Dim sql_text = "SELECT pos_job_order_master.job_order_mode_id ,pos_job_order_master.job_order_id, pos_job_order_master.branch_master_id, pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_master.job_order_tran_amt, 
                  pos_job_order_master.job_order_service_charge, pos_job_order_master.job_order_discount, pos_job_order_master.job_order_amt, pos_job_order_master.paid_status, pos_job_order_master.vat_amt, 
                  pos_job_order_master.sales_date, hr_employee_master.emp_name, pos_job_order_master.emp_id, pos_job_order_payment.drawer_branch_master_id, sys_branch_master.branch_master_en_name, 
                  sys_branch_master.branch_master_ar_name
FROM     pos_job_order_master INNER JOIN
                  pos_job_order_mode_list ON pos_job_order_master.job_order_mode_id = pos_job_order_mode_list.job_order_mode_id INNER JOIN
                  hr_employee_master ON pos_job_order_master.emp_id = hr_employee_master.emp_id INNER JOIN
                  pos_job_order_payment ON pos_job_order_master.branch_master_id = pos_job_order_payment.branch_master_id AND pos_job_order_master.job_order_id = pos_job_order_payment.job_order_id INNER JOIN
                  sys_branch_master ON pos_job_order_payment.drawer_branch_master_id = sys_branch_master.branch_master_id "
            ' The dates arrive as strings formatted with date_frmt and are turned back into
            ' datetime on the server, so date_frmt must be a format SQL Server can convert.
            sql_text = sql_text & " where pos_job_order_payment.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate) "
            sql_text = sql_text & " and sys_branch_master.company_master_id = @company_master_id "
            ' A branch value of 0 leaves out the drawer branch filter, so every branch of the
            ' selected company in the date range is included.
            If cmb_branch_master.SelectedValue <> 0 Then
                sql_text = sql_text & " and pos_job_order_payment.drawer_branch_master_id  = @branch_master_id"
            End If

            sql_text = sql_text & " order by  pos_job_order_payment.job_order_id "


            Dim cmd As New SqlCommand(sql_text, Connect)
            cmd.CommandType = CommandType.Text

            cmd.Parameters.Add("@fromdate", Format((dt_from.Value), date_frmt))
            cmd.Parameters.Add("@todate", Format((dt_to.Value), date_frmt))
            ' This parameter is added even for "All Branches"; the query then just does not
            ' reference it.
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            Dim sda As New SqlDataAdapter(cmd)
            ' The report receives this DataSet, holding this result table plus the company details
            ' table added below.
            sda.Fill(dt, "sales_order_mode_wise")
            ' The viewer title uses the displayed texts of the pickers and the branch combo, not
            ' the ids sent to the query.
            Dim x As New frm_report_viewer("Sales By Order Mode Report From Period :" & dt_from.Text & " To Period " & dt_to.Text & " And Branch :" & cmb_branch_master.Text)


            ' A copy is added because a DataTable can belong to only one DataSet, and
            ' dst_company_details already owns the original.
            dt.Tables.Add(dst_company_details.Tables(0).Copy)
            rpt.SetDataSource(dt)
            ' Parameter names are matched against the report's parameter fields, so they must stay
            ' spelled as they are, including "compnay_name".
            rpt.SetParameterValue("fromdate", Format((dt_from.Value), date_frmt))
            rpt.SetParameterValue("todate", Format((dt_to.Value), date_frmt))
            rpt.SetParameterValue("cur", currency_decimal)
            rpt.SetParameterValue("compnay_name", My.Forms.frm_new_main.lbl_company_name.Text)
            rpt.SetParameterValue("branch_name", My.Forms.frm_new_main.lbl_branch_name.Text)

            x.CrystalReportViewer1.ReportSource = rpt
            x.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub pop_sales_by_order_mode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_sys_company_master()
    End Sub
End Class

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class Cachedrpt_cashier_status_report
    Inherits Component
    Implements ICachedReport

    Public Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        'The key will be use to cache the report.
        'Default return null means using the default 
        'Key generated from ViewerCore.
        Return Nothing
    End Function

    ''' <summary>
    ''' Each call creates a new report instance and gives it this component's Site.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As New rpt_cashier_status_report
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' Always reports the report as cacheable; assigned values are discarded.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always False, so database logon information is not shared; assigned values are discarded.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property


    ''' <summary>
    ''' Always returns the library's default timeout; assigned values are discarded.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            'Do nothing
        End Set
    End Property

End Class
