' Builds a sales item summary report from a company, a branch, a date range and a chosen list of
' items. Loading the form fills the company list. Selecting a company reloads the branch list,
' which gets an extra "All Branches" entry with id 0. The report button passes these choices to
' the rpt_sales_item_summary procedure over the shared Connect connection. It then shows either
' the per-item or the time-wise Crystal report in a viewer form.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class frm_sales_item_summary

    ''' <summary>
    ''' Fills the company combo from the stored procedure and picks the first company when any rows
    ''' come back. That selection raises SelectedValueChanged, so the branch list is filled as a
    ''' side effect.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim SP As String = "load_sys_company_master"
            Dim cmd As New SqlCommand(SP, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim Da As New SqlDataAdapter(cmd)
            Dim rs As New DataSet
            Da.Fill(rs, "load_sys_company_master")
            cmb_company_master.DataSource = rs.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            ' ValueMember is set after DataSource, so SelectedValue can briefly be a row object
            ' rather than an id.
            cmb_company_master.ValueMember = "company_master_id"
            If rs.Tables.Count > 0 Then
                If rs.Tables(0).Rows.Count > 0 Then
                    cmb_company_master.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' The IsNumeric guard skips the transient non-numeric values that appear while the
        ' DataSource and ValueMember of the company combo are being set.
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Reloads the branch combo for one company and always selects the synthetic "All Branches"
    ''' row.
    ''' </summary>
    Public Sub load_sys_company_branches_list(ByVal company_master_id As Integer)

        Try
            Dim rs As New DataSet
            Dim SP As String = "load_sys_branch_master"
            Dim cmd As New SqlCommand(SP, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", SqlDbType.Int).Value = company_master_id
            Dim Da As New SqlDataAdapter(cmd)
            Da.Fill(rs, "load_sys_branch_master")
            If rs.Tables.Count > 0 Then
                ' Appends a row with branch id 0 standing for every branch of the company. It
                ' carries the same English and Arabic label, so either display language shows it.
                Dim row As DataRow = rs.Tables("load_sys_branch_master").Rows.Add()
                row("branch_master_id") = 0
                row("company_master_id") = company_master_id
                row("branch_master_en_name") = "All Branches"
                row("branch_master_ar_name") = "All Branches"
                ' AcceptChanges marks the added row as unchanged, so it behaves like the fetched
                ' rows in the bound table.
                rs.AcceptChanges()
            End If
            cmb_branch_master.DataSource = rs.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            If rs.Tables.Count > 0 Then
                If rs.Tables(0).Rows.Count > 0 Then
                    ' Selecting value 0 picks the "All Branches" row rather than the first real
                    ' branch. The row is appended last, so it appears at the end of the list.
                    cmb_branch_master.SelectedValue = 0
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim rpt As New ReportClass
            ' The radio button chooses between the two report layouts. Both layouts are fed from
            ' the same procedure result.
            If rd_per_item.Checked Then
                rpt = New rpt_sales_item_summary
            Else
                rpt = New rpt_sales_item_summary_timewise
            End If
            Dim rs As New DataSet
            Dim SP As String = "rpt_sales_item_summary"
            Dim cmd As New SqlCommand(SP, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' Dates are sent as text formatted with date_frmt, not as date values. The report
            ' parameters below use the same format.
            cmd.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            cmd.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' A branch value of 0 is the "All Branches" choice made in
            ' load_sys_company_branches_list.
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            ' The item filter is the comma-separated id text built by Button1_Click, with a
            ' trailing comma, e.g. "5,7,". It is empty when no items were chosen.
            cmd.Parameters.Add("@item_master_id_array", TextBox1.Text)
            Dim Da As New SqlDataAdapter(cmd)
            Da.Fill(rs, "rpt_sales_item_summary")
            Dim frm As New frm_report_viewer(Nothing)
            rpt.SetDataSource(rs)
            rpt.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            rpt.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            ' The company parameter takes the displayed name in the current language, not the id.
            rpt.SetParameterValue("company", cmb_company_master.Text)
            rpt.SetParameterValue("cur", currency_decimal)

            frm.CrystalReportViewer1.ReportSource = rpt
            frm.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub frm_sales_item_summary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            load_sys_company_master()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick items in a dialog and records their ids in TextBox1. When ids already
    ''' exist, the user is asked whether to append or replace. For example, with "3," present and
    ''' items 5 and 7 picked, Yes gives "3,5,7," and No gives "5,7,".
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Using frm As New fnd_multi_item_master()
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If TextBox1.Text <> "" Then
                Select Case MsgBox("You already select some item ,are you want to append selected item list with currenct  item list?", MsgBoxStyle.YesNoCancel, MessageBoxIcon.None)
                    ' Cancel leaves the existing list untouched.
                    Case Windows.Forms.DialogResult.Cancel
                    ' Appending does not remove ids already present, so the same id can appear
                    ' twice.
                    Case Windows.Forms.DialogResult.Yes
                        For Each rw As DataRow In frm.selected_item_dataset.Tables(0).Rows
                            TextBox1.Text = TextBox1.Text & rw.Item("item_master_id") & ","
                        Next
                    Case Windows.Forms.DialogResult.No
                        TextBox1.Text = ""
                        For Each rw As DataRow In frm.selected_item_dataset.Tables(0).Rows
                            TextBox1.Text = TextBox1.Text & rw.Item("item_master_id") & ","
                        Next
                End Select
            Else
                For Each rw As DataRow In frm.selected_item_dataset.Tables(0).Rows
                    TextBox1.Text = TextBox1.Text & rw.Item("item_master_id") & ","
                Next
            End If

        End If
        End Using
    End Sub
End Class
