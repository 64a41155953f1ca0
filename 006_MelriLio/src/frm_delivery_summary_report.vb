''' <summary>
''' Fills a company list from a stored procedure when the form loads, and each change of company
''' reloads the branch list for that company with an added "All Branches" row whose id is 0. The
''' report button runs a stored procedure with the chosen dates, branch and company. It then loads a
''' Crystal Reports file for the current language from the reports folder under the startup path, or
''' falls back to the compiled English report class. Finally it binds the data and parameters and
''' shows the result in a separate viewer form. All queries share the Connect connection, and
''' display columns follow Selected_Language. Branches load only through the company combo's change
''' events, so the company list must be bound first.
''' </summary>
Public Class frm_delivery_summary_report
    Public Function load_sys_company_master()

        Try
            Dim sql As String = "load_sys_company_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim adapter As New SqlClient.SqlDataAdapter(cmd)
            Dim dt As New DataSet
            adapter.Fill(dt, "load_sys_company_master")

            cmb_company_master.DataSource = dt.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"


            ' Selecting the first company raises SelectedValueChanged, which is what loads that
            ' company's branches.
            cmb_company_master.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' Binding can raise these events before ValueMember is set, while SelectedValue is still a
        ' row object rather than an id; the numeric check skips those calls.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    Public Sub load_sys_company_branches_list(company_master_id As Integer)

        Try

            Dim dt_branches_list As New DataSet
            Dim sql As String = "load_sys_branch_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim adapter As New SqlClient.SqlDataAdapter(cmd)

            adapter.Fill(dt_branches_list, "load_sys_branch_master")
            If dt_branches_list.Tables.Count > 0 Then

                ' The synthetic row is added after the procedure's rows, so it sits at the end of
                ' the list, and its id 0 is what gets passed as @branch_master_id when it is
                ' chosen.
                Dim dr As DataRow = dt_branches_list.Tables("load_sys_branch_master").Rows.Add()
                dr("branch_master_id") = 0
                dr("company_master_id") = company_master_id
                dr("branch_master_en_name") = "All Branches"
                dr("branch_master_ar_name") = "All Branches"


                ' Marks the added row as unchanged so the table holds no pending edits.
                dt_branches_list.AcceptChanges()

            End If
            cmb_branch_master.DataSource = dt_branches_list.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            If dt_branches_list.Tables.Count > 0 Then
                If dt_branches_list.Tables(0).Rows.Count > 0 Then
                    ' Index 0 is the first branch the procedure returned; if it returned none, it
                    ' is the "All Branches" row.
                    cmb_branch_master.SelectedIndex = 0


                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub


    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try


            Dim rpt_dt As New DataSet
            Dim cmd As New SqlClient.SqlCommand("rpt_delivery_summary_report", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' Both dates are sent as strings built with date_frmt, and the same strings are passed
            ' to the report at the parameter step below.
            cmd.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            cmd.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)

            Dim adapter As New SqlClient.SqlDataAdapter(cmd)
            adapter.Fill(rpt_dt, "rpt_delivery_summary_report")

            ' The viewer title is built from the controls' displayed text, not from the formatted
            ' values sent to the query.
            Dim frm As New frm_report_viewer("Delivery Summary Report From Period :" + dt_from.Text + " To Period " + dt_to.Text + " And Branch :" + cmb_branch_master.Text)


            Dim report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            If Selected_Language = "arabic" Then
                Dim inv_path = Application.StartupPath + "\reports\rpt_delivery_summary_report_ar.rpt"
                If System.IO.File.Exists(inv_path) Then
                    report.Load(inv_path, CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                Else
                    ' If the Arabic report file is missing, the compiled English report class is
                    ' used instead.
                    report = New rpt_delivery_summary_report_en()
                End If
            Else
                Dim inv_path = Application.StartupPath + "\reports\rpt_delivery_summary_report_en.rpt"
                If System.IO.File.Exists(inv_path) Then
                    report.Load(inv_path, CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                Else
                    report = New rpt_delivery_summary_report_en()
                End If
            End If

            ' The data is bound before the parameters are set, and each parameter name must match
            ' a parameter defined in the loaded report.
            report.SetDataSource(rpt_dt)
            report.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            report.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            report.SetParameterValue("cur", currency_decimal)

            ' The company and branch names are read from labels on the main form, not from this
            ' form's combos.
            report.SetParameterValue("compnay_name", frm_new_main.lbl_company_name.Text)
            report.SetParameterValue("branch_name", frm_new_main.lbl_branch_name.Text)

            frm.CrystalReportViewer1.ReportSource = report

            frm.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub frm_delivery_summary_report_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Loading the companies starts the chain that also fills the branch list.
        load_sys_company_master()
    End Sub


End Class
