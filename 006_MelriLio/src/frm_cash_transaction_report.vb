' Lets the user pick a date range and a cash-drawer session, lists the matching cash transactions
' in a grid, and prints them as a report. Changing either date picker reloads the drawer list into
' ComboBox1 through load_drawers, with an extra "All Shifts" entry valued 0. Changing the
' selection then runs Load_Transactions, which fills the shared dataset dst_cash_trans and binds
' it to the grid. Print_ALL later reads that same dataset, so a load must have run before
' printing. The Loaded flag stops selection changes from querying until the form's Load event has
' run.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms

Public Class frm_cash_transaction_report
    ''' <summary>
    ''' Drawer session to preselect when the form loads; at its default of 0 the "All Shifts" entry
    ''' is chosen.
    ''' </summary>
    Public Property open_drawer_master_id As Integer
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaced by a new DataSet on each Load_Transactions call and read by Print_ALL.
    ''' </summary>
    Public Property dst_cash_trans As DataSet = Nothing
    Sub Load_Transactions()
        Try
            If IsNothing(ComboBox1.SelectedValue) Then
                Exit Sub
            End If
            ' load_drawers assigns DataSource before ValueMember, so a selection event can fire
            ' while SelectedValue is still the row view itself; that case is skipped.
            If TypeOf ComboBox1.SelectedValue Is Data.DataRowView Then
                Exit Sub
            End If
            dst_cash_trans = New DataSet
            ' Cash Out amounts are negated so the amounts can be summed to a net figure, e.g. a
            ' Cash Out of 50 shows as -50.
            Dim cmd_str As String = "SELECT        CASE WHEN pos_cash_trans.pay_type ='Cash Out' THEN pos_cash_trans.amt*-1 ELSE pos_cash_trans.amt END AS amt, pos_cash_trans.descr, pos_cash_master.pay_en_name, pos_cash_trans.pay_type, pos_cash_trans.doc_id, pos_shift_master.pos_shift_date, "
            cmd_str = cmd_str & "                          pos_cash_trans.pos_shift_id, pos_cash_trans.open_drawer_master_id FROM            pos_cash_trans INNER JOIN " & _
"                          pos_cash_master ON pos_cash_trans.pay_id = pos_cash_master.pay_id INNER JOIN " & _
"                          pos_shift_master ON pos_cash_trans.pos_shift_id = pos_shift_master.pos_shift_id AND pos_cash_trans.company_master_id = pos_shift_master.company_master_id AND " & _
"                          pos_cash_trans.branch_master_id = pos_shift_master.branch_master_id   "
            ' Both dates are sent as formatted strings and converted on the server; BETWEEN
            ' includes both bounds.
            cmd_str &= " where (pos_cash_trans.sales_date between convert(datetime,@from_date) and convert(datetime,@to_date))"
            ' A value of 0 means the "All Shifts" entry, so no drawer filter is added.
            If ComboBox1.SelectedValue <> 0 Then
                cmd_str &= " And pos_cash_trans.open_drawer_master_id=@open_drawer_master_id "
            End If


            Dim com As SqlClient.SqlCommand = New SqlCommand(cmd_str, Connect)
            com.Parameters.Add("@from_date", Format(DateTimePicker1.Value, date_frmt))
            com.Parameters.Add("@to_date", Format(DateTimePicker2.Value, date_frmt))
            com.Parameters.Add("@open_drawer_master_id", ComboBox1.SelectedValue)
            Dim da As SqlClient.SqlDataAdapter = New SqlDataAdapter(com)
            da.Fill(Me.dst_cash_trans, "cash_trans_report")
            DataGridView1.DataSource = dst_cash_trans
            DataGridView1.DataMember = "cash_trans_report"
            da.Dispose()
            com.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Function Print_ALL()
        Try
            Dim r As New LocalReport
            r.ReportEmbeddedResource = "MelriLio.Report1.rdlc"
            r.DataSources.Clear()
            ' The parameters table is built only once per dataset. Because Load_Transactions
            ' creates a new dataset each time, the dates are taken again on the first print after
            ' each reload.
            If dst_cash_trans.Tables.Contains("reportparameters") = False Then
                dst_cash_trans.Tables.Add("reportparameters")
                dst_cash_trans.Tables("reportparameters").Columns.Add("fromdate", GetType(DateTime))
                dst_cash_trans.Tables("reportparameters").Columns.Add("todate", GetType(DateTime))

                dst_cash_trans.Tables("reportparameters").Rows.Add(New Object() {DateTimePicker1.Text, DateTimePicker2.Text})

            End If

            r.DataSources.Add(New ReportDataSource("cash_trans_report", dst_cash_trans.Tables("cash_trans_report")))
            r.DataSources.Add(New ReportDataSource("reportparameters", dst_cash_trans.Tables("reportparameters")))
            r.Refresh()

            ' Uses the value column of the first returned parameter row, or an empty string when
            ' it is null.
            Dim printer_name As String = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0)("value"), "")
            Dim p As New Print_RDLC
            p.Export(r, printer_name)
            p.m_currentPageIndex = 0
            p.Print(printer_name)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function
    ''' <summary>
    ''' This button prints the current report; it does not run a query.
    ''' </summary>
    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Print_ALL()
    End Sub

    Sub load_drawers()
        Try
            Dim cmd_str As String = "SELECT     pos_open_drawer_master.sales_date, pos_open_drawer_master.open_drawer_master_id, " & _
 " CONVERT(varchar, pos_open_drawer_master.open_drawer_master_id) " & _
               "                       + ' * ' + hr_employee_master.emp_name + ' *** ' + " & _
               " CONVERT(varchar, pos_open_drawer_master.open_time) + '  ***  ' + CONVERT(varchar, isnull(pos_open_drawer_master.close_time,'')) AS name " & _
"FROM         hr_employee_master INNER JOIN " & _
"                      pos_open_drawer_master ON hr_employee_master.emp_id = pos_open_drawer_master.emp_id   "
            cmd_str &= " where  pos_open_drawer_master.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate) ;"


            Dim com As SqlClient.SqlCommand = New SqlCommand(cmd_str, Connect)
            com.Parameters.Add("@fromdate", Format(DateTimePicker1.Value, date_frmt))
            com.Parameters.Add("@todate", Format(DateTimePicker2.Value, date_frmt))

            Dim da As SqlClient.SqlDataAdapter = New SqlDataAdapter(com)
            Dim dst As DataSet = New DataSet
            da.Fill(dst, "summary_sales")
            ' The "All Shifts" row follows the column order of the SELECT (sales_date, id, name)
            ' and is added after all the drawer rows.
            dst.Tables(0).Rows.Add(New Object() {DBNull.Value, 0, "All Shifts"})

            ComboBox1.DataSource = dst.Tables(0)
            ComboBox1.DisplayMember = "name"
            ComboBox1.ValueMember = "open_drawer_master_id"
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        load_drawers()
    End Sub

    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        load_drawers()
    End Sub

    Public Property Loaded As Boolean = False
    Private Sub frm_cash_transaction_report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode = True Then
            Exit Sub
        End If
        ' Set before SelectedValue so that this selection change already triggers
        ' Load_Transactions.
        Loaded = True
        ' If no listed drawer has this id, nothing is selected and the Shown handler picks a
        ' default.
        ComboBox1.SelectedValue = open_drawer_master_id
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Loaded = True Then
            Load_Transactions()
        End If

    End Sub

    Private Sub frm_cash_transaction_report_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Index 0 is the first drawer in the list, or "All Shifts" when the date range has no
        ' drawers.
        If Me.ComboBox1.SelectedIndex = -1 Then
            Me.ComboBox1.SelectedIndex = 0
        End If
    End Sub

    Private Sub ComboBox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedValueChanged

    End Sub
End Class
