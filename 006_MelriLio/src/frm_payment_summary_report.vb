''' <summary>
''' Builds a payment report for a date range, limited to one branch or to a whole company. On load
''' the company combo is filled, and its change events fill the branch combo, which gains an extra
''' "All Branches" row with id 0. The report button runs an SQL query whose last filter depends on
''' whether that branch id is 0. It then loads a report layout from the reports folder beside the
''' executable, or the report class of the same name if the file is absent, and shows it in a
''' viewer. CheckBox1 picks the single-branch layout and follows the branch choice.
''' </summary>
Public Class frm_payment_summary_report

    ''' <summary>
    ''' Binding the table and setting SelectedIndex raise the company combo's change events, so this
    ''' call is what fills the branch combo. The function returns no value.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim VSQL_cm As String = "load_sys_company_master"
            Dim SqlCommand As New SqlClient.SqlCommand(VSQL_cm, Connect)
            SqlCommand.CommandType = CommandType.StoredProcedure
            Dim SqlAdapter As New SqlClient.SqlDataAdapter(SqlCommand)

            Dim dst As New DataSet()

            SqlAdapter.Fill(dst, "load_sys_company_master")

            cmb_company_master.DataSource = dst.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"

            End If
            cmb_company_master.ValueMember = "company_master_id"

            ' If the procedure returns no companies, this line throws, and the Catch shows the
            ' exception instead of leaving the form half loaded.
            cmb_company_master.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    ''' <summary>
    ''' After DataSource is set but before ValueMember is set, SelectedValue is a DataRowView.
    ''' IsNumeric skips that case, and ValueMemberChanged retries once the value is the company id.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    Sub load_sys_company_branches_list(ByVal company_master_id As Integer)
        Try

            Dim dst As New DataSet()
            Dim VSQL As String = "load_sys_branch_master"
            Dim SqlCommand As New SqlClient.SqlCommand(VSQL, Connect)
            SqlCommand.CommandType = CommandType.StoredProcedure
            SqlCommand.Parameters.Add("@company_master_id", company_master_id)
            Dim SqlAdapter As New SqlClient.SqlDataAdapter(SqlCommand)


            SqlAdapter.Fill(dst, "load_sys_branch_master")
            ' The guard avoids indexing a table that Fill did not create. The id 0 row is appended
            ' after the fetched branches, and AcceptChanges marks it as unchanged.
            If dst.Tables.Count > 0 Then
                Dim rw As DataRow
                rw = dst.Tables("load_sys_branch_master").Rows.Add()
                rw("branch_master_id") = 0
                rw("company_master_id") = company_master_id
                rw("branch_master_en_name") = "All Branches"
                rw("branch_master_ar_name") = "All Branches"
                dst.AcceptChanges()
            End If
            cmb_branch_master.DataSource = dst.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"

            End If
            cmb_branch_master.ValueMember = "branch_master_id"

            ' A table that exists always holds the added row, so index 0 selects the first fetched
            ' branch, or "All Branches" when the company has none.
            If dst.Tables.Count > 0 Then
                If dst.Tables(0).Rows.Count > 0 Then
                    cmb_branch_master.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub


    ''' <summary>
    ''' VSQL starts as Nothing, which VB concatenation treats as empty. The inner joins drop
    ''' payments that have no matching payment type, employee or drawer branch.
    ''' </summary>
    Function Get_Payment_Summary() As String
        Dim VSQL As String

        VSQL += "SELECT dbo.pos_job_order_payment.job_payment_id, dbo.pos_job_order_payment.branch_master_id, dbo.sys_branch_master.branch_master_en_name, dbo.sys_branch_master.branch_master_ar_name, dbo.pos_job_order_payment.net_amt, 
                  dbo.pos_job_order_payment.emp_id, dbo.hr_employee_master.emp_name, dbo.pos_job_order_payment.job_order_service_charge, dbo.pos_job_order_payment.sales_date, dbo.pos_job_order_payment.assign_to, 
                  dbo.sys_branch_payment_type_master.branch_payment_type_en_name, dbo.sys_branch_payment_type_master.branch_payment_type_ar_name
FROM     dbo.pos_job_order_payment INNER JOIN
                  dbo.sys_branch_payment_type_master ON dbo.pos_job_order_payment.branch_payment_type_id = dbo.sys_branch_payment_type_master.branch_payment_type_id INNER JOIN
                  dbo.hr_employee_master ON dbo.pos_job_order_payment.emp_id = dbo.hr_employee_master.emp_id INNER JOIN
                  dbo.sys_branch_master ON dbo.pos_job_order_payment.drawer_branch_master_id = dbo.sys_branch_master.branch_master_id "

        ' BETWEEN includes both ends. The bounds arrive as strings in date_frmt and are converted
        ' on the server, so their exact instant depends on that format.
        VSQL += " WHERE      pos_job_order_payment.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate ) "

        ' When the branch id is nonzero, e.g. 5, rows are limited to drawer branch 5. When "All
        ' Branches" (0) is chosen, rows cover every branch of the selected company.
        If cmb_branch_master.SelectedValue <> 0 Then
            VSQL += " and  (pos_job_order_payment.drawer_branch_master_id = @branch_master_id)  "
        Else
            VSQL += " and  (sys_branch_master.company_master_id = @company_master_id)  "
        End If

        Return VSQL

    End Function
    Function load_Payment_Summary() As DataSet
        Try
            Dim DST As New DataSet
            Dim VSQL As String = Get_Payment_Summary()

            Dim SqlCommand As New SqlClient.SqlCommand(VSQL, Connect)
            SqlCommand.CommandType = CommandType.Text
            ' Both the branch and the company parameters are always added, although the query text
            ' references only one of them.
            SqlCommand.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            SqlCommand.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            SqlCommand.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            SqlCommand.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            Dim SqlAdapter As New SqlClient.SqlDataAdapter(SqlCommand)

            ' On an exception, the message is shown and the function ends without a return, so the
            ' caller receives Nothing.
            SqlAdapter.Fill(DST, "payment_summary")
            SqlCommand.Dispose()
            SqlAdapter.Dispose()
            Return DST
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' If the query fails, dsamt is Nothing and SetDataSource below throws, so a second message box
    ''' is shown.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim dsamt As DataSet = load_Payment_Summary()

            Dim dat As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim REPORT_SOURCE As String

            If CheckBox1.Checked Then

                REPORT_SOURCE = Application.StartupPath & "\reports\rpt_payment_summary_single_en.rpt"
                ' A .rpt file on disk takes precedence, so the layout can be replaced without
                ' rebuilding.
                If System.IO.File.Exists(REPORT_SOURCE) Then
                    dat.Load(REPORT_SOURCE, CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                Else
                    dat = New rpt_payment_summary_single_en
                End If
            Else
                REPORT_SOURCE = Application.StartupPath & "\reports\rpt_payment_summary_en.rpt"
                If System.IO.File.Exists(REPORT_SOURCE) Then
                    dat.Load(REPORT_SOURCE, CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                Else
                    dat = New rpt_payment_summary_en
                End If
            End If

            dat.SetDataSource(dsamt)

            ' The company header data comes from dst_company_details rather than from the payment
            ' query.
            dat.Database.Tables("companyaddress").SetDataSource(dst_company_details)
            dat.SetParameterValue("curr", currency_decimal)
            ' The date parameters use the same date_frmt as the query, so the printed range
            ' matches the filtered rows.
            dat.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            dat.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            Dim Report_view As New frm_report_viewer(Nothing)
            Report_view.CrystalReportViewer1.ReportSource = dat
            Report_view.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub frm_payment_summary_report_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_sys_company_master()
        ' This runs after the branch list is filled. A negative branch_master_id selects "All
        ' Branches" and unticks the single-branch layout.
        If branch_master_id >= 0 Then
            Me.CheckBox1.Checked = True
        Else
            cmb_branch_master.SelectedValue = 0
            CheckBox1.Checked = False

        End If
    End Sub

    Private Sub cmb_branch_master_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedIndexChanged
        ' While the combo is being bound, SelectedValue can still be a DataRowView, and comparing
        ' it to 0 would fail. Each later index change resets the checkbox from the branch id,
        ' overriding the choice made in the Load handler.
        If TypeOf (cmb_branch_master.SelectedValue) IsNot Data.DataRowView Then
            If cmb_branch_master.SelectedValue <> 0 Then
                Me.CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False

            End If

        End If
    End Sub
End Class
