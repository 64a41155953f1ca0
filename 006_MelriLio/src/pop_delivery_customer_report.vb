' Collects report criteria and opens a Crystal report of delivery customers. On form load the
' company combo is filled. Binding that combo raises its change events, which load the chosen
' company's branches plus an extra "All Branches" row with id 0. Button6 runs the report procedure
' with only the two formatted dates, binds the result to a new report and shows it in a viewer
' window. Button1 opens the customer address details form. The company and branch queries use
' Connect, which is not declared in this class.
Imports System.Data.SqlClient
Public Class pop_delivery_customer_report
    Inherits myform
    Function load_sys_company_master()
        Try

            Dim sql As String = "load_sys_company_master"
            Dim com As New SqlCommand(sql, Connect)
            com.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(com)
            Dim ds As New DataSet()
            da.Fill(ds, "load_sys_company_master")

            ' DataSource is set before ValueMember, so the change handler first sees a row object
            ' and then a numeric id once ValueMember is set. The branch list can therefore be
            ' loaded more than once while this method runs.
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
            If ds.Tables.Count > 0 Then
                If (ds.Tables(0).Rows.Count > 0) Then
                    ' SelectedIndex 0 is only set when the procedure returned rows, which avoids
                    ' an out-of-range index on an empty list.
                    cmb_company_master.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' The IsNumeric check skips the moments when SelectedValue is still a DataRowView or
        ' Nothing, before ValueMember takes effect.
        If IsNumeric(cmb_company_master.SelectedValue) = True Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim ds As New DataSet()
            Dim sql As String = "load_sys_branch_master"
            Dim com As New SqlCommand(sql, Connect)
            com.CommandType = CommandType.StoredProcedure
            com.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(com)
            da.Fill(ds, "load_sys_branch_master")
            If ds.Tables.Count > 0 Then
                ' The blank row is appended after the real branches. For a company with two
                ' branches the combo shows three entries, and the last one is "All Branches" with
                ' id 0.
                Dim dr As DataRow = ds.Tables("load_sys_branch_master").Rows.Add()
                dr.Item("branch_master_id") = 0
                dr.Item("company_master_id") = company_master_id
                dr.Item("branch_master_en_name") = "All Branches"
                dr.Item("branch_master_ar_name") = "All Branches"
                ' AcceptChanges marks the added row as unchanged, so it looks like loaded data
                ' rather than a pending insert.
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
                If (ds.Tables(0).Rows.Count > 0) Then
                    ' Selecting value 0 picks the added "All Branches" row. After that row is
                    ' added, the table has at least one row.
                    cmb_branch_master.SelectedValue = 0
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim Connect1 As SqlConnection = Get_Connection()
            Dim report As New rpt_load_delivery_customer_report
            Dim ds As DataSet = New DataSet()
            Dim cmd As New SqlCommand("load_delivery_customer_report", Connect1)
            cmd.CommandType = CommandType.StoredProcedure
            ' Both dates are formatted to text with date_frmt and passed as parameter values, so
            ' the server has to read them in that format.
            cmd.Parameters.Add("@fromdate", (Format(dt_from.Value, date_frmt)))
            cmd.Parameters.Add("@todate", (Format(dt_to.Value, date_frmt)))
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "load_delivery_customer_report")

            ' The connection is closed before the report is built, because the report only reads
            ' the filled in-memory DataSet.
            If Not IsNothing(Connect1) Then
                Connect1.Close()
                SqlConnection.ClearAllPools()

                Connect1.Dispose()
            End If
            cmd.Dispose()
            da.Dispose()
            '---------report report
            Dim reportview As New frm_report_viewer(Nothing)
            report.SetDataSource(ds)
            ' The same formatted dates are passed to the report so its printed range matches the
            ' queried range.
            report.SetParameterValue("fromdate", (Format(dt_from.Value, date_frmt)))
            report.SetParameterValue("todate", (Format(dt_to.Value, date_frmt)))

            reportview.CrystalReportViewer1.ReportSource = report
            reportview.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub pop_delivery_customer_report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_sys_company_master()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Each click creates and shows a new, non-modal instance, which runs its full address
        ' query again.
        Dim pop_customer_details_report As New pop_customer_details_report
        pop_customer_details_report.Show()
    End Sub
End Class
