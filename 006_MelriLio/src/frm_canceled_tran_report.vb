''' <summary>
''' Fills a company list and, from the chosen company, a branch list with an extra "All Branches"
''' entry, then builds a canceled-transactions summary report in Crystal Reports for a date range.
''' Loading the form fills the company combo, and each change of its selected value reloads the
''' branch combo. The report button sends both dates as strings in date_frmt, plus both selected
''' ids, to a stored procedure on the shared Connect connection. It then shows the result in a new
''' report viewer form, in the language held in Selected_Language.
''' </summary>
Public Class frm_canceled_tran_report
    Public Function load_sys_company_master()
        Try
            Dim Sql_Text As String = "load_sys_company_master"
            Dim cmd As New SqlClient.SqlCommand(Sql_Text, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_company_master")
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If

            cmb_company_master.ValueMember = "company_master_id"
            ' Selecting the first company raises SelectedValueChanged, which loads that company's
            ' branches; with no rows returned, this assignment throws and the catch shows the
            ' error.
            cmb_company_master.SelectedIndex = 0

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function
    ''' <summary>
    ''' Also handles ValueMemberChanged because, while DataSource is set before ValueMember,
    ''' SelectedValue is the bound row rather than the id, so the IsNumeric check skips that pass.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(CInt(cmb_company_master.SelectedValue))
        End If

    End Sub
    Public Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim ds As New DataSet
            Dim Sql_Text As String = "load_sys_branch_master"
            Dim cmd As New SqlClient.SqlCommand(Sql_Text, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "load_sys_branch_master")
            ' The table exists only if the procedure returned a result set; otherwise the combo
            ' gets no data source.
            If ds.Tables.Count > 0 Then
                ' Rows.Add appends, so "All Branches" (id 0) comes last: three branches returned
                ' give four items, with it at index 3.
                Dim dr As DataRow = ds.Tables("load_sys_branch_master").Rows.Add()
                dr("branch_master_id") = 0
                dr("company_master_id") = company_master_id
                dr("branch_master_en_name") = "All Branches"
                dr("branch_master_ar_name") = "All Branches"
                ' Marks the added row as unchanged so the table carries no pending insert.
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
                ' The appended row makes this count at least one whenever the table exists, so
                ' index 0, the first returned branch or else "All Branches", is selected.
                If ds.Tables(0).Rows.Count > 0 Then
                    cmb_branch_master.SelectedIndex = 0
                End If

            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try


    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim ds As New DataSet
            Dim cmd As New SqlClient.SqlCommand("rpt_canceled_trans", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' Dates go in as formatted strings, not date values, and the same strings feed the
            ' report parameters below.
            cmd.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            cmd.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' Passes 0 when "All Branches" is selected.
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "rpt_canceled_trans")
            ' The title uses the controls' displayed text, not the formatted dates.
            Dim frm As New frm_report_viewer("Canceled Summary Report From Period :" & dt_from.Text & " To Period " & dt_to.Text & " And Branch :" & cmb_branch_master.Text)
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            If Selected_Language = "arabic" Then
                Dim file As String = (Application.StartupPath & "\reports\rpt_canceled_summary_report_ar.rpt")
                ' When the .rpt file is absent from the reports folder under the startup path, the
                ' report class built into the program is used instead.
                If IO.File.Exists(file) Then
                    rpt.Load(file, CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                Else
                    rpt = New rpt_canceled_summary_report_en()
                End If
            Else
                Dim file As String = (Application.StartupPath & "\reports\rpt_canceled_summary_report_en.rpt")
                If IO.File.Exists(file) Then
                    rpt.Load(file, CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
                Else
                    rpt = New rpt_canceled_summary_report_en()
                End If
            End If

            ' Data is bound before parameters are set, and both happen before the viewer receives
            ' the report.
            rpt.SetDataSource(ds)
            rpt.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            rpt.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            rpt.SetParameterValue("cur", currency_decimal)
            rpt.SetParameterValue("compnay_name", My.Forms.frm_new_main.lbl_company_name.Text)
            rpt.SetParameterValue("branch_name", My.Forms.frm_new_main.lbl_branch_name.Text)
            frm.CrystalReportViewer1.ReportSource = rpt
            frm.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub frm_canceled_tran_report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts the chain: company list, then branch list through the selection handler.
        load_sys_company_master()
    End Sub
End Class
