' A form that builds a sales report grouped by payment type, for a chosen company, branch and date
' range. On load the company combo is filled and its first company is selected. Setting the
' DataSource, ValueMember and SelectedIndex raises value-changed events, and these load that
' company's branches into the second combo, followed by an extra "All Branches" row with id 0.
' Button6 reads both combos and the two date pickers, queries the payment rows, adds the company
' details table, and shows the result in a Crystal report viewer.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class pop_sales_by_payment_method
    ''' <summary>
    ''' The DisplayMember is the Arabic or English name column, chosen by Selected_Language. If the
    ''' stored procedure returns no rows, setting SelectedIndex to 0 throws, and the exception goes
    ''' to the message box.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim sql As String = "load_sys_company_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_company_master")
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")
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
    ''' This handles ValueMemberChanged as well as SelectedValueChanged. Until ValueMember is set,
    ''' SelectedValue is the bound row object rather than the id. IsNumeric skips those early
    ''' events, so branches load only once a real company id is selected.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' The "All Branches" row is appended after the rows the procedure returned, so it is the last
    ''' item. SelectedIndex 0 therefore selects the first real branch, unless the company has none.
    ''' </summary>
    Public Sub load_sys_company_branches_list(ByVal company_master_id As Integer)
        Try
            Dim ds_1 As New DataSet
            Dim sql As String
            sql = "load_sys_branch_master"
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds_1, "load_sys_branch_master")
            If ds_1.Tables.Count > 0 Then
                Dim d_row As DataRow = ds_1.Tables("load_sys_branch_master").Rows.Add()
                d_row("branch_master_id") = 0
                d_row("company_master_id") = company_master_id
                d_row("branch_master_en_name") = "All Branches"
                d_row("branch_master_ar_name") = "All Branches"
                ' AcceptChanges marks the added row as unchanged, so it looks like fetched data.
                ds_1.AcceptChanges()
            End If
            cmb_branch_master.DataSource = ds_1.Tables("load_sys_branch_master")

            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"

            ' Once the table exists, the added row means the row count is at least 1.
            If ds_1.Tables.Count > 0 Then
                If ds_1.Tables(0).Rows.Count > 0 Then
                    cmb_branch_master.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim rpt As New rpt_sales_payment_mode_wise_en
            Dim ds As New DataSet
            Dim sql As String = "SELECT hr_employee_master.emp_name, pos_job_order_payment.drawer_branch_master_id, sys_branch_master.branch_master_en_name, sys_branch_master.branch_master_ar_name, 
                  sys_branch_payment_type_master.payment_type_id, pos_job_order_payment.sales_date, pos_job_order_payment.net_amt, sys_branch_payment_type_master.branch_payment_type_en_name, 
                  sys_branch_payment_type_master.branch_payment_type_ar_name, sys_branch_payment_type_master.decimal
FROM     sys_branch_master INNER JOIN
                  pos_job_order_payment ON sys_branch_master.branch_master_id = pos_job_order_payment.drawer_branch_master_id INNER JOIN
                  sys_branch_payment_type_master ON pos_job_order_payment.branch_payment_type_id = sys_branch_payment_type_master.branch_payment_type_id INNER JOIN
                  hr_employee_master ON pos_job_order_payment.emp_id = hr_employee_master.emp_id "
            ' Both dates are sent as strings formatted with date_frmt and converted to datetime by
            ' SQL Server. BETWEEN includes both ends.
            sql += " where pos_job_order_payment.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate) "
            ' Branch id 0 is the "All Branches" row, so the branch filter is left out and every
            ' branch of the selected company is included.
            If cmb_branch_master.SelectedValue <> 0 Then
                sql += " and pos_job_order_payment.drawer_branch_master_id  = @branch_master_id"
            Else
                sql += " and sys_branch_master.company_master_id = @company_master_id"
            End If
            ' Rows come back in job order id sequence.
            sql += " order by  pos_job_order_payment.job_order_id "
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            cmd.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' Both ids are always added as parameters. Only the one named by the branch in the
            ' query text is referenced; the other is sent unused.
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "sales_payment_mode_wise")

            Dim rpt_viewer As New frm_report_viewer("Sales By Payment Mode Report From Period :" & dt_from.Text & " To Period " & dt_to.Text & " And Branch :" & cmb_branch_master.Text)
            ' A DataTable can belong to only one DataSet, so a copy of the company details table
            ' is added rather than the shared table itself.
            ds.Tables.Add(dst_company_details.Tables(0).Copy)
            rpt.SetDataSource(ds)
            ' These parameter names must match the parameter fields defined in
            ' rpt_sales_payment_mode_wise_en. The dates passed here use the same format as the
            ' query.
            rpt.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            rpt.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            rpt.SetParameterValue("cur", currency_decimal)
            rpt.SetParameterValue("compnay_name", frm_new_main.lbl_company_name.Text)
            rpt.SetParameterValue("branch_name", frm_new_main.lbl_branch_name.Text)
            rpt_viewer.CrystalReportViewer1.ReportSource = rpt
            rpt_viewer.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Only this form is closed. A report viewer that is already open stays open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loading the companies starts the chain that fills the branch combo through the selection
    ''' events.
    ''' </summary>
    Private Sub pop_sales_by_payment_method_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_sys_company_master()
    End Sub
End Class
