' Shows the payments taken in one cashier drawer session, lets the user pick an order to see its
' details, and prints a paid receipt for it. On load, load_receipt fetches one row per order for
' the drawer and branch held in the public fields, so those must be set before the form is shown.
' Load then reads the kitchen-print and cashier-printer settings. Selecting a row loads the full
' order into dst_order, which feeds the payment grid, the bill control and the print button.
Imports System.Data.SqlClient
Public Class frm_browse_cashier_receipt
    Public open_drawer_master_id As Integer
    Public branch_master_id As Integer

    Dim loaded As Boolean = False
    Private dst_order As DataSet

    Sub load_receipt()
        Try
            Dim dst_new As New DataSet

            ' Payments are summed per order, branch, discount, open stamp and payment stamp_date.
            ' Two payments of 10 and 5 with the same stamp_date give one row with net 15.
            ' Different stamp_dates give separate rows for the same order.
            Dim sql As String = "SELECT        dbo.pos_job_order_payment.job_order_id, dbo.pos_job_order_payment.branch_master_id, SUM(dbo.pos_job_order_payment.net_amt) AS net, dbo.pos_job_order_master.job_order_discount,pos_job_order_master.stamp as open_time,pos_job_order_payment.stamp_date as Closed_Time" &
                " FROM            dbo.pos_job_order_payment INNER JOIN                          dbo.pos_job_order_master ON dbo.pos_job_order_payment.job_order_id = dbo.pos_job_order_master.job_order_id AND                           dbo.pos_job_order_payment.branch_master_id = dbo.pos_job_order_master.branch_master_id AND dbo.pos_job_order_payment.company_master_id = dbo.pos_job_order_master.company_master_id " &
                " where pos_job_order_payment.open_drawer_master_id=@open_drawer_master_id and pos_job_order_payment.drawer_branch_master_id=@branch_master_id " &
                " GROUP BY dbo.pos_job_order_payment.job_order_id, dbo.pos_job_order_payment.branch_master_id, dbo.pos_job_order_master.job_order_discount ,pos_job_order_master.stamp ,pos_job_order_payment.stamp_date     "
            Dim cmd As New SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@open_drawer_master_id", SqlDbType.Int).Value = open_drawer_master_id
            cmd.Parameters.Add("@branch_master_id", SqlDbType.Int).Value = branch_master_id
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_new, "pos_job_order_payment")

            ' DataMember must match the table name passed to Fill above.
            dg_orders.DataSource = dst_new
            dg_orders.DataMember = "pos_job_order_payment"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub frm_browse_cashier_receipt_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_receipt()
        loaded = True
        ' Each setting is taken from the value column of the first returned row, falling back to 0
        ' or an empty string.
        printtokitchen = IsNull(get_sys_pos_parameter(BranchParameters.Print_To_Kitchen_After_Done_Process, False)(0)("value"), 0)
        cashierprintername = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0)("value"), "")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim pr As New Print_ticket(dst_order, "Print Paid Receipt")
        pr.print_receipt(1)
    End Sub

    Private Sub dg_orders_SelectionChanged(sender As Object, e As EventArgs) Handles dg_orders.SelectionChanged
        Try

            ' The event also fires while the grid is bound or cleared, when no row may be
            ' selected.
            If dg_orders.SelectedRows.Count <= 0 Then
                Exit Sub
            End If
            If dg_orders.SelectedRows.Count > 0 Then

                dst_order = New DataSet
                ' The column names job_order_id and branch_master_id come from the aliases in the
                ' load_receipt query.
                dst_order = load_pos_job_order(dg_orders.SelectedRows(0).Cells("job_order_id").Value, Nothing, New DataSet, dg_orders.SelectedRows(0).Cells("branch_master_id").Value, Connect, False)
                dg_paymnt.DataSource = dst_order
                dg_paymnt.DataMember = "payment"
                Usr_bill1.load_new(dst_order, dg_orders.SelectedRows(0).Cells("branch_master_id").Value)
            End If
            If dg_paymnt.Columns.Count >= 0 Then
                ' Every column is hidden first, so only the three columns named below stay
                ' visible, whatever the payment table holds.
                For Each cols As DataGridViewColumn In dg_paymnt.Columns
                    cols.Visible = False
                Next
                dg_paymnt.Columns("branch_payment_type_en_name").Visible = True
                dg_paymnt.Columns("net_amt").Visible = True 'net_amt
                dg_paymnt.Columns("net_amt").DefaultCellStyle.Format = currency_format

                dg_paymnt.Columns("payment_type_rate").Visible = True 'exchange_rate
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
End Class
