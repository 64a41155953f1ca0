' Lets the user pick a company, branch, driver and date range, then builds a delivery-order query
' and shows the result in a Crystal report viewer. Loading the form fills the company list, and
' each company change refills the branch list. Each branch change refills the driver list. The
' branch and driver lists each end with a synthetic row whose id is 0, meaning no filter on that
' field. Button1_Click branches on those zeros to decide which SQL conditions and parameters to
' add, so the query text and its parameter list must stay in step.
Imports System.Data.SqlClient

Public Class frm_drivers_report

    ''' <summary>
    ''' Fills the company combo from a stored procedure. ValueMember is set last because the handler
    ''' below also listens for ValueMemberChanged, so setting it triggers the branch load for the
    ''' current company.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim sql_stmt As String = "load_sys_company_master"
            Dim sql_command As New SqlCommand(sql_stmt, Connect)
            sql_command.CommandType = CommandType.StoredProcedure
            Dim adapter As New SqlDataAdapter(sql_command)
            Dim companysdataset As New DataSet()
            adapter.Fill(companysdataset, "load_sys_company_master")
            cmb_company_master.DataSource = companysdataset.Tables("load_sys_company_master")

            If (Selected_Language = "arabic") Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If

            cmb_company_master.ValueMember = "company_master_id"

            ' Selects the first company only when rows came back, so an empty result leaves the
            ' combo without a selection instead of throwing.
            If companysdataset.Tables.Count > 0 Then
                If companysdataset.Tables(0).Rows.Count > 0 Then
                    cmb_company_master.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' While the combo is being bound, SelectedValue can be a DataRowView rather than an id.
        ' This guard skips those intermediate events, so branches load only for a real company id.
        If (IsNumeric(cmb_company_master.SelectedValue)) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Loads the branches of one company and appends an "All Branches" row with id 0. AcceptChanges
    ''' marks that row as unchanged, so it looks like loaded data.
    ''' </summary>
    Public Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim companiesbarnchesdataset As New DataSet()
            Dim sql_stmt As String = "load_sys_branch_master"
            Dim sql_command As New SqlCommand(sql_stmt, Connect)
            sql_command.CommandType = CommandType.StoredProcedure
            sql_command.Parameters.Add("@company_master_id", company_master_id)
            Dim adapter As New SqlDataAdapter(sql_command)
            adapter.Fill(companiesbarnchesdataset, "load_sys_branch_master")
            Dim row As DataRow
            If (companiesbarnchesdataset.Tables.Count > 0) Then
                row = companiesbarnchesdataset.Tables("load_sys_branch_master").Rows.Add()
                row("branch_master_id") = 0

                row("company_master_id") = company_master_id
                row("branch_master_en_name") = "All Branches"
                row("branch_master_ar_name") = "All Branches"
                companiesbarnchesdataset.AcceptChanges()
            End If
            cmb_branch_master.DataSource = companiesbarnchesdataset.Tables("load_sys_branch_master")
            If (Selected_Language = "arabic") Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If


            cmb_branch_master.ValueMember = "branch_master_id"
            If companiesbarnchesdataset.Tables.Count > 0 Then
                If companiesbarnchesdataset.Tables(0).Rows.Count > 0 Then
                    ' Selects the synthetic row by its id, so a new company starts with no branch
                    ' filter.
                    cmb_branch_master.SelectedValue = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the driver combo for the selected branch and company. It returns early when the branch
    ''' value is missing or not numeric, which happens while the branch combo is being rebound.
    ''' </summary>
    Public Sub load_drivers()
        Try
            If (IsNothing(cmb_branch_master.SelectedValue)) Then
                Exit Sub
            End If


            If Not IsNumeric(cmb_branch_master.SelectedValue) Then
                Exit Sub
            End If
            Dim dt As System.Data.DataTable = New DataTable

            ' Employees qualify when active and when their position id appears as a value under
            ' parameter id 31 for this exact branch and company. With "All Branches" selected,
            ' that means parameter rows stored under branch 0.
            Dim sql_stmt As String = "select emp_id,emp_name from hr_employee_master where   active = 1 and  hr_emp_position_master_id in " &
                "(select value from sys_parameter_value where sys_parameter_id = 31  and branch_master_id = @branch_master_id" &
                " and company_master_id = @company_master_id)"
            Dim sql_command As New SqlCommand(sql_stmt, Connect)
            sql_command.CommandType = CommandType.Text
            sql_command.Parameters.AddWithValue("@branch_master_id", cmb_branch_master.SelectedValue)
            sql_command.Parameters.AddWithValue("@company_master_id", cmb_company_master.SelectedValue)
            dt.Load(sql_command.ExecuteReader)


            ' Values go by column order (emp_id, emp_name). This appends an "All" driver with id 0
            ' after the loaded rows.
            dt.Rows.Add(0, "All")
            dt.AcceptChanges()
            cmb_driver.DataSource = dt
            cmb_driver.DisplayMember = "emp_name"
            cmb_driver.ValueMember = "emp_id"
            ' Defaults to "All", so changing the branch always clears any earlier driver choice.
            cmb_driver.SelectedValue = 0

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim sql_stmt = "SELECT  pos_job_order_master.job_order_ref, pos_job_order_master.job_order_service_charge, pos_job_order_master.job_order_amt, pos_job_order_master.job_order_discount, pos_job_order_master.paid_status, pos_job_order_master.address_id, sys_address_master.city_id, sys_city_master.city_en_name, pos_delivery_master_orders.create_date, " &
                " pos_job_order_master.stamp, pos_job_order_master.vat_amt, pos_job_order_master.sales_date, hr_employee_master.emp_name, pos_delivery_master_orders.emp_id, " &
                " pos_job_order_master.job_order_id, pos_job_order_master.branch_master_id, sys_address_master.block, sys_address_master.road, sys_address_master.building, sys_address_master.flat, sys_address_master.mobile,pos_delivery_master_orders.shift_branch_master_id
 FROM pos_delivery_master_orders INNER JOIN " &
                " pos_job_order_master ON pos_delivery_master_orders.job_order_id = pos_job_order_master.job_order_id INNER JOIN " &
                " sys_address_master ON pos_job_order_master.address_id = sys_address_master.address_id INNER JOIN " &
                " sys_city_master ON sys_address_master.city_id = sys_city_master.city_id INNER JOIN " &
                " hr_employee_master ON pos_delivery_master_orders.emp_id = hr_employee_master.emp_id "

            ' The dates arrive as strings formatted with date_frmt and are converted on the
            ' server. BETWEEN includes both ends.
            sql_stmt = sql_stmt + " where pos_job_order_master.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate) "


            ' Zero is the id of the "All Branches" row added by load_sys_company_branches_list, so
            ' the filter then covers every branch listed for the selected company.
            If cmb_branch_master.SelectedValue <> 0 Then
                sql_stmt = sql_stmt & " and  pos_delivery_master_orders.shift_branch_master_id = @branch_master_id"
            Else
                sql_stmt = sql_stmt & " and  pos_delivery_master_orders.shift_branch_master_id in (select branch_master_id from sys_branch_master where company_master_id = @company_master_id)"
            End If


            ' A driver id of 0 adds no driver condition, so orders of every driver are included.
            If cmb_driver.SelectedValue <> 0 Then
                sql_stmt = sql_stmt & " and pos_delivery_master_orders.emp_id =@emp_id"
            End If

            ' The report query runs on its own connection from conn.Get_Connection rather than the
            ' shared Connect. After Fill, that connection is closed, the pools are cleared and the
            ' connection is disposed, because the report reads only the filled DataSet.
            Dim sqlconn As SqlConnection
            sqlconn = conn.Get_Connection()
            Dim rpt_driver_report = New rpt_driver_report
            Dim ds As New DataSet
            Dim sql_cmd As New SqlCommand(sql_stmt, sqlconn)
            sql_cmd.CommandType = CommandType.Text
            sql_cmd.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            sql_cmd.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' These parameters mirror the branches above. For example, branch 0 with driver 7 uses
            ' the company subquery and the emp_id filter, so it sends @fromdate, @todate,
            ' @company_master_id and @emp_id.
            If cmb_branch_master.SelectedValue <> 0 Then
                sql_cmd.Parameters.AddWithValue("@branch_master_id", cmb_branch_master.SelectedValue)
            Else
                sql_cmd.Parameters.AddWithValue("@company_master_id", cmb_company_master.SelectedValue)
            End If
            If cmb_driver.SelectedValue <> 0 Then
                sql_cmd.Parameters.AddWithValue("@emp_id", cmb_driver.SelectedValue)
            End If
            Dim sda As New SqlDataAdapter(sql_cmd)
            ' The table name "driver_report" is the name the report is bound to through
            ' SetDataSource below.
            sda.Fill(ds, "driver_report")
            If Not IsNothing(sqlconn) Then
                sqlconn.Close()
                SqlConnection.ClearAllPools()
                sqlconn.Dispose()
            End If
            sql_cmd.Dispose()
            sda.Dispose()
            Dim rpt_v As frm_report_viewer = New frm_report_viewer(Nothing)
            rpt_driver_report.SetDataSource(ds)
            ' The report receives the same formatted date strings used in the query, plus the
            ' company name label from the main form and currency_decimal.
            rpt_driver_report.SetParameterValue("company_name", frm_new_main.lbl_company_name.Text)
            rpt_driver_report.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            rpt_driver_report.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            rpt_driver_report.SetParameterValue("curr", currency_decimal)

            rpt_v.CrystalReportViewer1.ReportSource = rpt_driver_report
            rpt_v.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. Loading companies cascades through the events to load branches. Drivers
    ''' are then loaded explicitly in case no branch event fired. Finally, the branch is moved to
    ''' the shared branch_master_id, and if that changes the index, the drivers reload for that
    ''' branch.
    ''' </summary>
    Private Sub frm_drivers_report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_sys_company_master()
        load_drivers()
        cmb_branch_master.SelectedValue = branch_master_id
    End Sub

    ''' <summary>
    ''' Every branch change rebuilds the driver list and resets it to "All".
    ''' </summary>
    Private Sub cmb_branch_master_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedIndexChanged
        load_drivers()
    End Sub
End Class
