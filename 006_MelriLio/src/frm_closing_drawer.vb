' Closes a point-of-sale cash drawer. When the form is shown, it loads the drawer's denominations
' and payment types into one DataSet and binds that DataSet to two editable grids. The running
' totals are recomputed as quantities are edited. On confirmation, update_pos_open_drawer_master
' writes the drawer master, the per-row closing figures and a rebuilt summary row in one
' transaction, and the shift report is then printed and optionally emailed. dst_shift_details and
' open_drawer_master_id are the shared state, so load_shift_details must run before saving: the
' save reads the rows the grids edited and the id the load resolved.
Imports System.Data.SqlClient
Imports maxmail.MaxEmail
Imports Microsoft.Reporting.WinForms
Public Class frm_closing_drawer
    ''' <summary>
    ''' Day or shift key sent to the load procedure, to the master update and to the summary insert.
    ''' </summary>
    Public pos_shift_id As Integer
    ''' <summary>
    ''' Holds the five result sets of the load procedure. Both grids are bound to it, so edits land
    ''' in its rows, and the save reads those rows back.
    ''' </summary>
    Dim dst_shift_details As DataSet
    Public emp_id As Integer
    ''' <summary>
    ''' Starts at 0, is replaced by the header row's value on load, and is then the key for every
    ''' write during the close.
    ''' </summary>
    Public open_drawer_master_id As Integer = 0
    Public Re_Declare As Boolean
    ''' <summary>
    ''' Settings bag for mail sending: a Send flag, login id and pass, host, port, recipient T_mail,
    ''' an Sch string array and an SSL flag.
    ''' </summary>
    Public Class M_Setting
        Public Property Send As Boolean
        Public Property id As String
        Public Property pass As String
        Public Property host As String
        Public Property port As Integer
        Public Property T_mail As String
        Public Property Sch As String()
        Public Property SSL As Boolean
    End Class

    ''' <summary>
    ''' Fills the DataSet from the load procedure with status 1, names its tables by position, shows
    ''' the header fields, then sets up both grids and their totals. Any exception is shown in a
    ''' message box, leaving the form as far as it got.
    ''' </summary>
    Sub load_shift_details()
        Try
            dst_shift_details = New DataSet
            Dim cmd As SqlCommand = New SqlCommand("load_pos_emp_drawer_details", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' These keys plus the current open_drawer_master_id select the drawer. On first show
            ' that id is still 0 unless a caller set it.
            cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.Parameters.Add("@status", 1)
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            da.Fill(dst_shift_details, "load_pos_emp_drawer_details")
            ' The names depend on the procedure returning exactly this result-set order; fewer
            ' than five sets throws here and ends in the catch.
            dst_shift_details.Tables(0).TableName = "header"
            dst_shift_details.Tables(1).TableName = "details"
            dst_shift_details.Tables(2).TableName = "payments"
            dst_shift_details.Tables(3).TableName = "payments_master"
            dst_shift_details.Tables(4).TableName = "fix_declare"
            If dst_shift_details.Tables("header").Rows.Count > 0 Then
                txt_pos_name.Text = dst_shift_details.Tables("header").Rows(0)("sys_pos_name")
                txt_system_date.Text = Format(CDate(dst_shift_details.Tables("header").Rows(0)("pos_shift_date")), date_frmt)
                txt_user_name.Text = dst_shift_details.Tables("header").Rows(0)("emp_name")
                ' A NULL id in the header becomes 0, and that 0 then keys every later save.
                open_drawer_master_id = IsNull(dst_shift_details.Tables("header").Rows(0)("open_drawer_master_id"), 0)
            End If

            'open_drawer start here _____________________________________________________
            Me.dg_open.DataSource = dst_shift_details
            dg_open.DataMember = "details"
            ' Hides and locks every column first, so only the four listed below are shown and only
            ' qty can be typed into.
            For Each col As DataGridViewColumn In dg_open.Columns
                col.Visible = False
                col.ReadOnly = True
            Next
            Me.dg_open.Columns("denomination_en_name").Visible = True
            Me.dg_open.Columns("denomination_en_name").DefaultCellStyle.BackColor = Color.LightGray
            Me.dg_open.Columns("denomination_value").Visible = True
            Me.dg_open.Columns("denomination_value").DefaultCellStyle.BackColor = Color.LightGray
            Me.dg_open.Columns("qty").Visible = True
            Me.dg_open.Columns("qty").ReadOnly = False
            Me.dg_open.Columns("total").Visible = True
            Me.dg_open.Columns("total").DefaultCellStyle.Format = Format(0D, currency_format)
            Me.dg_open.Columns("total").DefaultCellStyle.BackColor = Color.LightGray
            ' Computes each denomination row's total as qty times value and fills the cash total
            ' box before the cashier edits anything.
            update_total()
            'declare _________________________________________________________________________
            Me.dg_payment_types.DataSource = dst_shift_details
            dg_payment_types.DataMember = "payments_master"
            ' Pre-fills the declared amount of each payment type from the first fix_declare row
            ' with the same branch_payment_type_id; a type with no match keeps the procedure's
            ' value.
            For Each d_r As DataRow In dst_shift_details.Tables("payments_master").Rows
                Dim fix() As DataRow = dst_shift_details.Tables("fix_declare").Select("branch_payment_type_id=" & d_r("branch_payment_type_id"))
                If fix.Length >= 1 Then
                    d_r("payment_type_qty") = fix(0)("total")
                End If
            Next
            ' Marks the pre-filled values as unchanged, so the DataSet starts clean. The save does
            ' not look at row state; it sends every row.
            dst_shift_details.AcceptChanges()
            For Each col As DataGridViewColumn In dg_payment_types.Columns
                col.Visible = False
                col.ReadOnly = True
            Next
            Me.dg_payment_types.Columns("branch_payment_type_en_name").Visible = True
            Me.dg_payment_types.Columns("branch_payment_type_en_name").DefaultCellStyle.BackColor = Color.LightGray
            Me.dg_payment_types.Columns("payment_type_rate").Visible = True
            Me.dg_payment_types.Columns("payment_type_rate").DefaultCellStyle.BackColor = Color.LightGray
            Me.dg_payment_types.Columns("payment_type_qty").Visible = True
            Me.dg_payment_types.Columns("payment_type_qty").ReadOnly = False
            ' payment_type_qty is the editable amount and is shown in currency format, because it
            ' is multiplied by payment_type_rate to give the row total.
            Me.dg_payment_types.Columns("payment_type_qty").DefaultCellStyle.Format = Format(0D, currency_format)

            Me.dg_payment_types.Columns("total").Visible = True
            Me.dg_payment_types.Columns("total").DefaultCellStyle.Format = Format(0D, currency_format)
            Me.dg_payment_types.Columns("total").DefaultCellStyle.BackColor = Color.LightGray
            ' Fills the payment totals once the pre-filled quantities are in place.
            update_total_payments()

            dg_payment_types.Columns("branch_payment_type_id").Visible = False

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes every payment row total as payment_type_qty times payment_type_rate, then sums
    ''' them into txt_payment_types. For example, qty 2 at rate 1 plus qty 150 at rate 1 gives 152.
    ''' </summary>
    Public Sub update_total_payments()
        Dim total As Decimal
        For Each row As DataGridViewRow In dg_payment_types.Rows
            row.Cells("total").Value = (row.Cells("payment_type_qty").Value * row.Cells("payment_type_rate").Value)
            total += row.Cells("total").Value
        Next
        Me.txt_payment_types.Text = Format(total, currency_format)
    End Sub
    ''' <summary>
    ''' After an edit to the quantity column, refreshes that row's total and then the grand total.
    ''' Edits to other columns only refresh the grand total.
    ''' </summary>
    Private Sub dg_payment_types_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dg_payment_types.CellEndEdit

        If dg_payment_types.Columns("payment_type_qty").Index = e.ColumnIndex Then
            Dim c As Decimal
            c = dg_payment_types.Rows(e.RowIndex).Cells("payment_type_qty").Value * dg_payment_types.Rows(e.RowIndex).Cells("payment_type_rate").Value
            dg_payment_types.Rows(e.RowIndex).Cells("total").Value = c

        End If
        update_total_payments()
    End Sub
    ''' <summary>
    ''' Closes the drawer and writes the closing figures. All steps share one transaction, so a
    ''' failure part way shows a message and rolls back the earlier writes.
    ''' </summary>
    Public Function update_pos_open_drawer_master() As Boolean
        ' Kept outside the Try so the catch can roll back whatever was written before the failure.
        Dim tr As SqlTransaction = Nothing
        Try
            tr = Connect.BeginTransaction()
            Dim sql As String
            ' Marks the drawer closed with status 0 and stamps the close and modify times, matched
            ' on drawer, branch and company; other columns come from the current form values.
            sql = "  update pos_open_drawer_master set pos_shift_id=@pos_shift_id" & _
           ",emp_id=@emp_id" & _
           ",sys_pos_id=@sys_pos_id" & _
           ",status=0   " & _
           ",modifiy_date=(getdate())" & _
          ",close_time = (GETDATE ())" & _
           "  where open_drawer_master_id=@open_drawer_master_id " & _
          " and   branch_master_id=@branch_master_id and " & _
        "company_master_id=@company_master_id;" & _
           "  "
            Dim cmd As New SqlCommand(sql, Connect, tr)
            cmd.CommandType = CommandType.Text

            ' Sent as input-output and read back after the update, because each following command
            ' is keyed by open_drawer_master_id.
            cmd.Parameters.Add("@open_drawer_master_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@open_drawer_master_id").Value = open_drawer_master_id
            cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.Parameters.Add("@sys_pos_id", pos_id)
            cmd.Parameters.Add("@status", 0)

            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.ExecuteNonQuery()
            open_drawer_master_id = cmd.Parameters("@open_drawer_master_id").Value
            'open_drawer_details _________________________________-
            For Each r As DataRow In dst_shift_details.Tables("details").Rows
                cmd = New SqlCommand("update_pos_open_drawer_details", Connect, tr)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                cmd.Parameters.Add("@denomination_id", r("denomination_id"))
                cmd.Parameters.Add("@denomination_value", r("denomination_value"))
                ' The quantity comes from the DataRow, which the bound dg_open grid edited; the
                ' row total column is not sent.
                cmd.Parameters.Add("@denomination_qty", r("qty"))
                cmd.Parameters.Add("@company_master_id", company_master_id)
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                cmd.Parameters.Add("@drawer_type", "c")
                cmd.ExecuteNonQuery()
            Next
            ' Writes each payment type's declared amount with drawer_type "c". This must happen
            ' before the summary batch so that its declare_cash sum sees these rows inside the
            ' same transaction.
            For Each r As DataRow In dst_shift_details.Tables("payments_master").Rows
                cmd = New SqlCommand("update_pos_open_drawer_details_payment_type", Connect, tr)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                cmd.Parameters.Add("@branch_payment_type_id", r("branch_payment_type_id"))
                cmd.Parameters.Add("@payment_type_rate", r("payment_type_rate"))
                cmd.Parameters.Add("@payment_type_qty", r("payment_type_qty"))
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                cmd.Parameters.Add("@company_master_id", company_master_id)
                cmd.Parameters.Add("@drawer_type", "c")
                cmd.ExecuteNonQuery()
            Next

            '______________________________________

            cmd = New SqlCommand("update_pos_open_drawer_summary_payment_type", Connect, tr)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.ExecuteNonQuery()
            ' Runs the whole summary batch as one text command. It is the last step, so every
            ' total reads the rows written above.
            cmd = New SqlCommand(Get_Close_Drawer_SQl, Connect, tr)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
            cmd.ExecuteNonQuery()
            ' Only a full run commits; the method returns True, and the caller then prints and
            ' closes the form.
            tr.Commit()
            Return True
        Catch ex As Exception
            If tr IsNot Nothing Then
                Try
                    ' A rollback failure is swallowed so the original exception is still the one
                    ' shown.
                    tr.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Builds one SQL batch that recreates the pos_drawer_summary row for a drawer and fills each
    ''' column in turn. Every statement is keyed by the same branch, company and drawer parameters,
    ''' and later statements read columns set by earlier ones.
    ''' </summary>
    Function Get_Close_Drawer_SQl() As String
        Dim sql As String
        ' Deleting before inserting keeps exactly one summary row per drawer, even if the close is
        ' run again.
        sql += "delete  pos_drawer_summary where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        sql += "insert into pos_drawer_summary  (open_drawer_master_id,pos_shift_id,branch_master_id,company_master_id) values (@open_drawer_master_id,@pos_shift_id,@branch_master_id,@company_master_id);"
        '_____________________________________________________
        sql += "update pos_drawer_summary set cash_sales = " & _
       "(select isnull(sum(net_amt),0) from pos_job_order_payment where  branch_payment_type_id in " & _
        "(select branch_payment_type_id from [dbo].[sys_branch_payment_type_master]" & _
        " where payment_type_id in (select payment_type_id from [sys_payment_type_master] " & _
       "where parent_payment_type_id = 3) )and branch_master_id = @branch_master_id and company_master_id = @company_master_id" & _
            " and open_drawer_master_id = @open_drawer_master_id)" & _
            " where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        'cash in ____________________________________________________________________
        '_____________________________________________________________
        sql += "update pos_drawer_summary set cash_in =" & _
       "(select isnull(sum(payment_type_qty),0) from" & _
" pos_open_drawer_details_payment_type where drawer_type = 'o' and branch_payment_type_id" & _
 " in (select branch_payment_type_id from sys_branch_payment_type_master where payment_type_id" & _
 " in " & _
        "(select payment_type_id from [sys_payment_type_master] where parent_payment_type_id = 3)" & _
 " ) and branch_master_id = @branch_master_id and company_master_id = @company_master_id" & _
            " and open_drawer_master_id = @open_drawer_master_id)" & _
            " where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        ' The opening counted cash is held in a batch variable and added to the cash_in already
        ' stored, so the next statement must follow the opening payment-type update.
        sql += " declare @cash_declared decimal(18,3); "
        ' With no opening denomination rows (none set up) the sum is 0, not NULL, so cash_in
        ' stays the opening payment-type amounts.
        sql += " set @cash_declared  =( select " & _
       "isnull(sum(denomination_value*denomination_qty),0) from pos_open_drawer_details where pos_open_drawer_details.branch_master_id = @branch_master_id " & _
        "and " & _
        "pos_open_drawer_details.company_master_id = @company_master_id" & _
       " and pos_open_drawer_details.open_drawer_master_id = @open_drawer_master_id" & _
       " and pos_open_drawer_details.drawer_type='o' " & _
       " ) ;"
        ' Adds the opening denomination total to the cash_in set by the statement above.
        sql += "update pos_drawer_summary set cash_in =pos_drawer_summary.cash_in + @cash_declared " & _
            " where pos_drawer_summary.branch_master_id=@branch_master_id and  pos_drawer_summary.company_master_id = @company_master_id" & _
            " and pos_drawer_summary.open_drawer_master_id = @open_drawer_master_id;"
        '____________________________________________________________________________
        sql += "update pos_drawer_summary set declare_cash =" & _
       "(select isnull(sum(payment_type_qty),0) from" & _
" pos_open_drawer_details_payment_type where drawer_type = 'c' and branch_payment_type_id" & _
 " in (select branch_payment_type_id from sys_branch_payment_type_master where payment_type_id" & _
 " in " & _
        "(select payment_type_id from [sys_payment_type_master] where parent_payment_type_id = 3)" & _
 " ) and branch_master_id = @branch_master_id and company_master_id = @company_master_id" & _
            " and open_drawer_master_id = @open_drawer_master_id)" & _
            " where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        'pay_cash_in___________________________________________________________

        sql += "update pos_drawer_summary set pay_cash_in = " & _
            "(select isnull(sum(amt),0) from pos_cash_trans where pay_type='Cash In'" & _
            " and branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id) where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        '___________________________________________________________________
        'pay_cash_out ________________________________-
        sql += "update pos_drawer_summary set pay_cash_out = " & _
             "(select isnull(sum(amt),0) from pos_cash_trans where pay_type='Cash Out' and branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id) where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        'Cash_return_________________________________________________________________
        sql += "update pos_drawer_summary set cash_return = " & _
        "(select isnull(sum(net_amt),0) from pos_job_order_payment where " & _
        " pos_job_order_type_id = 2 " & _
         " and branch_payment_type_id in " & _
        "(select branch_payment_type_id from [dbo].[sys_branch_payment_type_master] where payment_type_id " & _
        "in (select payment_type_id from [sys_payment_type_master] " & _
        "where parent_payment_type_id = 3) )" & _
        "and branch_master_id = @branch_master_id and company_master_id = @company_master_id" & _
            " and open_drawer_master_id = @open_drawer_master_id)" & _
            " where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        ' _________________________________________________________
        ' Here and below, the payments are taken one row per order and drawer, so that an order
        ' paid in several rows counts once.
        sql += "update pos_drawer_summary set total_line_discount = " & _
        "(SELECT   " & _
    "SUM(pos_job_order_master.job_order_discount) " & _
    " FROM    " & _
    "(select distinct job_order_id, company_master_id, branch_master_id, open_drawer_master_id from pos_job_order_payment) pos_job_order_payment INNER JOIN" & _
    "                          pos_job_order_master ON pos_job_order_payment.job_order_id = pos_job_order_master.job_order_id AND " & _
    "                          pos_job_order_payment.company_master_id = pos_job_order_master.company_master_id AND" & _
    " pos_job_order_payment.branch_master_id = pos_job_order_master.branch_master_id AND" & _
    " (pos_job_order_payment.branch_master_id = @branch_master_id) AND " & _
    "                          (pos_job_order_payment.company_master_id = @company_master_id) AND (pos_job_order_payment.open_drawer_master_id = @open_drawer_master_id) " & _
    ") where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id  ;"
        '_________________________________________________________________
        ' _________________________________________________________
        sql += "update pos_drawer_summary set total_service_charge  = " & _
        "(SELECT   " & _
    "SUM(pos_job_order_master.job_order_service_charge ) " & _
    " FROM    " & _
    "(select distinct job_order_id, company_master_id, branch_master_id, open_drawer_master_id from pos_job_order_payment) pos_job_order_payment INNER JOIN" & _
    "                          pos_job_order_master ON pos_job_order_payment.job_order_id = pos_job_order_master.job_order_id AND " & _
    "                          pos_job_order_payment.company_master_id = pos_job_order_master.company_master_id AND" & _
    " pos_job_order_payment.branch_master_id = pos_job_order_master.branch_master_id AND" & _
    " (pos_job_order_payment.branch_master_id = @branch_master_id) AND " & _
    "                          (pos_job_order_payment.company_master_id = @company_master_id) AND (pos_job_order_payment.open_drawer_master_id = @open_drawer_master_id) " & _
    ") where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id; "
        '_________________________________________________________________
        'total_sales _____________________________________________________
        sql += "update pos_drawer_summary set total_sales =				(select isnull(sum(net_amt),0) from pos_job_order_payment where  branch_master_id = @branch_master_id and company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id) where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"

        ' Sums order-level VAT over the distinct orders paid in this drawer; with no such orders,
        ' SUM gives NULL and the column becomes NULL.
        sql += "update pos_drawer_summary set total_vat_amt  = " & _
        "(SELECT   " & _
    "SUM(pos_job_order_master.vat_amt) " & _
    " FROM    " & _
    "(select distinct job_order_id, company_master_id, branch_master_id, open_drawer_master_id from pos_job_order_payment) pos_job_order_payment INNER JOIN" & _
    "                          pos_job_order_master ON pos_job_order_payment.job_order_id = pos_job_order_master.job_order_id AND " & _
    "                          pos_job_order_payment.company_master_id = pos_job_order_master.company_master_id AND" & _
    " pos_job_order_payment.branch_master_id = pos_job_order_master.branch_master_id AND" & _
    " (pos_job_order_payment.branch_master_id = @branch_master_id) AND " & _
    "                          (pos_job_order_payment.company_master_id = @company_master_id) AND (pos_job_order_payment.open_drawer_master_id = @open_drawer_master_id) " & _
    ") where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id; "
        '____________________________________________________________________
        'total_return ____________________________________________________
        sql += "update pos_drawer_summary set total_return =				(select isnull(sum(net_amt),0) from pos_job_order_payment where pos_job_order_type_id = 2 and branch_master_id = @branch_master_id and company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id) where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        'total_modify______________________________________________________
        sql += "update pos_drawer_summary set total_modify =				" & _
        "(SELECT        SUM(pos_job_order_tran.net_price) AS Expr1 " & _
" FROM            pos_job_order_master INNER JOIN" & _
"                          pos_job_order_tran ON pos_job_order_master.branch_master_id = pos_job_order_tran.branch_master_id AND" & _
"                           pos_job_order_master.company_master_id = pos_job_order_tran.company_master_id AND pos_job_order_master.job_order_id = pos_job_order_tran.job_order_id INNER JOIN" & _
"                          (select distinct job_order_id, company_master_id, branch_master_id, open_drawer_master_id from pos_job_order_payment) pos_job_order_payment ON pos_job_order_master.branch_master_id = pos_job_order_payment.branch_master_id AND" & _
"                           pos_job_order_master.company_master_id = pos_job_order_payment.company_master_id AND pos_job_order_master.job_order_id = pos_job_order_payment.job_order_id" & _
"     where pos_job_order_master.pos_job_order_type_id = 1 and " & _
" pos_job_order_master.branch_master_id = @branch_master_id and pos_job_order_master.company_master_id = @company_master_id " & _
"and pos_job_order_payment.open_drawer_master_id = @open_drawer_master_id and pos_job_order_tran.qty < 0 ) where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        'total_line_discount_______________________________________________
        sql += "update pos_drawer_summary set total_line_discount =				" & _
        "(SELECT        SUM(isnull(pos_job_order_tran.line_discount,0)) AS Expr1 " & _
" FROM            pos_job_order_master INNER JOIN" & _
"                          pos_job_order_tran ON pos_job_order_master.branch_master_id = pos_job_order_tran.branch_master_id AND" & _
"                           pos_job_order_master.company_master_id = pos_job_order_tran.company_master_id AND pos_job_order_master.job_order_id = pos_job_order_tran.job_order_id INNER JOIN" & _
"                          (select distinct job_order_id, company_master_id, branch_master_id, open_drawer_master_id from pos_job_order_payment) pos_job_order_payment ON pos_job_order_master.branch_master_id = pos_job_order_payment.branch_master_id AND" & _
"                           pos_job_order_master.company_master_id = pos_job_order_payment.company_master_id AND pos_job_order_master.job_order_id = pos_job_order_payment.job_order_id" & _
"     where  " & _
" pos_job_order_master.branch_master_id = @branch_master_id and pos_job_order_master.company_master_id = @company_master_id " & _
"and pos_job_order_payment.open_drawer_master_id = @open_drawer_master_id  )" & _
" where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        'guest_count_________________________________________________________
        sql += "update pos_drawer_summary set guest_count =	(SELECT        SUM(pos_book_master.guest_count)" & _
" FROM  pos_book_master INNER JOIN" & _
"  pos_job_order_book ON pos_book_master.book_master_id = pos_job_order_book.book_master_id INNER JOIN" & _
"  (select distinct job_order_id, company_master_id, branch_master_id, open_drawer_master_id from pos_job_order_payment) pos_job_order_payment ON pos_job_order_book.job_order_id = pos_job_order_payment.job_order_id AND" & _
"    pos_job_order_book.branch_master_id = pos_job_order_payment.branch_master_id" & _
 " where  pos_job_order_payment.branch_master_id = @branch_master_id and pos_job_order_payment.company_master_id = @company_master_id" & _
 " and pos_job_order_payment.open_drawer_master_id = @open_drawer_master_id" & _
 ") where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id;"
        ' Declared cash minus expected cash, where expected is cash_in plus cash_sales plus
        ' pay_cash_in minus pay_cash_out. For example, 500 - (100 + 350 + 20 - 10) = 40. If any
        ' term is NULL, the result is stored as 0. cash_return is not part of this formula.
        sql += "update pos_drawer_summary set short_excess = isnull((declare_cash-(cash_in + cash_sales  + pay_cash_in - pay_cash_out ) ),0) where branch_master_id=@branch_master_id and  company_master_id = @company_master_id and open_drawer_master_id = @open_drawer_master_id ;"
        sql += " declare @invoice_counter   int ;"
        ' Reads the branch's value for parameter 49; if no row exists, the variable stays NULL and
        ' the reset below is skipped.
        sql += " select @invoice_counter  = (select value from sys_parameter_value where sys_parameter_id = 49 and branch_master_id =  @branch_master_id)  "
        ' Only when that value is exactly 1 does closing reset doc_code to 0 for document type 11,
        ' and this runs inside the same transaction.
        sql += " if @invoice_counter = 1  begin update sys_document_type_codes set doc_code = 0 where document_type_id = 11  ; end"
        Return sql

    End Function

    ''' <summary>
    ''' A settings instance created with the form; the mail path below reads its settings through
    ''' load_mail_parameters instead.
    ''' </summary>
    Public Property stng As New M_Setting

    ''' <summary>
    ''' Prints the shift report when the branch parameter asks for printing at close, then emails
    ''' the report's HTML when online and mail is enabled. As an Async Sub it runs synchronously up
    ''' to its first Await, so printing finishes before the caller continues.
    ''' </summary>
    Async Sub Print_Shift()
        Dim new_shift As cls_new_shift_report

        Dim printerName As String

        ' A NULL printer name becomes an empty string before it is passed to the report.
        printerName = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0)("value"), "")

        ' A NULL parameter value counts as False, so nothing is printed by default.
        If IsNull(get_parameter(BranchParameters.Print_Shift_End_During_Close_Time, False)(0)("value"), False) Then

            new_shift = New cls_new_shift_report
            new_shift.PrintShift(printerName, open_drawer_master_id, branch_master_id, frm_new_main.lbl_branch_name.Text)

        End If

        If IsConnectedToInternet() Then

            Dim P_M As mymodule.M_Setting = load_mail_parameters()

            ' Mail needs both a recipient setting and the Send flag. The report object is created
            ' here only if printing did not already create it.
            If Not IsNothing(P_M.T_mail) AndAlso P_M.Send Then

                If IsNothing(new_shift) Then
                    new_shift = New cls_new_shift_report
                End If

                ' Shows whatever message Sendmail returns once the send completes, which can be
                ' after the form has closed.
                MsgBox(Await Sendmail(new_shift.GetHTML(open_drawer_master_id, branch_master_id, frm_new_main.lbl_branch_name.Text)))

            End If

        End If

    End Sub
    ''' <summary>
    ''' Sends the report HTML as UTF-8 bytes with an "html" type to the recipients joined by commas.
    ''' Returns a success or failure text based on result.success. It returns Nothing when no
    ''' recipient is set or an exception is swallowed.
    ''' </summary>
    Public Async Function Sendmail(ByVal rpt As String) As Task(Of String)
        Try
            Dim mail As New maxmail.MaxEmail(frm_new_main.lbl_company_name.Text)
            Dim P_M As mymodule.M_Setting = load_mail_parameters()
            If Not IsNothing(P_M.T_mail) Then
                Dim encoding As New System.Text.UTF8Encoding
                Dim bytes() As Byte
                ReDim bytes(1023)
                bytes = encoding.GetBytes(rpt)
                Dim to_mails As String = Nothing
                ' Builds a comma-separated list: the first entry stands alone and each later one
                ' is prefixed by a comma, so "a" and "b" give "a,b".
                For Each t_m As String In P_M.T_mail
                    If IsNothing(to_mails) Then
                        to_mails = t_m
                    Else
                        to_mails = to_mails & "," & t_m
                    End If
                Next
                Dim result As MailResult = Await mail.SendMail(frmsplash.Device_Id, "REST", to_mails, "Automatic Email Message From Northwind Retail", "Automatic Email Message From Northwind Retail", "Fabrikam Auto Mail Service", bytes, "html")
                ' Any nonzero success value counts as sent; zero gives the failure text.
                If result.success <> 0 Then
                    Return "Email Sent successfully"
                End If
                Return "mail can not send!"
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Renders a local report to PDF bytes on a 210 by 297 mm page with quarter-inch margins. A
    ''' rendering error shows a message box and the function returns Nothing.
    ''' </summary>
    Public Function CreatePDF(ByVal rpt As LocalReport) As Byte()

        Try
            Dim Bytes() As Byte

            With rpt

                Dim mimeType As String = String.Empty
                Dim encoding As String = String.Empty
                Dim extension As String = String.Empty
                Dim streams() As String
                Dim warnings() As Warning

                ' PageWidth=8.5in << it needs to be custom size if you use inch not mm, eg in => 8.5in 
                ' mm => 215.9mm by 279.4mm 
                Dim deviceInfo As String = "<DeviceInfo>" _
           + "<OutputFormat>EMF</OutputFormat>" _
       + "<PageWidth>" & 210 & "mm</PageWidth>" _
      + "<PageHeight>" & 297 & "mm</PageHeight>" _
         + "<MarginTop>0.25in</MarginTop>" _
         + "<MarginLeft>0.25in</MarginLeft>" _
        + "<MarginRight>0.25in</MarginRight>" _
         + "<MarginBottom>0.25in</MarginBottom>" _
        + "</DeviceInfo>"

                Bytes = .Render("PDF", deviceInfo, mimeType, encoding, extension, streams, warnings)
            End With
            Return Bytes
        Catch ex As Exception
            MsgBox("Load_Report : ... " & ex.Message, MsgBoxStyle.OkCancel)
        End Try
    End Function
    ''' <summary>
    ''' Returns the UTF-8 bytes of the string; the array is sized by GetBytes.
    ''' </summary>
    Public Shared Function encode(ByVal stringToEncode As String) As Byte()
        Dim encoding As New System.Text.UTF8Encoding
        Dim result() As Byte
        ReDim result(1023)
        result = encoding.GetBytes(stringToEncode)
        Return result
    End Function


    ''' <summary>
    ''' After a quantity edit, sets that row's total to qty times denomination value, then refreshes
    ''' the cash total box.
    ''' </summary>
    Private Sub dg_open_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dg_open.CellEndEdit
        If dg_open.Columns("qty").Index = e.ColumnIndex Then
            dg_open.Rows(e.RowIndex).Cells("total").Value = (dg_open.Rows(e.RowIndex).Cells("qty").Value * dg_open.Rows(e.RowIndex).Cells("denomination_value").Value)

        End If
        update_total()
    End Sub
    ''' <summary>
    ''' Keeps the row total in step while the qty value changes. Writing to the total column raises
    ''' this event again, but the column check stops any repeat; the grand total waits for
    ''' CellEndEdit.
    ''' </summary>
    Private Sub dg_open_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dg_open.CellValueChanged
        If dg_open.Columns("qty").Index = e.ColumnIndex Then
            dg_open.Rows(e.RowIndex).Cells("total").Value = (dg_open.Rows(e.RowIndex).Cells("qty").Value * dg_open.Rows(e.RowIndex).Cells("denomination_value").Value)

        End If
    End Sub
    ''' <summary>
    ''' Recomputes every denomination row total and sums them into txt_total_cash. For example, 3 ×
    ''' 50 plus 10 × 5 gives 200.
    ''' </summary>
    Sub update_total()
        Dim total As Decimal
        For Each row As DataGridViewRow In dg_open.Rows
            row.Cells("total").Value = (row.Cells("qty").Value * row.Cells("denomination_value").Value)
            total += row.Cells("total").Value
        Next
        Me.txt_total_cash.Text = Format(total, currency_format)
    End Sub

    ''' <summary>
    ''' Cancel result only; no data is written.
    ''' </summary>
    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Saves first and stays open if the save fails. On success it prints and mails, then returns
    ''' OK and closes.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not update_pos_open_drawer_master() Then Exit Sub
        Print_Shift()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick any drawer from pos_open_drawer_master by drawer, employee and day id. It
    ''' then loads that drawer with those three values replacing the form's.
    ''' </summary>
    Private Sub btn_drawers_Click(sender As Object, e As EventArgs)
        Dim POP As New pop_find
        POP.Find("select open_drawer_master_id ,emp_id,pos_shift_id ", "pos_open_drawer_master", "", "", 0, _
                 {"open_drawer_master_id:Drawer ID", "emp_id:Employee ID", "pos_shift_id:Day ID"})
        If POP.ShowDialog = Windows.Forms.DialogResult.OK Then
            open_drawer_master_id = POP.DataGridRow.Cells("open_drawer_master_id").Value
            pos_shift_id = POP.DataGridRow.Cells("pos_shift_id").Value
            emp_id = POP.DataGridRow.Cells("emp_id").Value
            load_shift_details()
        End If
    End Sub

    ''' <summary>
    ''' Loading on Shown rather than Load means the grids exist and are visible when they are bound.
    ''' The employee is always the logged-in one.
    ''' </summary>
    Private Sub frm_closing_drawer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        emp_id = login_emp_id
        load_shift_details()
        TabControl1.SelectedTab = TabPage2
        ' Disposing the first tab removes it, leaving only the second tab, which is selected
        ' above.
        TabPage1.Dispose()
    End Sub


    ''' <summary>
    ''' Rewrites typed qty values before they reach the cell: non-numeric text such as "abc" and
    ''' negatives such as "-2" both become 0. ParsingApplied tells the grid to use e.Value as given;
    ''' the header row (index -1) is skipped.
    ''' </summary>
    Private Sub dg_open_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) Handles dg_open.CellParsing
        If e.RowIndex <> -1 Then
            If e.ColumnIndex = Me.dg_open.Columns("Qty").Index Then
                If IsNumeric(e.Value) = False Then
                    Dim input As Double = 0
                    e.Value = input
                End If
                If IsNumeric(e.Value) = True Then
                    If e.Value < 0 Then
                        Dim input As Double = 0
                        e.Value = input
                    End If
                End If
                e.ParsingApplied = True
            End If
        End If
    End Sub

    Private Sub frm_closing_drawer_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub btnkeyboard_Click(sender As Object, e As EventArgs) Handles btnkeyboard.Click
        ' Shows an on-screen keyboard for touch input.
        Keyboard_Show()
    End Sub

    Private Sub btn_desktop_Click(sender As Object, e As EventArgs) Handles btn_desktop.Click
        Display_Desktop()

    End Sub

    ''' <summary>
    ''' Same as btn_close: returns Cancel and saves nothing.
    ''' </summary>
    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
