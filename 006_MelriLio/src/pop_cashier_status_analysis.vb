' Fills a company list on load, then that company's branch list, then runs a cashier status stored
' procedure for the chosen dates, company and branch and shows the result in a Crystal Reports
' viewer. Control flows from the form Load event to the company loader, whose selection change
' drives the branch loader, and the report button reads both lists' selected values. Both lists
' pick their display column from Selected_Language, and all queries use the shared Connect
' connection. Option Strict Off lets the Object SelectedValue pass straight to an Integer
' parameter.
Option Strict Off
Imports System.Data.SqlClient
Public Class pop_cashier_status_analysis
    Function load_sys_company_master()
        Try
            Dim Str As String = "load_sys_company_master"
            Dim cmd As New SqlCommand(Str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim Ad As New SqlDataAdapter(cmd)
            Dim Ds As New DataSet
            Ad.Fill(Ds, "load_sys_company_master")
            cmb_company_master.DataSource = Ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
            ' Selecting the first company raises SelectedValueChanged, which loads that company's
            ' branches.
            cmb_company_master.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' While DataSource is bound but ValueMember is not yet set, SelectedValue can be a whole
        ' row object, so this check skips those events and loads branches only once an id is
        ' available.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub

    Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim Ds As New DataSet
            Dim str As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(str, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim Ad As New SqlDataAdapter(cmd)
            Ad.Fill(Ds, "load_sys_branch_master")
            '--------------------add new row---------
            If Ds.Tables.Count > 0 Then
                ' The added row goes at the end of the table, so with three branches returned "All
                ' Branches" sits at index 3, carrying id 0.
                Dim aNrow As DataRow = Ds.Tables("load_sys_branch_master").Rows.Add()
                aNrow("branch_master_id") = 0
                aNrow("company_master_id") = company_master_id
                aNrow("branch_master_en_name") = "All Branches"
                aNrow("branch_master_ar_name") = "All Branches"
                ' Marks the added row as unchanged so the table holds no pending edits.
                Ds.AcceptChanges()
            End If
            '--------------------add new row---------
            cmb_branch_master.DataSource = Ds.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"

            ' Index 0 is the first branch from the procedure, or "All Branches" when the procedure
            ' returned none.
            If Ds.Tables.Count > 0 Then
                If Ds.Tables(0).Rows.Count > 0 Then
                    cmb_branch_master.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try

            Dim rpt As New rpt_cashier_status_report
            Dim ds As New DataSet()
            Dim cmd As New SqlCommand("load_rpt_cashier_status_report", Connect)
            Dim Ad As SqlDataAdapter
            cmd.CommandType = CommandType.StoredProcedure
            ' Both dates are sent as text in date_frmt, and the same strings are passed to the
            ' report at 85 and 86.
            cmd.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            cmd.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' A branch value of 0 comes from the added "All Branches" row.
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            Ad = New SqlDataAdapter(cmd)
            Ad.Fill(ds, "load_rpt_cashier_status_report")

            Dim frm As New frm_report_viewer(Nothing)
            ' Binds the filled data before the report's date parameters are set.
            rpt.SetDataSource(ds)
            rpt.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            rpt.SetParameterValue("todate", Format(dt_to.Value, date_frmt))

            '----send report data source-----------

            frm.CrystalReportViewer1.ReportSource = rpt
            ' Shown without blocking, so each click opens a separate viewer.
            frm.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub


    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub pop_cashier_status_analysis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call load_sys_company_master()
    End Sub
End Class
