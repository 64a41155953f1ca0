' Lists paid job-order receipts for one order mode and lets the operator view, reprint, return or
' re-settle the selected order. On load the reprint button follows the employee's privilege, the
' filter defaults to today and fill_mode_list builds the mode buttons. Picking a mode clears the
' bill panel and calls load_job_order_receipts, which builds a parameterised query from
' ReceiptFilter and binds the result to dg_orders. Each selection change reloads the whole order
' into dst_order and Usr_bill1, which then feed the payment grid, the delivery fields and every
' action button. The filter dialog rewrites ReceiptFilter; the new criteria take effect on the
' next mode selection.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb
Public Class frm_receipt
    ''' <summary>
    ''' Drawer session this screen works under; it is not assigned in this form, is handed to the
    ''' return form, and re-settling is refused when an invoice was paid in a different drawer.
    ''' </summary>
    Public open_drawer_master_id As Integer
  ''' <summary>
  ''' Full order for the selected grid row, replaced on every selection change; reprint, browse and
  ''' return do nothing unless it holds at least one row in its first table.
  ''' </summary>
  Public dst_order As DataSet
    ''' <summary>
    ''' Criteria for load_job_order_receipts: a Nothing Customer_id or an empty Order_no adds no
    ''' clause, while the two dates are always applied.
    ''' </summary>
    Structure Filter
        Dim FromDate As Date
        Dim Todate As Date
        Dim Customer_id As String
        Dim Order_no As String
    End Structure
    ''' <summary>
    ''' Shared between the load, the filter dialog and the query builder; it is reset to Nothing
    ''' before being refilled, so no old customer or order number survives.
    ''' </summary>
    Dim ReceiptFilter As New Filter
    ''' <summary>
    ''' Returns one row per paid order of the given mode and binds it to dg_orders; the table name
    ''' used in Fill must match the DataMember set afterwards.
    ''' </summary>
    Public Sub load_job_order_receipts(ByVal job_order_mode_id As Integer)
        ' Any failing statement stops the load and the error is reported.
        On Error GoTo load_error

        Dim cmd As SqlCommand = New SqlCommand("load_job_order_receipts", Connect)
        Dim sql As String
        ' The join yields one row per payment, so DISTINCT folds an order with several payments
        ' back to one row; paid_time comes from a single matching payment's stamp_date.
        sql = " SELECT  distinct  pos_job_order_master.job_order_id, pos_job_order_master.job_order_ref,  pos_job_order_master.job_order_amt, pos_job_order_master.branch_master_id "
        sql = sql + ",(select top(1) stamp_date from pos_job_order_payment where  pos_job_order_payment.branch_master_id = pos_job_order_master.branch_master_id and  pos_job_order_payment.job_order_id = pos_job_order_master.job_order_id and  pos_job_order_payment.company_master_id = pos_job_order_master.company_master_id) as paid_time FROM         pos_job_order_payment INNER JOIN "

        sql = sql + "                       pos_shift_master ON pos_job_order_payment.pos_shift_id = pos_shift_master.pos_shift_id INNER JOIN "
        sql = sql + "                       pos_job_order_master ON pos_job_order_payment.branch_master_id = pos_job_order_master.branch_master_id AND "
        sql = sql + "                        pos_job_order_payment.company_master_id = pos_job_order_master.company_master_id AND "
        sql = sql + "                        pos_job_order_payment.job_order_id = pos_job_order_master.job_order_id "
        ' ISNULL makes a NULL branch parameter match every branch; any other value limits the list
        ' to shifts of that branch.
        sql = sql + " WHERE      (pos_shift_master.branch_master_id = ISNULL(@branch_master_id, pos_shift_master.branch_master_id)) "
        sql = sql + "and (pos_job_order_master.job_order_mode_id=@job_order_mode_id) "
        ' BETWEEN includes both ends, so a payment whose sales_date equals either date is listed.
        sql = sql + " and (pos_job_order_payment.sales_date between convert(datetime,@fromdate) and convert(datetime,@todate)) "

        ' An empty string is not Nothing, so a customer id of "" still adds this clause.
        If Not IsNothing(ReceiptFilter.Customer_id) Then
            sql = sql + "  and (pos_job_order_master.customer_id = @customer_id) "
            cmd.Parameters.Add("@customer_id", SqlDbType.NVarChar).Value = ReceiptFilter.Customer_id
        End If

        ' In VB, Nothing compares equal to "", so both an unset and an empty order number skip
        ' this clause.
        If ReceiptFilter.Order_no <> "" Then
            sql = sql + "  and (pos_job_order_master.job_order_id = @order_no) "
            cmd.Parameters.Add("@order_no", SqlDbType.NVarChar).Value = ReceiptFilter.Order_no
        End If
        cmd.CommandText = sql
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add("@pos_shift_id", SqlDbType.BigInt).Value = 0
        ' The dates are passed as strings formatted with date_frmt into DateTime parameters, so
        ' the conversion at execution must be able to parse that format.
        cmd.Parameters.Add("@fromdate", SqlDbType.DateTime).Value = Format(ReceiptFilter.FromDate, "" & date_frmt & "")
        cmd.Parameters.Add("@todate", SqlDbType.DateTime).Value = Format(ReceiptFilter.Todate, "" & date_frmt & "")
        cmd.Parameters.Add("@branch_master_id", SqlDbType.BigInt).Value = branch_master_id
        cmd.Parameters.Add("@sys_pos_id", SqlDbType.Int).Value = 0
        cmd.Parameters.Add("@job_order_mode_id", SqlDbType.Int).Value = job_order_mode_id

        Dim ds As DataSet = New DataSet
        Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
        da.Fill(ds, "load_job_order_receipts")
        cmd.Dispose()
        da.Dispose()
        dg_orders.DataSource = ds
        dg_orders.DataMember = "load_job_order_receipts"
        ' Newest payment first; the sort needs the paid_time column from the query, so renaming it
        ' in the SQL would break here.
        If dg_orders.Rows.Count > 0 Then
            If dg_orders.Columns.Count > 0 Then
                dg_orders.Sort(dg_orders.Columns("paid_time"), System.ComponentModel.ListSortDirection.Descending)

            End If
        End If
        Exit Sub
load_error:
        ' A failure before the grid is rebound leaves the previous list on screen.
        MsgBox(Err.GetException, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
    End Sub

    Private Sub frm_receipt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reads the privilege value from the first row returned for this employee.
        Button1.Enabled = get_emp_privilage(Privilage_parameters.Allow_reprint_receipt, Nothing)(0).Item("sys_privilage_value")
        ' Assigning Nothing resets every field to its default, so Customer_id is Nothing and
        ' Order_no empty until the filter dialog sets them.
        ReceiptFilter = Nothing
        With ReceiptFilter
            .FromDate = Format(Now, date_frmt)
            .Todate = Format(Now, date_frmt)
           
        End With
        ' The grid stays empty until a mode button is picked.
        fill_mode_list()

    End Sub

    ''' <summary>
    ''' Reprints the selected order from a copy of dst_order, so printing cannot change the form's
    ''' own dataset.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If dg_orders.Rows.Count > 0 Then
            If Not IsNothing(dst_order) AndAlso dst_order.Tables(0).Rows.Count > 0 Then
                Dim p As Print_ticket = New Print_ticket(dst_order.Copy, "Print Paid Receipt")
                p.print_receipt(1)
                GC.Collect()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Builds the mode buttons from dst_job_order_mode_list, showing Arabic or English names by the
    ''' default language, in one row of up to ten columns.
    ''' </summary>
    Public Sub fill_mode_list()
        Dim mode_descrip_field As String
        If default_language_master_id = language_master.Arabic Then
            mode_descrip_field = "job_order_mode_ar_name"
        Else
            mode_descrip_field = "job_order_mode_en_name"
        End If
        Usr_functions1.pos_function_button1.Column_Count = 10
        Usr_functions1.pos_function_button1.Row_Count = 1
        Usr_functions1.pos_function_button1.Set_DataSource(dst_job_order_mode_list, mode_descrip_field, Usr_functions1.pos_function_button1.BackColor, pos_function_button.Browsmode.OrderMode)
    End Sub
    Private WithEvents btn As Button
    ''' <summary>
    ''' The clicked button's Tag must be indexable by "job_order_mode_id"; the bill panel is cleared
    ''' before the list is reloaded so no old order stays visible.
    ''' </summary>
    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btn.Click
        Usr_bill1.txt_total_bill.Text = 0
        Usr_bill1.btn_discount.Text = 0
        Usr_bill1.btn_service_charge.Text = 0
        Usr_bill1.dg_bill.DataSource = Nothing
        load_job_order_receipts(sender.tag("job_order_mode_id"))
    End Sub
    ''' <summary>
    ''' Opens the return screen for the selected paid order. Without the Return_Sales privilege, a
    ''' privilege login must end with OK or the return is abandoned.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_return.Click
        If dg_orders.Rows.Count > 0 Then
            If Not IsNothing(dst_order) AndAlso dst_order.Tables(0).Rows.Count > 0 Then
                If get_emp_privilage(Privilage_parameters.Return_Sales, Nothing)(0).Item("sys_privilage_value") = False Then
                    Dim p As New frm_privilage_login
                    p.Privilage_parameters = Privilage_parameters.Return_Sales
                    If p.ShowDialog = Windows.Forms.DialogResult.OK Then
                        p.selectd_emp_id = p.selectd_emp_id
                    Else
                        Exit Sub
                    End If
                End If
                If dg_orders.SelectedRows.Count > 0 Then
                    Dim frm As New frm_return_job_order
                    ' The return form gets the drawer, order id and the row's own branch;
                    ' load_old_returns uses the global company_master_id together with that
                    ' branch.
                    frm.Return_type = frm_return_job_order.ReturnType.Paid
                    frm.open_drawer_master_id = open_drawer_master_id
                    frm.Usr_bill2.job_order_id = dg_orders.SelectedRows(0).Cells("job_order_id").Value
                    frm.load_old_returns(company_master_id, dg_orders.SelectedRows(0).Cells("branch_master_id").Value, dg_orders.SelectedRows(0).Cells("job_order_id").Value)
                    frm.Usr_bill2.load_new(Nothing, dg_orders.SelectedRows(0).Cells("branch_master_id").Value)
                    frm.ShowDialog()
                Else
                    MsgBox("There is no selected order to return !,Please select order you want to return .", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Each new selection reloads the order from the database, refreshes the bill panel and rebinds
    ''' the payment grid and delivery fields.
    ''' </summary>
    Private Sub dg_orders_SelectionChanged(sender As Object, e As EventArgs) Handles dg_orders.SelectionChanged
        Try
            If dg_orders.Rows.Count <= 0 Then Exit Sub
            If dg_orders.SelectedRows.Count > 0 Then
                dst_order = New DataSet
                ' Order id and branch both come from the selected row, so orders of other branches
                ' load with their own branch id.
                dst_order = mdl_order.load_pos_job_order(dg_orders.SelectedRows(0).Cells("job_order_id").Value, Nothing, New DataSet, dg_orders.SelectedRows(0).Cells("branch_master_id").Value, Connect, False)
                Usr_bill1.load_new(dst_order, dg_orders.SelectedRows(0).Cells("branch_master_id").Value)
                ' The payment grid shows the "payment" table of Usr_bill1.dst_bill, as filled by
                ' load_new just above.
                dg_paymnt.DataSource = Usr_bill1.dst_bill
                dg_paymnt.DataMember = "payment"

            End If
            ' All payment columns are hidden and only three shown; if any of these names is
            ' missing from the table, the exception ends in the message box below.
            If dg_paymnt.Columns.Count > 0 Then
                For Each column As DataGridViewColumn In dg_paymnt.Columns
                    column.Visible = False
                Next
                dg_paymnt.Columns("branch_payment_type_en_name").Visible = True
                dg_paymnt.Columns("net_amt").Visible = True
                dg_paymnt.Columns("net_amt").DefaultCellStyle.Format = currency_format
                dg_paymnt.Columns("payment_type_rate").Visible = True

            End If
            If dg_orders.SelectedRows.Count > 0 Then
                Dim dt As DataTable = Usr_bill1.dst_bill.Tables("delivery")
                ' Customer fields are always cleared and unbound; they are bound again only when
                ' the order has a delivery row.
                    txt_block.Text = Nothing
                    txt_building.Text = Nothing
                    txt_city.Text = Nothing
                    txt_flat.Text = Nothing
                    txt_mobile.Text = Nothing
                    txt_name.Text = Nothing
                    txt_phone.Text = Nothing
                    txt_road.Text = Nothing
                    txt_email.Text = Nothing

                    txt_block.DataBindings.Clear()
                    txt_building.DataBindings.Clear()
                    txt_city.DataBindings.Clear()
                    txt_flat.DataBindings.Clear()
                    txt_mobile.DataBindings.Clear()
                    txt_name.DataBindings.Clear()
                    txt_phone.DataBindings.Clear()
                    txt_road.DataBindings.Clear()
                    txt_email.DataBindings.Clear()


                ' Bindings follow the current row of the delivery table, so only orders with a
                ' delivery row get customer details.
                If dt.Rows.Count > 0 Then
                    txt_block.DataBindings.Add("Text", dt, "block")
                    txt_building.DataBindings.Add("Text", dt, "building")
                    txt_city.DataBindings.Add("Text", dt, "city_en_name")
                    txt_flat.DataBindings.Add("Text", dt, "flat")
                    txt_mobile.DataBindings.Add("Text", dt, "mobile")
                    txt_name.DataBindings.Add("Text", dt, "customer_name_en")
                    txt_phone.DataBindings.Add("Text", dt, "phone")
                    txt_road.DataBindings.Add("Text", dt, "road")
                    txt_email.DataBindings.Add("Text", dt, "email")


                End If
            Else
                ' With no selection the bill dataset is dropped and the address fields are
                ' blanked.
                Usr_bill1.dst_bill = Nothing
                txt_block.Text = Nothing
                txt_building.Text = Nothing
                txt_city.Text = Nothing
                txt_flat.Text = Nothing
                txt_mobile.Text = Nothing
                txt_name.Text = Nothing
                txt_phone.Text = Nothing
                txt_road.Text = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the filter dialog pre-filled from ReceiptFilter; the customer id travels in
    ''' txt_customer's Tag, not its text.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles btn_filter.Click
        Dim sf As New frm_pos_receipt_filter
        sf.dt_from.Value = ReceiptFilter.FromDate
        sf.dt_to.Value = ReceiptFilter.Todate
        sf.txt_customer.Tag = ReceiptFilter.Customer_id
        sf.txt_order_no.Text = ReceiptFilter.Order_no
        ' Cancelling leaves ReceiptFilter untouched; on OK it is rebuilt entirely from the dialog.
        If sf.ShowDialog = DialogResult.OK Then
            ReceiptFilter = Nothing
            With ReceiptFilter

                .FromDate = Format(sf.dt_from.Value, mymodule.date_frmt)
                .Todate = Format(sf.dt_to.Value, mymodule.date_frmt)
                .Customer_id = sf.txt_customer.Tag
                .Order_no = sf.txt_order_no.Text
            End With
            ' Only the mode buttons are rebuilt here; the receipt list changes once a mode is
            ' picked again.
            fill_mode_list()
        End If
    End Sub

    ''' <summary>
    ''' True only when the drawer row exists and its status is True; a missing row gives False, and
    ''' after an exception the function falls through and returns the Boolean default, False.
    ''' </summary>
    Public Function check_open_drawer_status(ByVal open_drawer_master_id As Integer) As Boolean
        Try
            Dim cn As SqlConnection = conn.Get_Connection
            Dim cmd As SqlCommand = New SqlCommand("select * from pos_open_drawer_master" + " where open_drawer_master_id=" & open_drawer_master_id, cn)
            cmd.CommandType = CommandType.Text
            Dim dst As DataSet = New DataSet
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            da.Fill(dst, "pos_open_drawer_master")

            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()
            da.Dispose()
            If dst.Tables.Count > 0 AndAlso dst.Tables(0).Rows.Count > 0 Then
                If dst.Tables("pos_open_drawer_master").Rows(0).Item("status") = True Then
                    Return True
                End If
            End If
            Return False

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Function
    ''' <summary>
    ''' Re-settles the selected invoice: loaded order, Collect privilege, sales type 1 and a payment
    ''' taken in the current drawer are all required before the payment screen opens. For example,
    ''' with drawer 12 open, an invoice paid under drawer 11 is refused.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            If Not IsNothing(Usr_bill1.dst_bill) AndAlso Usr_bill1.dst_bill.Tables.Count > 0 AndAlso Usr_bill1.dst_bill.Tables("order").Rows.Count > 0 Then
                If get_emp_privilage(Privilage_parameters.Collect_Sales_From_Customer, Nothing)(0).Item("sys_privilage_value") = False Then
                    MsgBox("Sorry, you does not have permission to collect money,please contact your administrator", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Exit Sub
                End If

                Dim data_entry_mode_id As Integer = 2
                If Usr_bill1.dst_bill.Tables("order").Rows(0).Item("pos_job_order_type_id") <> 1 Then
                    MsgBox("Sorry, Can not modifiy Returned Invoice", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Exit Sub
                End If
                ' Reads the first payment row; an order with no payment row throws here and ends
                ' in the message box.
                Dim open_drawer_master_id_for_invoice As Integer = Usr_bill1.dst_bill.Tables("payment").Rows(0).Item("open_drawer_master_id")
                If open_drawer_master_id <> open_drawer_master_id_for_invoice Then
                    MsgBox("Sorry , shift already closed and can not re_settle receipt from different shift !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Exit Sub
                End If
                Dim p As New frm_pos_job_payment
                p.re_settle = True
                p.pos_job_order_type_id = 1
                p.Text = "Re Enter Collection Screen"
                p.btn_sub_add.Text = "Collect"
                ' The discount is zeroed and accepted on the bill itself, so it stays zero in
                ' Usr_bill1 even if the payment screen is cancelled.
                Usr_bill1.dst_bill.Tables("order").Rows(0).Item("job_order_discount") = 0
                Usr_bill1.dst_bill.AcceptChanges()
                ' The payment screen works on a copy whose payment table is emptied, so all
                ' payments are entered again from scratch.
                p.dst_job_order = Usr_bill1.dst_bill.Copy
                Dim open_drawer_master_id_for_payment As Integer
                If Usr_bill1.dst_bill.Tables("payment").Rows.Count = 0 Then
                    open_drawer_master_id_for_payment = Me.open_drawer_master_id
                Else
                    open_drawer_master_id_for_payment = Usr_bill1.dst_bill.Tables("payment").Rows(0).Item("open_drawer_master_id")
                End If
                p.dst_job_order.Tables("payment").Clear()
                p.dst_job_order.AcceptChanges()
                ' The shown total adds the discount back because the order's discount was zeroed;
                ' a bill of 9.500 with a 0.500 discount opens at 10.000.
                p.txt_total_bill.Text = CDec(Usr_bill1.txt_total_bill.Text) + IsNull(CDec(Usr_bill1.btn_discount.Text), "")
                p.btn_discount.Text = Usr_bill1.btn_discount.Text
                p.job_order_id = IsNull(Usr_bill1.dst_bill.Tables("order").Rows(0).Item("job_order_id"), 0)
                ' On OK the dialog's dataset replaces the bill and is submitted as a sales order,
                ' but only while the payment's drawer is still open.
                If p.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Usr_bill1.dst_bill.AcceptChanges()
                    Usr_bill1.dst_bill = p.dst_job_order
                    Usr_bill1.dst_bill.AcceptChanges()
                    If check_open_drawer_status(open_drawer_master_id_for_payment) Then
                        Dim SV As mdl_order.Submit_status = mdl_order.submit_job_order(Connect, Usr_bill1.dst_bill, IsNull(Usr_bill1.txt_total_bill.Text, 0), IsNull(Usr_bill1.btn_service_charge.Text, 0), mdl_order.pos_job_order_type_id.Sales_order, open_drawer_master_id_for_payment, True, Nothing, False, mdl_order.SubmitMode.None)
                        If SV.Status Then


                            ' The re-settled bill is printed only when the payment screen asked
                            ' for it, using the dataset returned by the submit.
                            If p.PrintReceipt = True Then
                                mdl_order.PrintBill(mdl_order.Print_Mode.Resettle_Bill, SV.dst.Copy, "Re_Settle Invoice")

                            End If

                            ' The screen closes itself only after a successful submit. A failed
                            ' status leaves it open.
                            Me.Close()
                        End If
                    End If
                Else
                    ' Rolls back uncommitted edits on the dialog's copy; the bill on this form is
                    ' unaffected apart from the already accepted zero discount.
                    p.dst_job_order.RejectChanges()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the first row; On Error Resume Next swallows any grid error.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        On Error Resume Next
        If dg_orders.Rows.Count > 0 Then
            dg_orders.Rows(0).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Moves up one row. With no selection the index is taken as 1 so row 0 ends selected; from row
    ''' 0 the index -1 raises an error that is ignored, leaving the selection in place.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        On Error Resume Next
        If dg_orders.Rows.Count > 0 Then
            Dim selectedrowindex As Integer
            If dg_orders.SelectedRows.Count > 0 Then
                selectedrowindex = dg_orders.SelectedRows(0).Index
            Else
                selectedrowindex = 1
                dg_orders.Rows(0).Selected = True
            End If
            dg_orders.Rows(selectedrowindex - 1).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = selectedrowindex - 1

        End If
    End Sub

    ''' <summary>
    ''' Moves down one row. With no selection the index -1 becomes row 0; past the last row the
    ''' out-of-range error is ignored.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        On Error Resume Next
        If dg_orders.Rows.Count > 0 Then
            Dim selectedrowindex As Integer
            If dg_orders.SelectedRows.Count > 0 Then
                selectedrowindex = dg_orders.SelectedRows(0).Index
            Else
                dg_orders.Rows(0).Selected = True
                selectedrowindex = -1
            End If
            dg_orders.Rows(selectedrowindex + 1).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = selectedrowindex + 1

        End If
    End Sub

    ''' <summary>
    ''' Moves to the last row and scrolls it into view.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        On Error Resume Next
        If dg_orders.Rows.Count > 0 Then
            dg_orders.Rows(dg_orders.Rows.Count - 1).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = dg_orders.Rows.Count - 1

        End If
    End Sub

    ''' <summary>
    ''' Previews the selected order only when a full order is loaded.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If dg_orders.Rows.Count > 0 Then
            If Not IsNothing(dst_order) AndAlso dst_order.Tables(0).Rows.Count > 0 Then
                Browse_Receipt()

            End If

        End If
    End Sub


    ''' <summary>
    ''' Previews the receipt from reports\receipt.rpt beside the executable when present, else from
    ''' the built-in receipt report, fed with a copy of dst_order plus company and branch address
    ''' data.
    ''' </summary>
    Public Sub Browse_Receipt()
        Try
            Dim rpt As ReportDocument = New ReportDocument()
            Dim file_path As String = Application.StartupPath & "\reports\receipt.rpt"
            If File.Exists(file_path) Then
                rpt.Load(file_path, OpenReportMethod.OpenReportByDefault)
            Else
                rpt = New receipt
            End If
            rpt.SetDataSource(dst_order.Copy)
            rpt.Database.Tables("companyaddress").SetDataSource(dst_company_details)
            rpt.Database.Tables("branchaddress").SetDataSource(dst_branches_details)
            rpt.SetParameterValue("curr_dec", currency_decimal)
            rpt.SetParameterValue("header", "Receipt Copy")
            ' The logo parameter gets an empty string when logo.jpg is missing, otherwise its full
            ' path.
            If Not File.Exists(Application.StartupPath & "\logo.jpg") Then
                rpt.SetParameterValue("logo", "")
            Else
                rpt.SetParameterValue("logo", Application.StartupPath & "\logo.jpg")
            End If

            Dim frm As frm_report_viewer = New frm_report_viewer(Nothing)
            ' A non-empty email from the delivery fields is passed to the viewer; the viewer opens
            ' non-modally.
            If txt_email.Text <> "" Then
                frm.Email = txt_email.Text
            End If
            frm.CrystalReportViewer1.ReportSource = rpt
            frm.Show()
        Catch ex As System.Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.Finalize()
        End Try
    End Sub

    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        ' Setting DialogResult closes the form when it was shown with ShowDialog.
        Me.DialogResult =  DialogResult.Cancel
    End Sub

    Private Sub btn_desktop_Click(sender As Object, e As EventArgs) Handles btn_desktop.Click
        Display_Desktop()

    End Sub

    ''' <summary>
    ''' Fired when a mode button is picked; an item without data is ignored, otherwise the bill
    ''' panel is cleared, time display turned on and receipts loaded for that mode's id.
    ''' </summary>
    Private Sub Usr_functions1_Selected_Group(ByVal e As pos_function_button.Item) Handles Usr_functions1.Selected_Group
        If Not IsNothing(e.Item_Data) Then
            Usr_bill1.Display_Time = True
            Usr_bill1.txt_total_bill.Text = 0
            Usr_bill1.btn_discount.Text = 0
            Usr_bill1.btn_service_charge.Text = 0
            Usr_bill1.dg_bill.DataSource = Nothing
            load_job_order_receipts(e.Item_Data("job_order_mode_id"))
        End If
    End Sub

   
End Class
