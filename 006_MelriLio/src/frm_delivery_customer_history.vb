' Shows one customer's past job orders and the bill and address of the order picked in the grid.
' find_pos_job_order loads the orders, newest first, into dg_orders and chooses which columns show
' from the assign_to value of the newest order. Changing the grid selection, by click or by the
' four navigation buttons, loads that order's bill into Usr_bill1 and rebinds the address text
' boxes to its "delivery" table. Button1 closes the form with import set to True, but only while a
' row is selected, and btn_order_status opens frm_order_status for the selected order with the
' address values copied into it.
Imports System.Data.SqlClient

Public Class frm_delivery_customer_history
    ''' <summary>
    ''' Starts False and is set True only by Button1 just before the form closes; Button5 and any
    ''' other close leave it as it is.
    ''' </summary>
    Public import As Boolean = False
    Public dst_customer As DataSet
    ''' <summary>
    ''' Fills dg_orders with every job order of the given customer, then shows only the columns that
    ''' suit the newest order's assign_to value. Any error is caught and passed to mymodule.MsgBox,
    ''' so a failed query leaves the grid as it was.
    ''' </summary>
    Sub find_pos_job_order(ByVal customer_id As String)

        Try

            ' Drops the bill of the previously selected order before the grid is rebound, so no
            ' stale bill stays loaded for the rebuilt list.
            Usr_bill1.dst_bill = Nothing

            ' The right outer join keeps orders that have no matching customer row, and the left
            ' joins keep orders with no status or no address. Each subquery matches on both
            ' job_order_id and branch_master_id and takes TOP 1, giving one table caption and one
            ' car number per order, or null when there is none. Sorting by stamp descending puts
            ' the newest order in row 0.
            Dim cmd As New SqlCommand("SELECT  pos_job_order_mode_list .assign_to ,   dbo.pos_job_order_master.job_order_id, dbo.pos_job_order_master.job_order_amt, dbo.sl_customer_master.customer_name_en, dbo.pos_job_order_status_master.job_order_status_name, dbo.pos_job_order_master.job_order_ref, dbo.hr_employee_master.emp_name, dbo.pos_job_order_master.job_order_service_charge, " &
                                      " dbo.pos_job_order_master.stamp , dbo.sys_address_master.block, dbo.sys_address_master.road, dbo.sys_address_master.building, dbo.sys_address_master.flat, dbo.sys_address_master.fax, dbo.sys_address_master.mobile, dbo.sys_address_master.phone, dbo.sys_address_master.email, dbo.sys_area_master.area_en_name, dbo.sys_area_master.area_ar_name, " &
                                      " dbo.pos_job_order_mode_list.job_order_mode_en_name, dbo.pos_job_order_mode_list.job_order_mode_ar_name, dbo.pos_job_order_master.job_order_discount, dbo.pos_job_order_master.pos_job_order_type_id,pos_job_order_master.branch_master_id, " &
                                      " (SELECT TOP 1 dbo.sys_section_component_master.section_component_en_caption FROM dbo.pos_job_order_book INNER JOIN dbo.pos_book_master ON dbo.pos_job_order_book.book_master_id = dbo.pos_book_master.book_master_id INNER JOIN dbo.sys_section_component_master ON dbo.pos_book_master.section_component_id = dbo.sys_section_component_master.section_component_id WHERE dbo.pos_job_order_book.job_order_id = dbo.pos_job_order_master.job_order_id AND dbo.pos_job_order_book.branch_master_id = dbo.pos_job_order_master.branch_master_id) AS section_component_en_caption, " &
                                      " (SELECT TOP 1 dbo.pos_job_order_car_no_list.car_no FROM dbo.pos_job_order_car_no_list WHERE dbo.pos_job_order_car_no_list.job_order_id = dbo.pos_job_order_master.job_order_id AND dbo.pos_job_order_car_no_list.branch_master_id = dbo.pos_job_order_master.branch_master_id) AS car_no " &
                                      " FROM    dbo.sl_customer_master RIGHT OUTER JOIN  dbo.pos_job_order_master INNER JOIN  dbo.hr_employee_master ON dbo.pos_job_order_master.emp_id = dbo.hr_employee_master.emp_id INNER JOIN   dbo.pos_job_order_mode_list ON dbo.pos_job_order_master.job_order_mode_id = dbo.pos_job_order_mode_list.job_order_mode_id LEFT OUTER JOIN dbo.pos_job_order_status_master ON dbo.pos_job_order_master.job_order_status_id = dbo.pos_job_order_status_master.job_order_status_id ON dbo.sl_customer_master.customer_id = dbo.pos_job_order_master.customer_id LEFT OUTER JOIN    dbo.sys_area_master INNER JOIN " &
                                      " dbo.sys_address_master ON dbo.sys_area_master.area_id = dbo.sys_address_master.area_id ON dbo.pos_job_order_master.address_id = dbo.sys_address_master.address_id " &
                                      " where pos_job_order_master.customer_id=@customer_id " &
                                      " order by pos_job_order_master.stamp desc", Connect)
            cmd.CommandType = CommandType.Text
            ' The customer id is sent as a query parameter rather than built into the SQL text.
            cmd.Parameters.Add("@customer_id", customer_id)
            Dim dst As New DataSet
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "find_pos_job_order")
            dg_orders.DataSource = dst
            dg_orders.DataMember = "find_pos_job_order"

            ' Every column is hidden first, so each branch below only has to switch on the columns
            ' for its mode.
            For Each column As DataGridViewColumn In dg_orders.Columns
                column.Visible = False
            Next

            ' The customer group stays hidden unless the newest order has assign_to 1.
            grp_customer.Visible = False

            If dst.Tables.Count > 0 AndAlso dst.Tables(0).Rows.Count > 0 Then
                ' Only the first row sets the layout. If the newest order has assign_to 4, then
                ' job_order_id, job_order_ref, car_no, emp_name and stamp show for every row, even
                ' when older rows have other modes.
                Dim assign_to_value As Object = dst.Tables(0).Rows(0).Item("assign_to")

                If assign_to_value = 1 Then
                    'Delivery
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("job_order_ref").Visible = True
                    dg_orders.Columns("customer_name_en").Visible = True
                    dg_orders.Columns("stamp").Visible = True
                    dg_orders.Columns("stamp").HeaderText = "Order Time"
                    grp_customer.Visible = True
                ElseIf assign_to_value = 2 Then
                    'Dinning
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("job_order_ref").Visible = True
                    dg_orders.Columns("section_component_en_caption").Visible = True
                    dg_orders.Columns("section_component_en_caption").HeaderText = "Table"
                    dg_orders.Columns("stamp").Visible = True
                    dg_orders.Columns("stamp").HeaderText = "Order Time"
                ElseIf assign_to_value = 4 Then
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("job_order_ref").Visible = True
                    dg_orders.Columns("car_no").Visible = True
                    dg_orders.Columns("car_no").HeaderText = "Car No."
                    dg_orders.Columns("emp_name").Visible = True
                    dg_orders.Columns("emp_name").HeaderText = "Waiter"
                    dg_orders.Columns("stamp").Visible = True
                    dg_orders.Columns("stamp").HeaderText = "Order Time"
                Else
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("job_order_ref").Visible = True
                    dg_orders.Columns("stamp").Visible = True
                    dg_orders.Columns("stamp").HeaderText = "Order Time"
                End If
            End If

            ' With no orders, the loop above hides every column and the count shows 0.
            lbl_order_count.Text = dg_orders.Rows.Count

        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the bill and address fields each time the selection moves, so the navigation buttons
    ''' refresh them too.
    ''' </summary>
    Private Sub dg_orders_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg_orders.SelectionChanged
        If dg_orders.SelectedRows.Count > 0 Then
            ' The order is identified by the pair of job_order_id and branch_master_id, matching
            ' how the query ties orders to their book and car rows.
            Usr_bill1.job_order_id = dg_orders.SelectedRows(0).Cells("job_order_id").Value
            Usr_bill1.load_new(Nothing, dg_orders.SelectedRows(0).Cells("branch_master_id").Value)

            ' The text boxes bind to this table, so they show the row that the bill control's
            ' dst_bill holds for the order just loaded.
            Dim dt As DataTable = Usr_bill1.dst_bill.Tables("delivery")

            ' Old bindings are removed first because WinForms throws when a second binding is
            ' added to the same Text property.
            txt_block.DataBindings.Clear()
            txt_building.DataBindings.Clear()
            txt_city.DataBindings.Clear()
            txt_flat.DataBindings.Clear()
            txt_mobile.DataBindings.Clear()
            txt_name.DataBindings.Clear()
            txt_phone.DataBindings.Clear()
            txt_road.DataBindings.Clear()

            txt_block.DataBindings.Add("Text", dt, "block")
            txt_building.DataBindings.Add("Text", dt, "building")
            txt_city.DataBindings.Add("Text", dt, "city_en_name")
            txt_flat.DataBindings.Add("Text", dt, "flat")
            txt_mobile.DataBindings.Add("Text", dt, "mobile")
            txt_name.DataBindings.Add("Text", dt, "customer_name_en")
            txt_phone.DataBindings.Add("Text", dt, "phone")
            txt_road.DataBindings.Add("Text", dt, "road")

        Else
            ' With nothing selected, the bill is cleared, but the text boxes keep their last
            ' bindings.
            Usr_bill1.dst_bill = Nothing
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        '//top-first
        On Error Resume Next

        If dg_orders.Rows.Count > 0 Then
            dg_orders.Rows(0).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = 0
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        '//down-last
        On Error Resume Next

        If dg_orders.Rows.Count > 0 Then
            dg_orders.Rows(dg_orders.Rows.Count - 1).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = dg_orders.Rows.Count - 1
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        '//up-previous
        On Error Resume Next

        If dg_orders.Rows.Count > 0 Then
            Dim i As Integer
            If dg_orders.SelectedRows.Count > 0 Then
                i = dg_orders.SelectedRows(0).Index
            Else
                ' With no selection, i = 1 makes the step below land on row 0. When row 0 is
                ' already selected, i - 1 = -1 raises an error, which On Error Resume Next skips,
                ' so the selection stays on the first row.
                i = 1
                dg_orders.Rows(0).Selected = True
            End If
            dg_orders.Rows(i - 1).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = i - 1
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        '//down-next
        On Error Resume Next

        If dg_orders.Rows.Count > 0 Then
            Dim i As Integer
            If dg_orders.SelectedRows.Count > 0 Then
                i = dg_orders.SelectedRows(0).Index
            Else
                dg_orders.Rows(0).Selected = True
                ' With no selection, i = -1 makes the step below land on row 0. On the last row, i
                ' + 1 equals Rows.Count, and that out-of-range error is skipped, so the selection
                ' stays put.
                i = -1
            End If
            dg_orders.Rows(i + 1).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = i + 1
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' import is set only when there are rows and one of them is selected; otherwise the click
        ' does nothing.
        If dg_orders.Rows.Count > 0 Then
            If dg_orders.SelectedRows.Count > 0 Then
                import = True
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btn_order_status_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_order_status.Click
        If dg_orders.SelectedRows.Count > 0 Then
            ' Both cell values are converted to Integer. The order id fills both job_order_id and
            ' the txt_order_id display on the new form.
            Dim ref As Integer = dg_orders.SelectedRows(0).Cells("job_order_id").Value
            Dim branch_id As Integer = dg_orders.SelectedRows(0).Cells("branch_master_id").Value
            Dim frm As New frm_order_status
            frm.job_order_id = ref
            frm.branch_master_id = branch_id
            frm.txt_order_id.Text = ref
            ' The address is copied as the current text of this form's boxes, so the new form
            ' shows what was bound for the selected order when it opened.
            frm.txt_block.Text = txt_block.Text
            frm.txt_building.Text = txt_building.Text
            frm.txt_city.Text = txt_city.Text
            frm.txt_flat.Text = txt_flat.Text
            frm.txt_mobile.Text = txt_mobile.Text
            frm.txt_name.Text = txt_name.Text
            frm.txt_phone.Text = txt_phone.Text
            frm.txt_road.Text = txt_road.Text
            frm.txt_branch.Text = txt_branch.Text
            ' Opened with Show, so this form stays usable while the status form is open.
            frm.Show()
        End If
    End Sub
End Class
