' A Windows form that acts on the cash-drawer rows shown in DataGridView1. Each action reads the
' drawer id, branch and day from the selected or current grid row. A row click or the preview
' button asks cls_new_shift_report for report HTML and loads it into WebBrowser1. Other buttons
' send the report to the branch's cashier printer, open that drawer's receipts in another form, or
' move the drawer and its payments to a different day through the shared Connect connection. Two
' functions also build parameterised SQL text for callers to run, one for items sold on a drawer
' and one for subscription meals due on a date.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frm_browse_xreport

    Dim cr As New ReportClass

    ''' <summary>
    ''' Renders the report for the first selected row into the embedded browser without printing. It
    ''' is called from the grid's cell click. Any failure, including no selected row, is shown in a
    ''' message box rather than thrown.
    ''' </summary>
    Sub print_x_report()
        Try
            Dim c As New cls_new_shift_report
            WebBrowser1.AllowNavigation = True

            WebBrowser1.DocumentText = c.GetHTML(DataGridView1.SelectedRows(0).Cells("open_drawer_master_id").Value, DataGridView1.SelectedRows(0).Cells("branch_master_id").Value, DataGridView1.SelectedRows(0).Cells("branch_master_en_name").Value)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub
    Function GET_Sold_Item_Per_Drawer() As String

        ' Each item's specification comes from a single inv_item_master_specifications row picked
        ' with TOP (1), and both specification columns are NULL when the item has none. The joins
        ' link each transaction line to its job order and the order's payments, then to the drawer
        ' the payment was taken on and that drawer's day. Company and branch must match at every
        ' step.
        GET_Sold_Item_Per_Drawer += "SELECT        TOP (100) PERCENT pos_job_order_tran.item_master_en_name, pos_job_order_tran.item_master_ar_name, pos_job_order_tran.barcode_master_id, pos_job_order_tran.barcode, " _
                     & "                          pos_job_order_tran.barcode_name, pos_job_order_tran.qty, pos_job_order_tran.unit_price, pos_job_order_tran.line_discount, pos_job_order_tran.unit_master_id, " _
                     & "                          pos_job_order_tran.job_order_tran_type_id, pos_job_order_tran.job_order_tran_status_id, pos_job_order_tran.net_price, pos_job_order_tran.item_master_id, " _
                     & "                          pos_job_order_tran.job_order_id, pos_job_order_payment.open_drawer_master_id, pos_job_order_tran.job_order_tran_id, pos_shift_master.pos_shift_id, " _
                     & "                             (SELECT        specifications_en_name " _
                     & "                               FROM            inv_specifications_master " _
                     & "                               WHERE        (specifications_id = " _
                     & "                                                             (SELECT        TOP (1) specifications_id " _
                     & "                                                               FROM            inv_item_master_specifications " _
                     & "                                                               WHERE        (item_master_id = pos_job_order_tran.item_master_id)))) AS specifications_en_name, " _
                     & "                             (SELECT        specifications_id " _
                     & "                               FROM            inv_specifications_master AS inv_specifications_master_1 " _
                     & "                               WHERE        (specifications_id = " _
                     & "                                                             (SELECT        TOP (1) specifications_id " _
                     & "                                                               FROM            inv_item_master_specifications AS inv_item_master_specifications_1 " _
                     & "                                                               WHERE        (item_master_id = pos_job_order_tran.item_master_id)))) AS specifications_id " _
                     & "FROM            pos_shift_master INNER JOIN " _
                     & "                         pos_open_drawer_master ON pos_shift_master.pos_shift_id = pos_open_drawer_master.pos_shift_id AND " _
                     & "                          pos_shift_master.company_master_id = pos_open_drawer_master.company_master_id AND pos_shift_master.branch_master_id = pos_open_drawer_master.branch_master_id INNER JOIN " _
                     & "                         pos_job_order_tran INNER JOIN " _
                     & "                         pos_job_order_master ON pos_job_order_tran.job_order_id = pos_job_order_master.job_order_id AND pos_job_order_tran.branch_master_id = pos_job_order_master.branch_master_id AND " _
                     & "                          pos_job_order_tran.company_master_id = pos_job_order_master.company_master_id INNER JOIN " _
                     & "                         pos_job_order_payment ON pos_job_order_master.branch_master_id = pos_job_order_payment.branch_master_id AND " _
                     & "                          pos_job_order_master.company_master_id = pos_job_order_payment.company_master_id AND pos_job_order_master.job_order_id = pos_job_order_payment.job_order_id ON " _
                     & "                          pos_open_drawer_master.open_drawer_master_id = pos_job_order_payment.open_drawer_master_id AND " _
                     & "                          pos_open_drawer_master.branch_master_id = pos_job_order_payment.drawer_branch_master_id AND " _
                     & "                          pos_open_drawer_master.company_master_id = pos_job_order_payment.company_master_id  "

        GET_Sold_Item_Per_Drawer += " WHERE     (pos_shift_master.branch_master_id = @branch_master_id) AND (pos_shift_master.company_master_id = @company_master_id) "

        ' The group list covers every non-subquery column, including job_order_tran_id. As a
        ' result, an order paid in two parts on the same drawer joins each of its lines twice, and
        ' grouping folds those two copies back into one row.
        GET_Sold_Item_Per_Drawer += " GROUP BY pos_job_order_tran.item_master_en_name, pos_job_order_tran.item_master_ar_name, pos_job_order_tran.barcode_master_id, pos_job_order_tran.barcode, " _
                      & "                          pos_job_order_tran.barcode_name, pos_job_order_tran.qty, pos_job_order_tran.unit_price, pos_job_order_tran.line_discount, pos_job_order_tran.unit_master_id, " _
                      & "                          pos_job_order_tran.job_order_tran_type_id, pos_job_order_tran.job_order_tran_status_id, pos_job_order_tran.net_price, pos_job_order_tran.item_master_id, " _
                      & "                          pos_job_order_tran.job_order_id, pos_job_order_payment.open_drawer_master_id, pos_job_order_tran.job_order_tran_id, pos_shift_master.pos_shift_id     "

        ' The drawer filter sits in HAVING on a grouped column, so it acts like a WHERE applied
        ' after grouping. Only lines paid on the requested drawer are kept.
        GET_Sold_Item_Per_Drawer += "HAVING      (pos_job_order_payment.open_drawer_master_id = @open_drawer_master_id)"
        GET_Sold_Item_Per_Drawer += "ORDER BY pos_job_order_tran.job_order_tran_id   "

    End Function


    Private Sub Button1_Click(sender As Object, e As EventArgs)
        If DataGridView1.SelectedRows.Count > 0 Then

            Dim f As New frm_browse_cashier_receipt()
            f.open_drawer_master_id = DataGridView1.SelectedRows(0).Cells("open_drawer_master_id").Value
            f.branch_master_id = DataGridView1.SelectedRows(0).Cells("branch_master_id").Value

            f.Show()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Dim s As New pop_find
        s.Find("select pos_shift_id,pos_shift_date,branch_master_id ", "pos_shift_master", "", "", 0, {"pos_shift_id:Day ID", "pos_shift_date:Day Date"})

        If s.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim sqlstr = "update pos_open_drawer_master set pos_shift_id =@new_pos_shift_id where open_drawer_master_id=@open_drawer_master_id and pos_shift_id=@pos_shift_id and branch_master_id = @branch_master_id;update pos_job_order_payment set pos_shift_id=@new_pos_shift_id where drawer_branch_master_id=@branch_master_id and open_drawer_master_id=@open_drawer_master_id"
            Dim cmd As New SqlCommand(sqlstr, Connect)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                .Add("@open_drawer_master_id", DataGridView1.CurrentRow.Cells("open_drawer_master_id").Value)
                .Add("@company_master_id", CObj(company_master_id))
                .Add("@branch_master_id", DataGridView1.CurrentRow.Cells("branch_master_id").Value)
                .Add("@new_pos_shift_id", s.DataGridRow.Cells("pos_shift_id").Value)
                .Add("@pos_shift_id", DataGridView1.CurrentRow.Cells("pos_shift_id").Value)

            End With
            cmd.ExecuteNonQuery()
        End If
    End Sub

    Private Sub frm_browse_xreport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ReportViewer1.RefreshReport()

    End Sub

    ''' <summary>
    ''' This button only closes the form and saves nothing.
    ''' </summary>
    Private Sub btn_post_Click(sender As Object, e As EventArgs) Handles btn_post.Click
        Close()
    End Sub

    ''' <summary>
    ''' Does nothing when no row is selected. Otherwise it passes the drawer id and branch to a new
    ''' receipt browser before showing it. The browser opens modeless, so each click opens another
    ''' window.
    ''' </summary>
    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        If DataGridView1.SelectedRows.Count > 0 Then
            Dim f As New frm_browse_cashier_receipt()
            f.open_drawer_master_id = DataGridView1.SelectedRows(0).Cells("open_drawer_master_id").Value

            f.branch_master_id = DataGridView1.SelectedRows(0).Cells("branch_master_id").Value
            f.Show()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a day from pos_shift_master and moves the current row's drawer onto it.
    ''' The branch check compares both values as text, so a day from another branch stops the update
    ''' before any SQL runs. CInt throws if the picked day id is not numeric. Nothing here catches
    ''' errors from the update, and Connect must already be open because ExecuteNonQuery does not
    ''' open it.
    ''' </summary>
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        Dim s As New pop_find
        s.Find("select pos_shift_id,pos_shift_date,branch_master_id ", "pos_shift_master", "", "", 0, {"pos_shift_id:Day ID", "pos_shift_date:Day Date"})

        If s.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim new_pos_shift_id = CInt(s.DataGridView1.SelectedRows(0).Cells("pos_shift_id").Value)
            If s.DataGridView1.SelectedRows(0).Cells("branch_master_id").Value.ToString() <> DataGridView1.CurrentRow.Cells("branch_master_id").Value.ToString() Then
                MsgBox("The selected day belongs to another branch.")
                Exit Sub
            End If
            ' The first statement moves the drawer only while it still sits on the day shown in
            ' the grid. The second, run only when the drawer moved, moves that drawer's payments
            ' by drawer id and drawer branch whatever day they are on. Both run as one batch on one call.
            Dim Str As String = "update pos_open_drawer_master set pos_shift_id =@new_pos_shift_id where open_drawer_master_id=@open_drawer_master_id and pos_shift_id=@pos_shift_id and branch_master_id = @branch_master_id;if @@ROWCOUNT > 0 update pos_job_order_payment set pos_shift_id=@new_pos_shift_id where drawer_branch_master_id=@branch_master_id and open_drawer_master_id=@open_drawer_master_id;"

            Dim cmd As New SqlCommand(Str, Connect)
            cmd.CommandType = CommandType.Text
            With cmd.Parameters
                ' All four values are bound as parameters. The old day comes from the grid, which
                ' makes the first statement's day condition fail if the drawer was moved elsewhere
                ' after the grid was loaded. For example, if the grid shows day 12 but the
                ' database now holds day 13, no rows change and the payments are left as they are.
                .AddWithValue("@new_pos_shift_id", new_pos_shift_id)
                .AddWithValue("@open_drawer_master_id", DataGridView1.CurrentRow.Cells("open_drawer_master_id").Value)
                .AddWithValue("@pos_shift_id", DataGridView1.CurrentRow.Cells("pos_shift_id").Value)
                .AddWithValue("@branch_master_id", DataGridView1.CurrentRow.Cells("branch_master_id").Value)
            End With
            cmd.ExecuteNonQuery()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Prints the selected drawer's report straight to the cashier printer configured for the
    ''' branch, with no preview. A missing selection shows a prompt and stops. Any other failure,
    ''' such as no printer parameter row, is caught and its message is shown.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click


        Try
            If DataGridView1.SelectedRows.Count = 0 Then
                MessageBox.Show("Please select a row to proceed.")
                Exit Sub
            End If

            ' The row is held as Object, so its Cells lookups are late-bound. The drawer id,
            ' branch id and branch name cells are converted to String before being passed to
            ' PrintShift in that order.
            Dim selectedRow As Object = DataGridView1.SelectedRows(0)
            Dim cls_new_shift_report As New cls_new_shift_report
            ' The first row of the branch's Cashier_Printer_Name parameter supplies the printer
            ' name, and a NULL value becomes an empty string.
            Dim Printer_Name As String = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0)("value"), "")
            Dim open_drawer_master_id As String = selectedRow.Cells("open_drawer_master_id").Value
            Dim branch_master_id As String = selectedRow.Cells("branch_master_id").Value
            Dim branch_master_en_name As String = selectedRow.Cells("branch_master_en_name").Value

            cls_new_shift_report.PrintShift(Printer_Name, open_drawer_master_id, branch_master_id, branch_master_en_name)

        Catch ex As Exception
            ' Handle any exceptions that may occur
            MessageBox.Show("An error occurred: " & ex.Message)
        End Try
    End Sub


    Private Sub DataGridView1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowEnter


    End Sub

    Public Function Get_Summary_Report() As String

        ' ID is a constant 0 on every row. Because the address and barcode joins are LEFT OUTER, a
        ' line with no address or barcode still appears, with NULLs in those columns. Such rows
        ' sort first by city.
        Get_Summary_Report = "SELECT  (0) ID  " _
                            & ",cust_master.code as cust_code, " _
                            & " cust_subscription_details.doc_ref, cust_subscription_details.day_name, cust_subscription_details.item_code, cust_subscription_details.barcode, " _
                            & "convert(int,cust_subscription_details.qty)as qty,  cust_subscription_details.avg_cost, cust_subscription_details.comment, SC_BAR_CODE.descr, " _
                            & "SC_BAR_CODE.calories, SC_BAR_CODE.fat, SC_BAR_CODE.carbs,  SC_BAR_CODE.protein, SC_GROUPS.NAME AS category, " _
                            & "( CASE" & vbNewLine _
                            & "    WHEN cust_subscription_details.comment is null THEN SC_MAST.NAME" & vbNewLine _
                            & "    WHEN cust_subscription_details.comment is not null THEN SC_MAST.NAME + CHAR(13) + CHAR(10) + cust_subscription_details.comment" & vbNewLine _
                            & "    ELSE ''" & vbNewLine _
                            & "END ) AS item_name, cust_subscription_master.package_name, cust_address_master.address_code, " _
                            & " cust_address_master.address_name, cust_address_master.city, cust_address_master.block, cust_address_master.road, cust_address_master.building, cust_address_master.flat, " _
                            & " cust_address_master.floor, cust_address_master.note, cust_address_master.google_map_address, cust_master.NAME as CUST_NAME, cust_master.birthday, cust_master.gender,cust_master.birth_date, cust_master.body_weight, cust_master.physical_activity, cust_master.chronic_dis, cust_master.body_lenght,cust_master.MOBILE, dbo.cust_master.TEL " _
                            & " ,(isnull(cust_address_master.address_name,'') + ' City:' + isnull(cust_address_master.city,'') + ' Block:' + isnull(cust_address_master.block,'') + ' Road:' + isnull(cust_address_master.road,'') + ' Building' + isnull(cust_address_master.building,'') + ' Flat:' + isnull(cust_address_master.flat,'') + ' Floor:' + isnull(cust_address_master.floor,'') + ' Note:' + isnull(cust_address_master.note,'')) as Full_Address " _
                            & " FROM cust_subscription_details INNER JOIN " _
                            & " SC_MAST ON cust_subscription_details.item_code = SC_MAST.code INNER JOIN " _
                            & " cust_subscription_master ON cust_subscription_details.doc_ref = cust_subscription_master.doc_ref INNER JOIN " _
                            & " cust_master ON cust_subscription_master.cust_ref = cust_master.CODE INNER JOIN " _
                            & " SC_GROUPS ON SC_MAST.GROUP_A = SC_GROUPS.CODE LEFT OUTER JOIN " _
                            & " cust_address_master ON cust_subscription_master.address_code = cust_address_master.address_code LEFT OUTER JOIN " _
                            & " SC_BAR_CODE ON cust_subscription_details.item_code = SC_BAR_CODE.item_code AND cust_subscription_details.barcode = SC_BAR_CODE.Bar_code " _
                            & " where convert(datetime,@sub_date) between cust_subscription_master.from_date and cust_subscription_master.to_date " & vbNewLine _
                            & "						 and day_name=( ( DATENAME(weekday,convert(datetime,@sub_date)))) " _
                            & " and (isnull(cust_subscription_master.doc_status,'P')<>'D') " _
                            & "  and cust_subscription_details.doc_ref not in (select doc_ref from cust_subscription_freez where convert(datetime,@sub_date) between cust_subscription_freez.fromdate and cust_subscription_freez.todate) " _
                            & " order by cust_address_master.city "
    End Function

    ''' <summary>
    ''' Uses the same report as a row click, but this path also opens the browser's print preview.
    ''' </summary>
    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            Dim c As New cls_new_shift_report
            WebBrowser1.AllowNavigation = True
            ' The report HTML is rebuilt from the selected drawer each time, then opened in the
            ' browser's print preview. Any exception, including no selected row, is caught here
            ' and shown in a message box.
            WebBrowser1.DocumentText = c.GetHTML(DataGridView1.SelectedRows(0).Cells("open_drawer_master_id").Value, DataGridView1.SelectedRows(0).Cells("branch_master_id").Value, DataGridView1.SelectedRows(0).Cells("branch_master_en_name").Value)
            WebBrowser1.ShowPrintPreviewDialog()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the passed DataSet unchanged. Display_form is not read.
    ''' </summary>
    Function Print_Packaing_Report(ByVal e As DataSet, ByVal Display_form As Boolean) As DataSet
        Return e
    End Function
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Clicking any cell rebuilds the report for the selected row. This is skipped while the
    ''' current row has uncommitted edits, and print_x_report handles its own errors, so the outer
    ''' catch receives nothing from it.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try

            If Not DataGridView1.IsCurrentRowDirty Then
                print_x_report()
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
