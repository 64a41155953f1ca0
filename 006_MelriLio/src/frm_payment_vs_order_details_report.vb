' Builds a report form where the user picks a company, a branch, a date range and one or more
' payment types, then shows a Crystal report of payments against orders. On load, the company
' combo is filled from a stored procedure; each change of its value reloads the branch combo for
' that company. The checked payment type ids are joined into one comma-separated string, which
' goes to the report procedure together with the dates and both combo values. The resulting
' DataSet feeds a ReportDocument that is opened in a separate viewer form.
Imports System.Data.SqlClient
Public Class frm_payment_vs_order_details_report
    ''' <summary>
    ''' Binds the company combo to the procedure result, shown in Arabic or English by
    ''' Selected_Language. Setting DataSource and ValueMember raises the value-change events, so the
    ''' branch list below is loaded as a side effect.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim cmdtext = "load_sys_company_master"
            Dim cmd As New SqlCommand(cmdtext, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_company_master")
            cmb_company_master.DataSource = ds.Tables("load_sys_company_master")
            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
            ' Picking index 0 raises SelectedValueChanged again, which loads the branches of the
            ' first company.
            cmb_company_master.SelectedIndex = 0 ' first selected
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Also handles ValueMemberChanged because SelectedValue only becomes the id once ValueMember
    ''' is set. Until then it is the whole row object, which IsNumeric rejects, so no branch load
    ''' happens with a non-numeric value.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    Public Sub load_sys_company_branches_list(company_master_id As Integer)
        Try
            Dim ds As New DataSet
            Dim cmdtext = "load_sys_branch_master"
            Dim cmd As New SqlCommand(cmdtext, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "load_sys_branch_master")
            If ds.Tables.Count > 0 Then
                ' Rows.Add appends, so with 3 loaded branches the table has 4 rows and "All
                ' Branches" sits at index 3. AcceptChanges marks it unchanged so it looks like a
                ' loaded row.
                Dim row As DataRow = ds.Tables("load_sys_branch_master").Rows.Add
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
            ' Rows.Count includes the added row, so once the table exists it is at least 1, and
            ' index 0 is the first real branch if any exist, else "All Branches".
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    cmb_branch_master.SelectedIndex = 0 ' first selected
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Runs a plain reader on the shared Connect, so that connection must already be open here.
    ''' </summary>
    Public Sub load_sys_payment_list()
        Try
            Dim cmdtext = "select branch_payment_type_id,branch_payment_type_en_name,branch_payment_type_ar_name  from sys_branch_payment_type_master"
            Dim sqlcmd As New SqlCommand(cmdtext, Connect)
            sqlcmd.CommandType = CommandType.Text
            Dim dt As New DataTable
            dt.Load(sqlcmd.ExecuteReader())
            CheckedListBox1.DataSource = dt
            CheckedListBox1.ValueMember = "branch_payment_type_id"
            If Selected_Language = "arabic" Then
                CheckedListBox1.DisplayMember = "branch_payment_type_ar_name"
            Else
                CheckedListBox1.DisplayMember = "branch_payment_type_en_name"
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Joins the ids of checked items with commas; checking ids 2 and 5 gives "2,5". Returns
    ''' Nothing when nothing is checked, which the caller treats as "no selection". An exception
    ''' also yields Nothing after the message.
    ''' </summary>
    Function get_selected_payment() As String
        Try
            Dim result As String = Nothing
            For x = 0 To CheckedListBox1.Items.Count - 1
                If (CheckedListBox1.GetItemCheckState(x) = CheckState.Checked) Then
                    If IsNothing(result) Then
                        result = CheckedListBox1.Items(x)("branch_payment_type_id")
                    Else
                        ' The first id is stored without a leading comma, so the list never starts
                        ' with one.
                        result = result + "," & CheckedListBox1.Items(x)("branch_payment_type_id")
                    End If
                End If
            Next
            Return result
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Function
    ''' <summary>
    ''' Validates the payment selection, runs the summary procedure, then builds and shows the
    ''' report. Dates are sent as strings in date_frmt, not as date values.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Try
            Dim payment_methods As String = get_selected_payment()
            If IsNothing(payment_methods) Then
                MsgBox("please,select payment method !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If
            Dim ds As New DataSet
            Dim cmdtext = "rpt_payment_vs_order_summary_report"
            Dim cmd As New SqlCommand(cmdtext, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@fromdate", Format(dt_from.Value, date_frmt))
            cmd.Parameters.Add("@todate", Format(dt_to.Value, date_frmt))
            ' "All Branches" sends 0 here.
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            cmd.Parameters.Add("@company_master_id", cmb_company_master.SelectedValue)
            cmd.Parameters.Add("@payment_mode", payment_methods)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(ds, "rpt_payment_vs_order_summary_report")
            ' The viewer title uses the displayed texts, not the ids sent to the procedure.
            Dim frm_report_viewer As New frm_report_viewer("Payment Vs Orders Summary Report From Period :" + dt_from.Text + " To Period " + dt_to.Text + " And Branch :" + cmb_branch_master.Text)
            Dim rpt As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            If Selected_Language = "arabic" Then
                ' A .rpt file in the reports folder next to the executable is preferred, so the
                ' layout can be swapped without rebuilding; otherwise the compiled report class is
                ' used.
                Dim rpt_patch As String = Application.StartupPath + "\reports\rpt_payment_vs_orders_summary_ar.rpt"
                If (IO.File.Exists(rpt_patch)) Then
                    rpt.Load(rpt_patch)
                Else
                    rpt = New rpt_payment_vs_orders_summary_en
                End If
            Else
                Dim rpt_patch As String = Application.StartupPath + "\reports\rpt_payment_vs_orders_summary_en.rpt"
                If (IO.File.Exists(rpt_patch)) Then
                    rpt.Load(rpt_patch)
                Else
                    rpt = New rpt_payment_vs_orders_summary_en
                End If
            End If
            ' The data source is set before the parameters, and the parameter names must match
            ' those defined in the report.
            rpt.SetDataSource(ds)
            rpt.SetParameterValue("fromdate", Format(dt_from.Value, date_frmt))
            rpt.SetParameterValue("todate", Format(dt_to.Value, date_frmt))
            rpt.SetParameterValue("cur", currency_decimal)

            ' Company and branch names come from labels on the main form rather than from this
            ' form's combos.
            rpt.SetParameterValue("compnay_name", frm_new_main.lbl_company_name.Text)
            rpt.SetParameterValue("branch_name", frm_new_main.lbl_branch_name.Text)
            frm_report_viewer.CrystalReportViewer1.ReportSource = rpt
            frm_report_viewer.Show()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Companies are loaded first, which through the value-change handler also fills the branch
    ''' combo, then the payment types.
    ''' </summary>
    Private Sub frm_payment_vs_order_details_report_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        load_sys_company_master()
        load_sys_payment_list()
    End Sub
    ''' <summary>
    ''' Forces every payment type to the check state of CheckBox1, acting as a select-all and
    ''' clear-all toggle.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        For x = 0 To CheckedListBox1.Items.Count - 1

            CheckedListBox1.SetItemCheckState(x, CheckBox1.CheckState)
        Next
    End Sub
End Class
