' Builds a report of job-order lines with negative quantity for order type 1, filtered by company,
' branch and shift date, and shows it in a popup report viewer. When the form loads it fills the
' company list. A change of company reloads the branch list, which gets an extra "All Branches"
' entry with id 0. The report button reads the chosen company, branch and date range and runs a
' parameterised query. It then passes the rows and the two dates to an embedded RDLC report.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Public Class frm_pos_modifires_report
    ''' <summary>
    ''' Fills the company combo from the stored procedure and picks the display column by the shared
    ''' Selected_Language. Setting SelectedIndex to 0 raises SelectedValueChanged, which loads that
    ''' company's branches. If the procedure returns no rows, SelectedIndex = 0 throws and the Catch
    ''' shows the exception in a message box.
    ''' </summary>
    Function load_sys_company_master()
        Try
            Dim cmd_get_user_master_data As New SqlCommand("load_sys_company_master", Connect)
            cmd_get_user_master_data.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd_get_user_master_data)
            Dim ds_load_company_master As New DataSet
            da.Fill(ds_load_company_master, "load_sys_company_master")
            cmb_company_master.DataSource = ds_load_company_master.Tables("load_sys_company_master")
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
    ''' Also handles ValueMemberChanged because SelectedValue only becomes the id once ValueMember
    ''' is set. Before that it can hold a row object, so the IsNumeric check stops a branch load
    ''' with a non-numeric value.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim ds_get_branches_list As New DataSet
            Dim cmd_get_branch_data_branches As New SqlCommand("load_sys_branch_master", Connect)
            cmd_get_branch_data_branches.CommandType = CommandType.StoredProcedure
            cmd_get_branch_data_branches.Parameters.Add("@company_master_id", company_master_id)
            Dim da_1 As New SqlDataAdapter(cmd_get_branch_data_branches)
            da_1.Fill(ds_get_branches_list, "load_sys_branch_master")
            ' Rows.Add() appends the synthetic "All Branches" row (id 0) after the returned
            ' branches. With two branches the table has three rows and the "All Branches" row is
            ' at index 2.
            If ds_get_branches_list.Tables.Count > 0 Then
                Dim dr_defult As DataRow
                dr_defult = ds_get_branches_list.Tables("load_sys_branch_master").Rows.Add()
                dr_defult("branch_master_id") = 0
                dr_defult("company_master_id") = company_master_id
                dr_defult("branch_master_en_name") = "All Branches"
                dr_defult("branch_master_ar_name") = "All Branches"
                ' Marks the added row as unchanged so the table holds no pending changes.
                ds_get_branches_list.AcceptChanges()
            End If
            cmb_branch_master.DataSource = ds_get_branches_list.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            ' Index 0 selects the first returned branch, or the "All Branches" row when the
            ' procedure returned none.
            If ds_get_branches_list.Tables.Count > 0 Then
                If ds_get_branches_list.Tables(0).Rows.Count > 0 Then
                    cmb_branch_master.SelectedIndex = 0
                End If
            End If



        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the report query for the current selections and opens a new viewer window with the
    ''' result.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim load_data_report As New DataSet
            ' Keeps only lines with pos_job_order_type_id = 1 and qty < 0 whose shift date falls
            ' between the two dates, inclusive. The isnull on @branch_master_id lets a null branch
            ' match every branch of the company.
            Dim sql_get_data_report As String = "SELECT        dbo.pos_job_order_tran.net_price, dbo.pos_job_order_master.pos_job_order_type_id, dbo.pos_job_order_tran.job_order_id, dbo.hr_employee_master.emp_name, dbo.inv_item_master.item_master_en_name,                           dbo.pos_job_order_tran.qty, dbo.pos_shift_master.pos_shift_date, dbo.pos_job_order_tran.createdaetime FROM            dbo.pos_job_order_master INNER JOIN                          dbo.pos_job_order_tran ON dbo.pos_job_order_master.branch_master_id = dbo.pos_job_order_tran.branch_master_id AND                           dbo.pos_job_order_master.company_master_id = dbo.pos_job_order_tran.company_master_id AND dbo.pos_job_order_master.job_order_id = dbo.pos_job_order_tran.job_order_id INNER JOIN                          dbo.hr_employee_master ON dbo.pos_job_order_tran.emp_id = dbo.hr_employee_master.emp_id INNER JOIN                          dbo.inv_item_master ON dbo.pos_job_order_tran.item_master_id = dbo.inv_item_master.item_master_id INNER JOIN                          dbo.pos_shift_master ON dbo.pos_job_order_master.pos_shift_id = dbo.pos_shift_master.pos_shift_id WHERE        (dbo.pos_job_order_master.pos_job_order_type_id = 1) and (pos_job_order_tran.qty<0) and pos_shift_master.pos_shift_date between  CONVERT(datetime,@fromdate) and  CONVERT(datetime,@todate) and pos_shift_master.branch_master_id=isnull(@branch_master_id,pos_shift_master.branch_master_id) and (pos_shift_master.company_master_id=@company_master_id) ;"
            Dim sqlcomm_get_data_report As New SqlCommand(sql_get_data_report, Connect)
            sqlcomm_get_data_report.CommandType = CommandType.Text
            ' Both dates are sent as strings formatted with the shared date_frmt and turned back
            ' into datetime by CONVERT on the server.
            sqlcomm_get_data_report.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            sqlcomm_get_data_report.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' Branch id 0 ("All Branches") becomes DBNull, so isnull(@branch_master_id, column)
            ' compares the column with itself and every branch passes. Branch id 5 filters to
            ' branch 5 only.
            sqlcomm_get_data_report.Parameters.Add("@branch_master_id", If(CInt(cmb_branch_master.SelectedValue) = 0, DBNull.Value, cmb_branch_master.SelectedValue))
            sqlcomm_get_data_report.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            Dim da_get_data_report As New SqlDataAdapter(sqlcomm_get_data_report)
            ' This table name must match the data source name added to the report below.
            da_get_data_report.Fill(load_data_report, "load_pos_modifires_report")
            ' This LocalReport only carries the resource name and data sources, which are copied
            ' onto the viewer's own LocalReport.
            Dim mdrpt_local_report As New LocalReport
            mdrpt_local_report.ReportEmbeddedResource = "MelriLio.rpt_pos_modifierd_items.rdlc"
            mdrpt_local_report.DataSources.Clear()
            mdrpt_local_report.DataSources.Add(New ReportDataSource("load_pos_modifires_report", load_data_report.Tables("load_pos_modifires_report")))
            mdrpt_local_report.Refresh()
            Dim frm_report_viewer As New pop_report_viewer
            ' The viewer form is shown first and configured afterwards. RefreshReport at the end
            ' renders it.
            frm_report_viewer.Show()
            frm_report_viewer.ReportViewer1.ProcessingMode = ProcessingMode.Local
            frm_report_viewer.ReportViewer1.LocalReport.DataSources.Clear()
            frm_report_viewer.ReportViewer1.LocalReport.ReportEmbeddedResource = mdrpt_local_report.ReportEmbeddedResource
            ' An upper bound of 1 gives a two-element array for the fromdate and todate
            ' parameters, both marked visible.
            Dim LocalParameters() As ReportParameter = New ReportParameter(1) {}
            LocalParameters(0) = New ReportParameter("fromdate", Format(dt_from.Value, date_frmt), True)
            LocalParameters(1) = New ReportParameter("todate", Format(dt_to.Value, date_frmt), True)
            frm_report_viewer.ReportViewer1.LocalReport.SetParameters(LocalParameters)
            ' Each data source is re-created by name and value on the viewer's report, after its
            ' list was cleared above.
            For Each Datasource As ReportDataSource In mdrpt_local_report.DataSources
                frm_report_viewer.ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource(Datasource.Name, Datasource.Value))
            Next
            frm_report_viewer.ReportViewer1.LocalReport.Refresh()
            frm_report_viewer.ReportViewer1.RefreshReport()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)

        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without producing a report.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts the chain: companies load, the first company is selected and its branches follow.
    ''' </summary>
    Private Sub frm_pos_modifires_report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_sys_company_master()
    End Sub
End Class
