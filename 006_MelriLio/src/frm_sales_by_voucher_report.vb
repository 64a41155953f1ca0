''' <summary>
''' Builds a sales-by-voucher report from a company, a branch and a date range chosen by the user,
''' then shows it in a Crystal Reports viewer. On load the company combo is filled, which raises the
''' change handler. That handler reloads the branch list for the chosen company and adds an All
''' Branches row with id 0. Button6 sends all four choices to a stored procedure. Queries use the
''' shared Connect connection, and Selected_Language picks the Arabic or English names.
''' </summary>
Public Class frm_sales_by_voucher_report
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try

            Dim x As New rpt_load_pos_job_order_payment_voucher
            Dim parr As New DataSet
            Dim sql As String
            sql = "load_pos_job_order_payment_voucher"
            Dim sqlComm As New SqlClient.SqlCommand(sql, Connect)
            sqlComm.CommandType = CommandType.StoredProcedure
            ' Both dates are sent as strings in date_frmt, the same text later given to the
            ' report's fromdate and todate parameters.
            sqlComm.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            sqlComm.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' SelectedValue is 0 when the added All Branches row is chosen.
            sqlComm.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            sqlComm.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)


            Dim da As New SqlClient.SqlDataAdapter(sqlComm)
            da.Fill(parr, "load_pos_job_order_payment_voucher")
            Dim f As New frm_report_viewer(Nothing)
            ' The report is bound to the filled DataSet before its parameter values are set; the
            ' table name matches the procedure name.
            x.SetDataSource(parr)
            x.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            x.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            f.CrystalReportViewer1.ReportSource = x
            f.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Function load_sys_company_master()
        Try
            Dim sql As String
            sql = "load_sys_company_master"
            Dim sqlComm As New SqlClient.SqlCommand(sql, Connect)
            sqlComm.CommandType = CommandType.StoredProcedure

            Dim da As New SqlClient.SqlDataAdapter(sqlComm)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_company_master")

            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If

            cmb_company_master.ValueMember = "company_master_id"
            ' Selecting the first company raises the change handler, so the branch combo fills
            ' without any user action.
            cmb_company_master.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' While DataSource is set before ValueMember, SelectedValue is a row object, not an id.
        ' The IsNumeric check skips that case, and the ValueMemberChanged event then loads
        ' branches with the real id.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If


    End Sub
    Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim ds As New DataSet
            Dim sql As String
            sql = "load_sys_branch_master"
            Dim sqlComm As New SqlClient.SqlCommand(sql, Connect)
            sqlComm.CommandType = CommandType.StoredProcedure
            sqlComm.Parameters.Add("@company_master_id", company_master_id)

            Dim da As New SqlClient.SqlDataAdapter(sqlComm)
            da.Fill(ds, "load_sys_branch_master")
            If ds.Tables.Count > 0 Then
                ' Rows.Add appends, so All Branches is the last item. With three branches returned
                ' it sits at index 3, and SelectedIndex 0 below picks the first real branch.
                Dim r As DataRow = ds.Tables("load_sys_branch_master").Rows.Add
                r.Item("branch_master_id") = 0
                r.Item("company_master_id") = company_master_id
                r.Item("branch_master_en_name") = "All Branches"
                r.Item("branch_master_ar_name") = "All Branches"
                ' AcceptChanges marks the added row as unchanged, so the table holds no pending
                ' edits.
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
                ' Once the table exists this count is at least one, because of the added row.
                If ds.Tables(0).Rows.Count() > 0 Then
                    cmb_branch_master.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub frm_sales_by_voucher_report_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_sys_company_master()
    End Sub
End Class
