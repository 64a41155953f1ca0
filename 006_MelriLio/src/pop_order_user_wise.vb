' Lets the user filter job orders by company, branch, driver and date range, then shows the
' matching orders in a Crystal Reports viewer. On load the company combo is filled, and its
' selection events fill the branch combo, which gets an extra "All Branches" row with id 0. The
' driver combo gets an extra "All" row with id 0. Order_Summary uses those zero ids to shape its
' WHERE clause: branch 0 filters by company instead, and driver 0 drops the employee filter. Every
' query runs on the shared Connect connection.
Imports System.Data.SqlClient

Public Class pop_order_user_wise
    Public Function load_sys_company_master()
        Try
            Dim str_qry As String = "load_sys_company_master"
            Dim command As New SqlCommand(str_qry, Connect)
            command.CommandType = CommandType.StoredProcedure
            Dim adapter As New SqlDataAdapter(command)
            Dim ds As New DataSet()
            adapter.Fill(ds, "load_sys_company_master")
            ' DataSource is bound before DisplayMember and ValueMember are set, so the combo
            ' briefly lists whole rows until the members are assigned.
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")

            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If


            ' This assignment raises ValueMemberChanged, which the handler below also listens to,
            ' so branches can load here and again when index 0 is selected.
            cmb_company_master.ValueMember = "company_master_id"
            If (ds.Tables.Count > 0) Then
                If (ds.Tables(0).Rows.Count > 0) Then
                    cmb_company_master.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

        End Try
    End Function
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' While binding is in progress, SelectedValue can be a DataRowView rather than an id, so
        ' the numeric check skips those transient events.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    Public Sub load_sys_company_branches_list(company_master_id As Integer)
        Try

            Dim ds As New DataSet
            Dim sqlCommand As String = "load_sys_branch_master"
            Dim command As New SqlCommand(sqlCommand, Connect)
            command.CommandType = CommandType.StoredProcedure
            command.Parameters.Add("@company_master_id", company_master_id)
            Dim adapter As New SqlDataAdapter(command)
            adapter.Fill(ds, "load_sys_branch_master")
            If (ds.Tables.Count > 0) Then
                Dim rw As DataRow
                ' Rows.Add() appends a blank row that uses the procedure's column schema, so these
                ' column names must match the result or Item throws and the Catch below shows it.
                rw = ds.Tables("load_sys_branch_master").Rows.Add()
                rw.Item("branch_master_id") = 0
                rw.Item("company_master_id") = company_master_id
                rw.Item("branch_master_en_name") = "All Branches"
                rw.Item("branch_master_ar_name") = "All Branches"
                ' AcceptChanges marks the synthetic row as unchanged, so it looks like any fetched
                ' row.
                ds.AcceptChanges()
            End If

            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")

            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If

            cmb_branch_master.ValueMember = "branch_master_id"

            If (ds.Tables.Count > 0) Then
                If (ds.Tables(0).Rows.Count > 0) Then
                    ' Selecting id 0 picks the "All Branches" row, which makes the report filter
                    ' by company by default.
                    cmb_branch_master.SelectedValue = 0

                End If
            End If
        Catch ex As Exception
            msgbox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub load_drivers()
        Try
            ' load_drivers needs a numeric branch value, but the query below does not use that
            ' branch; ExecuteReader also needs Connect to be open already.
            If Not IsNothing(cmb_branch_master.SelectedValue) AndAlso IsNumeric(cmb_branch_master.SelectedValue) Then
                Dim dt As New DataTable
                Dim frmqry As String = "select emp_id,emp_name from hr_employee_master where  emp_id in (select distinct emp_id from pos_job_order_master)"
                Dim cmd As New SqlCommand(frmqry, Connect)
                cmd.CommandType = CommandType.Text
                dt.Load(cmd.ExecuteReader)
                ' Rows.Add(0, "All") maps by position, so it depends on the select listing emp_id
                ' before emp_name.
                dt.Rows.Add(0, "All")
                dt.AcceptChanges()
                cmb_driver.DataSource = dt
                cmb_driver.DisplayMember = "emp_name"
                cmb_driver.ValueMember = "emp_id"
                cmb_driver.SelectedValue = 0
            End If
        Catch ex As Exception
            msgbox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Public Sub Order_Summary()
        Try
            Dim cryRpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' A report file in the reports folder takes precedence over the report class built
            ' into the program.
            Dim path As String = Application.StartupPath & "\reports\rpt_order_user_wise_en.rpt"
            If System.IO.File.Exists(path) Then
                cryRpt.Load(path)
            Else
                cryRpt = New rpt_order_user_wise_en
            End If

            Dim ds As New DataSet
            Dim sqlCommand As String = "SELECT pos_job_order_master.job_order_id, pos_job_order_master.branch_master_id, pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_master.job_order_tran_amt, 
                  pos_job_order_master.job_order_service_charge, pos_job_order_master.job_order_discount, pos_job_order_master.job_order_amt, pos_job_order_master.paid_status, pos_job_order_master.vat_amt, 
                  pos_job_order_master.sales_date, hr_employee_master.emp_name, pos_job_order_master.emp_id
FROM     pos_job_order_master INNER JOIN
                  pos_job_order_mode_list ON pos_job_order_master.job_order_mode_id = pos_job_order_mode_list.job_order_mode_id INNER JOIN
                  hr_employee_master ON pos_job_order_master.emp_id = hr_employee_master.emp_id   "
            ' The dates are sent as text in date_frmt and converted on the server, so date_frmt
            ' must be a format SQL Server parses; BETWEEN includes both ends.
            sqlCommand = sqlCommand & " where pos_job_order_master.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate) "
            ' The same branch and driver tests are repeated when parameters are added, so each
            ' placeholder appended here gets exactly one matching parameter. For example, branch 0
            ' with driver 5 adds @company_master_id and @emp_id.
            If cmb_branch_master.SelectedValue <> 0 Then
                sqlCommand = sqlCommand & " and pos_job_order_master.branch_master_id  = @branch_master_id"
            Else
                sqlCommand = sqlCommand & " and pos_job_order_master.company_master_id  = @company_master_id"
            End If
            If cmb_driver.SelectedValue <> 0 Then
                sqlCommand = sqlCommand & " and hr_employee_master.emp_id  = @emp_id"
            End If
            sqlCommand = sqlCommand & " order by  pos_job_order_master.job_order_id "
            Dim command As New SqlCommand(sqlCommand, Connect)
            command.CommandType = CommandType.Text
            command.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            command.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            If cmb_branch_master.SelectedValue <> 0 Then
                command.Parameters.AddWithValue("@branch_master_id", cmb_branch_master.SelectedValue)
            Else
                command.Parameters.AddWithValue("@company_master_id", cmb_company_master.SelectedValue)
            End If
            If cmb_driver.SelectedValue <> 0 Then
                command.Parameters.AddWithValue("@emp_id", cmb_driver.SelectedValue)
            End If
            Dim adapter As New SqlDataAdapter(command)
            adapter.Fill(ds, "order_user_wise")
            Dim rpt As New frm_report_viewer(Nothing)
            ' The whole DataSet, holding the one table "order_user_wise", is handed to the report
            ' before its parameters are set.
            cryRpt.SetDataSource(ds)
            cryRpt.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            cryRpt.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            cryRpt.SetParameterValue("cur", currency_decimal)
            ' The parameter names, including "compnay_name", must match the names defined in the
            ' report, or SetParameterValue throws.
            cryRpt.SetParameterValue("compnay_name", frm_new_main.lbl_company_name.Text)
            cryRpt.SetParameterValue("branch_name", frm_new_main.lbl_branch_name.Text)
            rpt.CrystalReportViewer1.ReportSource = cryRpt
            rpt.Show()
        Catch ex As Exception
            ' Only the message text is shown here, unlike the other handlers, which pass the whole
            ' exception.
            msgbox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Order_Summary()
        Catch ex As Exception
            msgbox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub pop_order_user_wise_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_sys_company_master()
        load_drivers()
        ' This runs after both loads and replaces the "All Branches" default with the current
        ' branch_master_id, so the report starts filtered to that branch.
        cmb_branch_master.SelectedValue = branch_master_id
    End Sub
End Class
