''' <summary>
''' Builds a customer statement report from job order payment records for one company, an optional
''' branch and a date range. On load, the company combo is filled from a stored procedure. Each
''' change of the selected company reloads the branch combo for that company, with an added row of
''' id 0 that stands for every branch. The report button runs the query text from GetSql with the
''' dates and both combo values as parameters, fills a dataset table named customer_statement, and
''' passes it to a report shown in a separate viewer form.
''' </summary>
Public Class frm_customer_statement
    Function load_sys_company_master()
        Try
            Dim sSql As String = "load_sys_company_master"
            Dim sqlCmd As New SqlClient.SqlCommand(sSql, Connect)
            sqlCmd.CommandType = CommandType.StoredProcedure
            Dim adp = New SqlClient.SqlDataAdapter(sqlCmd)
            Dim ds = New DataSet()
            ' The dataset table takes the stored procedure's name, which the binding below uses to
            ' look it up.
            adp.Fill(ds, "load_sys_company_master")
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' When rows exist, selecting the first company raises SelectedValueChanged,
                    ' which loads that company's branches.
                    cmb_company_master.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' ValueMemberChanged is handled too because DataSource is bound before ValueMember is set.
    ''' Until then, SelectedValue can hold the whole bound row instead of an id, and IsNumeric skips
    ''' that case.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(CInt(cmb_company_master.SelectedValue))
        End If
    End Sub
    Public Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim sSql As String = ""
            Dim ds As New DataSet
            Dim sqlCmd As SqlClient.SqlCommand
            sSql = "load_sys_branch_master"
            sqlCmd = New SqlClient.SqlCommand(sSql, Connect)
            sqlCmd.CommandType = CommandType.StoredProcedure
            sqlCmd.Parameters.Add("@company_master_id", company_master_id)
            Dim adp = New SqlClient.SqlDataAdapter(sqlCmd)
            adp.Fill(ds, "load_sys_branch_master")
            If ds.Tables.Count > 0 Then
                ' Appends an "All Branches" row after the fetched rows. Its id 0 matches the
                ' "@branch_master_id = 0" test in GetSql, which turns the branch filter off.
                Dim newrow As DataRow = ds.Tables.Item("load_sys_branch_master").Rows.Add()
                newrow("branch_master_id") = 0
                newrow("company_master_id") = company_master_id
                newrow("branch_master_en_name") = "All Branches"
                newrow("branch_master_ar_name") = "All Branches"
                ' AcceptChanges marks the appended row as unchanged, so the table holds no pending
                ' additions.
                ds.AcceptChanges()
            End If
            cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            If ds.Tables.Count > 0 Then
                ' Once the table exists, this count is at least one because of the appended row.
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Defaults the branch filter to all branches.
                    cmb_branch_master.SelectedValue = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Function GetSql() As String
        ' Payment customer rows are joined to their payment header on both the payment id and the
        ' branch, which must equal the header's drawer branch. Only rows with a matching customer,
        ' employee and company remain, because every join is an inner join.
        Dim sSql As String = "SELECT     pos_job_order_payment_customer.job_order_id, pos_job_order_payment_customer.branch_master_id, pos_job_order_payment_customer.company_master_id," &
           "                        pos_job_order_payment_customer.customer_id, pos_job_order_payment_customer.net_amt, pos_job_order_payment_customer.emp_id," &
           "                        pos_job_order_payment_customer.net_balance, sl_customer_master.customer_name_en, pos_job_order_payment.sales_date, hr_employee_master.emp_name," &
           "                        pos_job_order_payment.stamp_date, sys_company_master.company_master_en_name FROM         pos_job_order_payment_customer INNER JOIN" &
           "                      pos_job_order_payment ON pos_job_order_payment_customer.job_payment_id = pos_job_order_payment.job_payment_id AND" &
           "                         pos_job_order_payment_customer.branch_master_id = pos_job_order_payment.drawer_branch_master_id INNER JOIN" &
           "                       sl_customer_master ON pos_job_order_payment_customer.customer_id = sl_customer_master.customer_id INNER JOIN" &
           "                       hr_employee_master ON pos_job_order_payment_customer.emp_id = hr_employee_master.emp_id INNER JOIN" &
           "                       sys_company_master ON pos_job_order_payment_customer.company_master_id = sys_company_master.company_master_id  "
        ' Example: with branch 0, every branch of the chosen company is returned. With branch 3,
        ' only rows from branch 3 are returned. In both cases, sales_date must fall between the
        ' two dates.
        Dim sWhr As String = " where pos_job_order_payment.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate) " &
           " and pos_job_order_payment_customer.company_master_id = @company_master_id " &
           " and (@branch_master_id = 0 or pos_job_order_payment_customer.branch_master_id = @branch_master_id) "

        Return sSql & sWhr
    End Function

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try

            Dim SqlCn = conn.Get_Connection

            Dim Rpt As New rpt_customer_statement_en

            Dim FinalTable As New DataSet
            Dim SqlCd As New SqlClient.SqlCommand(GetSql, SqlCn)
            SqlCd.CommandType = CommandType.Text
            ' Both dates are sent as text formatted with date_frmt, and the server turns them into
            ' datetime values with convert. The same strings are shown on the report.
            SqlCd.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            SqlCd.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' CInt throws if no company or branch is selected, and the Catch below reports the
            ' error.
            SqlCd.Parameters.AddWithValue("@company_master_id", CInt(cmb_company_master.SelectedValue))
            SqlCd.Parameters.AddWithValue("@branch_master_id", CInt(cmb_branch_master.SelectedValue))
            Dim SqlDa As New SqlClient.SqlDataAdapter(SqlCd)
            SqlDa.Fill(FinalTable, "customer_statement")

            ' The data already sits in FinalTable, so the connection is closed and disposed before
            ' the report is built. The report never reads from the connection.
            If Not IsNothing(SqlCn) Then
                SqlCn.Close()
                SqlClient.SqlConnection.ClearAllPools()
                SqlCn.Dispose()
            End If

            SqlCd.Dispose()
            SqlDa.Dispose()

            Dim rptfrm As New frm_report_viewer(Nothing)
            Rpt.SetDataSource(FinalTable)
            Rpt.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            Rpt.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            ' The report parameter curr receives currency_decimal.
            Rpt.SetParameterValue("curr", currency_decimal)

            rptfrm.CrystalReportViewer1.ReportSource = Rpt
            ' Show opens the viewer without blocking, so several statements can be open at once.
            rptfrm.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub frm_customer_statement_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Filling the company combo here starts the chain that fills the branch combo.
        load_sys_company_master()
    End Sub
End Class
