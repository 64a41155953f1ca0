' Lets the user choose a company, a branch and a month range, then shows the inventory item status
' report for that choice. When the form loads, the company list is filled from a stored procedure.
' Choosing a company fills the branch list, which also gets an extra "All Branches" entry with id
' 0. The report button turns the date pickers into whole-month date strings, passes them and the
' chosen ids to the report procedure, binds the result to the report and opens it in a viewer
' window.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports System.io

Public Class pop_inventory_item_status_report

    ''' <summary>
    ''' Setting the data source, the value member and the index can each raise the change handler,
    ''' so branches may load more than once. If the procedure returns no rows, SelectedIndex = 0
    ''' throws and the error goes to the message box.
    ''' </summary>
    Function load_sys_company_master()
        Try
            Dim cmd_txt As String
            cmd_txt = "load_sys_company_master"
            Dim cmd As New SqlClient.SqlCommand(cmd_txt, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim adp_lvl As New SqlClient.SqlDataAdapter(cmd)
            Dim ds_levels As New DataSet
            adp_lvl.Fill(ds_levels, "load_sys_company_master")

            Me.cmb_company_master.DataSource = ds_levels.Tables("load_sys_company_master")

            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"

            cmb_company_master.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' While binding is in progress, SelectedValue may be a row object or Nothing, so only numeric
    ''' ids load branches.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Every "dd" in date_frmt becomes the literal "01", so the string always falls on the first
    ''' day of dt_from's month.
    ''' </summary>
    Function get_from_date() As String
        Dim dt_frmt As String
        dt_frmt = date_frmt.Replace("dd", "01")
        Return Format(dt_from.Value, dt_frmt)
    End Function
    Function get_to_date() As String
        Dim dt_frmt As String
        ' The day count is converted to a string for Replace, so in a 30-day month "dd" becomes
        ' "30" and the string falls on the month's last day.
        dt_frmt = date_frmt.Replace("dd", Date.DaysInMonth(dt_to.Value.Year, dt_to.Value.Month))
        Return Format(dt_to.Value, dt_frmt)
    End Function
#Region "load companies branches "
    Sub load_sys_company_branches_list(ByVal company_master_id As Integer)

        Try

            Dim ds As New DataSet
            Dim cmd_txt As String
            cmd_txt = "load_sys_branch_master"
            Dim cmd As New SqlClient.SqlCommand(cmd_txt, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            adp.Fill(ds, "load_sys_branch_master")
            If ds.Tables.Count > 0 Then
                ' Rows.Add puts the id 0 row at the end. AcceptChanges then marks it as unchanged,
                ' like the rows that came from the database.
                Dim drow As DataRow = ds.Tables("load_sys_branch_master").Rows.Add()
                drow("branch_master_id") = 0
                drow("company_master_id") = company_master_id
                drow("branch_master_en_name") = "All Branches"
                drow("branch_master_ar_name") = "All Branches"
                ds.AcceptChanges()
            End If
            Me.cmb_branch_master.DataSource = ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            ' When a table exists, the added row means it has at least one row. Index 0 picks the
            ' first real branch, or "All Branches" if the procedure returned no branches.
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                cmb_branch_master.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub


#End Region

    Private Sub Button6_Click(sender As System.Object, e As EventArgs) Handles Button6.Click
        Try
            Dim report As New rpt_inventory_item_status_report
            Dim ds_report As New DataSet
            Dim cmd As New SqlClient.SqlCommand("load_inventory_item_status_report", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' CDate reads the built string using the current culture, so date_frmt must match that
            ' culture. The result is the day before the month starts, which is the previous
            ' month's last day.
            Dim closedate As String = DateAdd(DateInterval.Day, -1, CDate(get_from_date()))
            cmd.Parameters.Add("@closedate", closedate)
            cmd.Parameters.Add("@fromdate", get_from_date())
            cmd.Parameters.Add("@todate", get_to_date())
            ' The same selected branch id is sent as both branch parameters. A value of 0 means
            ' the "All Branches" row.
            cmd.Parameters.Add("@pos_branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@pos_id", pos_id)
            cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            adp.Fill(ds_report, "inventory_item_status_report")
            Dim frm As New frm_report_viewer(Nothing)
            report.SetDataSource(ds_report)
            ' The report's date parameters use the same strings that were sent to the procedure.
            report.SetParameterValue("fromdate", get_from_date())
            report.SetParameterValue("todate", get_to_date())
            frm.CrystalReportViewer1.ReportSource = report
            frm.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub pop_inventory_item_status_report_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_sys_company_master()
    End Sub

    Private Sub dt_from_ValueChanged(sender As Object, e As EventArgs) Handles dt_from.ValueChanged

    End Sub

End Class
