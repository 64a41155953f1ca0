' Lets the user pick a company, a branch and a date range, then shows a Crystal report of
' modification transactions for that choice. On load the company combo is filled from a stored
' procedure. Changing its selection or value member reloads the branch combo for the chosen
' company, with an extra "All Branches" row whose id is 0. The report button runs a second stored
' procedure with the formatted dates and both selected ids, binds the rows to the report and opens
' it in a viewer form. Every query uses the shared Connect connection, and any exception is shown
' in a message box.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Public Class pop_modify_orders_report


    Public Function load_sys_company_master()

        Try
            Dim SQL As String
            SQL = "load_sys_company_master"
            Dim sqlcmd_load_users As New SqlClient.SqlCommand(SQL, Connect)
            sqlcmd_load_users.CommandType = CommandType.StoredProcedure

            Dim da_load_units As New SqlClient.SqlDataAdapter(sqlcmd_load_users)
            Dim tb_load_units As New DataSet
            da_load_units.Fill(tb_load_units, "load_sys_company_master")

            ' DataSource is bound before ValueMember, so the selection can change while
            ' SelectedValue is still a whole row rather than an id.
            cmb_company_master.DataSource = tb_load_units.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            ' Setting ValueMember raises ValueMemberChanged, which the handler below also listens
            ' to, so the branch list can load here for the first company.
            cmb_company_master.ValueMember = "company_master_id"
            If tb_load_units.Tables.Count > 0 Then
                If tb_load_units.Tables(0).Rows.Count > 0 Then
                    ' Selecting the first company only when rows came back avoids setting an index
                    ' on an empty list.
                    cmb_company_master.SelectedIndex = 0
                End If
            End If


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Function
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        ' Calls made before ValueMember is set carry a non-numeric SelectedValue, and this test
        ' drops them.
        If IsNumeric(cmb_company_master.SelectedValue) Then

            load_sys_company_branches_list(cmb_company_master.SelectedValue)

        End If


    End Sub
    Sub load_sys_company_branches_list(ByVal company_master_id As Integer)


        Try
            Dim tb_sys_branch_master As New DataSet
            Dim SQL As String
            SQL = "load_sys_branch_master"
            Dim sqlcmd_load_sys_branch_master As New SqlClient.SqlCommand(SQL, Connect)
            sqlcmd_load_sys_branch_master.CommandType = CommandType.StoredProcedure
            sqlcmd_load_sys_branch_master.Parameters.Add("@company_master_id", company_master_id)
            Dim da_load_sys_branch_master As New SqlClient.SqlDataAdapter(sqlcmd_load_sys_branch_master)

            da_load_sys_branch_master.Fill(tb_sys_branch_master, "load_sys_branch_master")

            If tb_sys_branch_master.Tables.Count > 0 Then


                ' The row is added after Fill, so "All Branches" sits at the end of the list with
                ' branch id 0 and the current company id.
                Dim RowAllCustomers As DataRow = _
                tb_sys_branch_master.Tables("load_sys_branch_master").Rows.Add()

                RowAllCustomers.Item("branch_master_id") = 0
                RowAllCustomers.Item("company_master_id") = company_master_id
                RowAllCustomers.Item("branch_master_en_name") = "All Branches"
                RowAllCustomers.Item("branch_master_ar_name") = "All Branches"
                ' AcceptChanges marks the added row as unchanged, so it reads like any loaded row.
                tb_sys_branch_master.AcceptChanges()


            End If

            cmb_branch_master.DataSource = tb_sys_branch_master.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If

            cmb_branch_master.ValueMember = "branch_master_id"
            If tb_sys_branch_master.Tables.Count > 0 Then
                If tb_sys_branch_master.Tables(0).Rows.Count > 0 Then
                    ' Selecting by value 0 picks the "All Branches" row even though it is last.
                    ' After the row is added, the count here is at least 1.
                    cmb_branch_master.SelectedValue = 0
                End If
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Try
            Dim rptDoc As New rpt_modify_report


            Dim ds_rpt_item_inventory_transactions As New DataSet
            Dim cmd_rpt_rpt_sales_trans_payment_outlet As New SqlClient.SqlCommand("rpt_modifiy_transactions", Connect)
            cmd_rpt_rpt_sales_trans_payment_outlet.CommandType = CommandType.StoredProcedure
            ' Both dates are sent as strings built with date_frmt. The same strings are passed to
            ' the report parameters below, so filter and heading match.
            cmd_rpt_rpt_sales_trans_payment_outlet.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            cmd_rpt_rpt_sales_trans_payment_outlet.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' When "All Branches" is selected, the value 0 is passed on unchanged.
            cmd_rpt_rpt_sales_trans_payment_outlet.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd_rpt_rpt_sales_trans_payment_outlet.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            Dim da_rpt_rpt_sales_trans_payment_outlet As New SqlClient.SqlDataAdapter(cmd_rpt_rpt_sales_trans_payment_outlet)
            da_rpt_rpt_sales_trans_payment_outlet.Fill(ds_rpt_item_inventory_transactions, "rpt_modifiy_transactions")

            Dim frmReportViewer As New frm_report_viewer(Nothing)
            ' The report is bound to the whole dataset, whose only table is named after the
            ' procedure.
            rptDoc.SetDataSource(ds_rpt_item_inventory_transactions)
            rptDoc.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            rptDoc.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            frmReportViewer.CrystalReportViewer1.ReportSource = rptDoc

            frmReportViewer.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Closing the form discards the current selections.
        Me.Close()
    End Sub
    Private Sub pop_modify_orders_report_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Loading companies starts the chain that fills the branch combo through the selection
        ' handler.
        load_sys_company_master()

    End Sub
End Class
