''' <summary>
''' Lets the user pick a company, branch, date range and status, then previews a Crystal report
''' filled from the `load_inv_pr_report` stored procedure. On load, `load_sys_company_master` binds
''' the company combo, and selecting its first row fires the change handler. That handler loads that
''' company's branches, adds an "All Branches" row with id 0, and selects it. The preview button
''' sends the branch id, formatted dates and a status letter to the procedure, then shows the result
''' in a new viewer form. Errors in each step are shown in a message box and not rethrown.
''' </summary>
Public Class pop_lpo_report
    Public Function get_status() As String
        Dim myout As String
        If rd_open.Checked Then
            myout = "o"
        Else
            myout = "p"
        End If
        Return myout
    End Function

    Private Sub btn_preview_report_Click(sender As System.Object, e As System.EventArgs) Handles btn_preview_report.Click
        Try

            Dim stored_Name As String
            stored_Name = "load_inv_pr_report"

            Dim cmd As New SqlClient.SqlCommand(stored_Name, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' A value of 0 here is the "All Branches" row added in
            ' `load_sys_company_branches_list`.
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)


            ' Dates go to the procedure as strings built with `date_frmt`, while the report
            ' parameters below use plain `ToString()`.
            cmd.Parameters.Add("@fdate", Format((dt_from.Value), date_frmt))
            cmd.Parameters.Add("@tdate", Format((dt_to.Value), date_frmt))
            cmd.Parameters.Add("@status", get_status())

            Dim report As New rpt_purchase_request_by_doc_ref_report
            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' The table is named after the procedure, and the whole dataset becomes the report's
            ' data source.
            da.Fill(ds, "load_inv_pr_report")


            Dim frm As New frm_rpt_view
            report.SetDataSource(ds)
            frm.CrystalReportViewer1.ReportSource = report
            report.SetParameterValue("fromdate", dt_from.Value.ToString())
            report.SetParameterValue("todate", dt_to.Value.ToString())
            ' `seecost` is always passed as 0 from this form.
            report.SetParameterValue("seecost", 0)
            frm.Show()

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Public Function load_sys_company_master()
        Try

            Dim stored_Name As String
            stored_Name = "load_sys_company_master"

            Dim cmd As New SqlClient.SqlCommand(stored_Name, Connect)
            cmd.CommandType = CommandType.StoredProcedure


            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet

            da.Fill(ds, "load_sys_company_master")

            ' The display and value members are set after the data source; setting `ValueMember`
            ' raises `ValueMemberChanged`, which the handler below also listens to.
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")

            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Selecting the first company raises `SelectedValueChanged`, which loads its
                    ' branch list.
                    cmb_company_master.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Function

    Private Sub cmb_company_master_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' Skips values that are not numbers, such as the bound row object seen before
        ' `ValueMember` is set.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    Public Sub load_sys_company_branches_list(ByVal company_master_id As Integer)
        Try
            Dim ds As New DataSet
            Dim stored_Name As String
            stored_Name = "load_sys_branch_master"

            Dim cmd As New SqlClient.SqlCommand(stored_Name, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)


            da.Fill(ds, "load_sys_branch_master")
            If ds.Tables.Count > 0 Then
                ' The added row is appended after the fetched branches, and `AcceptChanges` marks
                ' it as unchanged.
                Dim row = ds.Tables("load_sys_branch_master").Rows.Add()
                row("branch_master_id") = 0
                row("company_master_id") = company_master_id
                row("branch_master_en_name") = "All Branches"
                row("branch_master_ar_name") = "All Branches"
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
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Defaults to branch id 0, "All Branches"; the table holds at least that added
                    ' row whenever a table was returned.
                    cmb_branch_master.SelectedValue = 0
                End If
            End If
        Catch ex As Exception

            MsgBox(ex)
        End Try
    End Sub

    Private Sub pop_lpo_report_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Stops database calls while the form is open in the designer.
        If Me.DesignMode Then Return
        load_sys_company_master()
    End Sub
End Class
