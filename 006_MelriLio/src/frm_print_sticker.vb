' Lists recent job orders for an order mode picked from a row of buttons, shows the selected
' order's bill and delivery address, and prints stickers for it. Load fills the mode buttons.
' Picking a mode runs find_pos_job_order, which gets a query from Get_Find_Sql based on the mode
' row's assign_to value, binds dg_orders and shows only the columns that case needs. Each grid
' selection change calls get_order_details, which loads the bill into Usr_bill1 and copies its
' first delivery row into the address boxes. Both print buttons hand a copy of Usr_bill1.dst_bill
' to Print_ticket, and is_Showen keeps detail loading off until the Shown handler has run.
Imports System.Runtime.InteropServices
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Public Class frm_print_sticker
    ''' <summary>
    ''' Set True at the start of find_pos_job_order and back to False once the grid columns are
    ''' arranged; it is cleared earlier when the query returns exactly one row.
    ''' </summary>
    Public Property loading_orders As Boolean
    ''' <summary>
    ''' Set only by the Shown handler; get_order_details loads nothing while it is False, so
    ''' selection events raised before the form is shown don't load a bill.
    ''' </summary>
    Public Property is_Showen As Boolean
    ''' <summary>
    ''' Every read first empties the SqlClient connection pools, then returns the shared field cn,
    ''' replacing it through conn.Get_Connection whenever it is not Open. Callers therefore share
    ''' one connection object rather than getting a new one each time. The setter swaps the field
    ''' directly.
    ''' </summary>
    Public Property Connect() As SqlClient.SqlConnection
        Get
            ' ClearAllPools closes idle pooled connections for the whole process, not just this
            ' form's, on every read of the property.
            SqlClient.SqlConnection.ClearAllPools()
            ' In the designer no database is touched and callers get Nothing.
            If Me.DesignMode = True Then
                Return Nothing
            Else
                ' Because cn starts as a fresh, never-opened connection, the first read always
                ' fetches a new one; a Closed or Broken connection is replaced the same way.
                If cn.State <> ConnectionState.Open Then
                    cn = conn.Get_Connection()
                End If
                Return cn
            End If
        End Get
        Set(ByVal value As SqlClient.SqlConnection)
            cn = value
        End Set
    End Property
    ''' <summary>
    ''' Created empty so cn.State can be read (as Closed) on the first access instead of failing on
    ''' Nothing.
    ''' </summary>
    Dim cn As New SqlClient.SqlConnection
    ''' <summary>
    ''' Binds the order-mode list to the function-button strip, choosing the Arabic or English name
    ''' column from default_language_master_id. Any error is shown in a message box and the strip
    ''' stays as it was.
    ''' </summary>
    Sub fill_mode_list()
        Dim column_name As String
        Try

            If default_language_master_id = language_master.Arabic Then
                column_name = "job_order_mode_ar_name"
            Else
                column_name = "job_order_mode_en_name"
            End If

            ' The buttons are laid out as one row of ten columns.
            Usr_functions1.pos_function_button1.Column_Count = 10
            Usr_functions1.pos_function_button1.Row_Count = 1
            ' In OrderMode browsing, the data row behind a pressed button comes back as
            ' e.Item_Data in Selected_Group, where job_order_mode_id and assign_to are read from
            ' it.
            Usr_functions1.pos_function_button1.Set_DataSource(dst_job_order_mode_list, column_name, Usr_functions1.pos_function_button1.BackColor, pos_function_button.Browsmode.OrderMode)
        Catch ex As Exception
            MsgBox(ex)
        End Try


    End Sub
    Function Get_Find_Sql(ByVal dr As DataRow) As String
        ' assign_to is converted to Integer here, so a null value throws before any query is
        ' built.
        Dim current_status As Integer = dr("assign_to")
        Dim sql As String
        ' The counter text is converted implicitly, so "20" yields top(20) and non-numeric text
        ' throws; the exception reaches the Try in find_pos_job_order and appears as a message
        ' box.
        Dim count As Integer = btn_counter.Text
        Select Case current_status
            Case 0


                sql = "SELECT   top(" & count & ")   pos_job_order_master.job_order_id,pos_job_order_master.job_order_amt,pos_job_order_master.job_order_alias, pos_job_order_master.job_order_ref, pos_job_order_master.stamp, pos_job_order_master.pos_job_order_type_id,                        hr_employee_master.emp_name,pos_job_order_master.branch_master_id  FROM         pos_job_order_master LEFT OUTER JOIN                       hr_employee_master ON pos_job_order_master.emp_waiter_id = hr_employee_master.emp_id WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND  (pos_job_order_master.pos_job_order_type_id = 1)  ORDER BY pos_job_order_master.stamp DESC ;"
            Case 1
                ' The driver comes from a nested left join of employees to delivery assignments,
                ' so unassigned orders still appear with a null driver_name. The inner joins on
                ' order taker and mode drop orders lacking either.
                sql = "SELECT   top(" & count & ")  pos_job_order_master.job_order_ref, pos_job_order_master.job_order_alias, pos_job_order_master.job_order_id, sl_customer_master.customer_name_en, pos_job_order_status_master.job_order_status_name, hr_employee_master_1.emp_name, pos_job_order_master.job_order_service_charge, sys_address_master.block, sys_address_master.road, sys_address_master.building, sys_address_master.flat, sys_address_master.fax,                      sys_address_master.mobile, sys_address_master.phone, sys_address_master.email, sys_area_master.area_en_name, sys_area_master.area_ar_name,                          pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_mode_list.job_order_mode_ar_name, pos_job_order_master.job_order_discount,                          pos_job_order_master.pos_job_order_type_id, pos_job_order_master.branch_master_id, hr_employee_master.emp_name AS driver_name,pos_job_order_master.job_order_amt,pos_job_order_master.stamp FROM            pos_job_order_master INNER JOIN                         hr_employee_master AS hr_employee_master_1 ON pos_job_order_master.emp_id = hr_employee_master_1.emp_id INNER JOIN                         pos_job_order_mode_list ON pos_job_order_master.job_order_mode_id = pos_job_order_mode_list.job_order_mode_id LEFT OUTER JOIN                         hr_employee_master INNER JOIN                         pos_delivery_master_orders ON hr_employee_master.emp_id = pos_delivery_master_orders.emp_id ON                          pos_job_order_master.job_order_id = pos_delivery_master_orders.job_order_id AND                          pos_job_order_master.branch_master_id = pos_delivery_master_orders.branch_master_id LEFT OUTER JOIN                         pos_job_order_status_master ON pos_job_order_master.job_order_status_id = pos_job_order_status_master.job_order_status_id LEFT OUTER JOIN                         sl_customer_master ON pos_job_order_master.customer_id = sl_customer_master.customer_id LEFT OUTER JOIN                         sys_area_master RIGHT OUTER JOIN                         sys_address_master ON sys_area_master.area_id = sys_address_master.area_id ON pos_job_order_master.address_id = sys_address_master.address_id WHERE        (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND  (pos_job_order_master.pos_job_order_type_id = 1) ORDER BY pos_job_order_master.stamp DESC ;"
            ' Unlike case 1 this shape returns no driver_name, and find_pos_job_order lays out 6
            ' and 7 through its Case Else branch.
            Case 6, 7
                ' delivery
                sql = "SELECT  top(" & count & ")    pos_job_order_master.job_order_alias, pos_job_order_master.job_order_id, pos_job_order_master.job_order_amt, sl_customer_master.customer_name_en,                        pos_job_order_status_master.job_order_status_name, pos_job_order_master.job_order_ref, hr_employee_master.emp_name, pos_job_order_master.job_order_service_charge,                        pos_job_order_master.stamp, sys_address_master.block, sys_address_master.road, sys_address_master.building, sys_address_master.flat, sys_address_master.fax,                        sys_address_master.mobile, sys_address_master.phone, sys_address_master.email, sys_area_master.area_en_name, sys_area_master.area_ar_name,                        pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_mode_list.job_order_mode_ar_name, pos_job_order_master.job_order_discount,                        pos_job_order_master.pos_job_order_type_id,pos_job_order_master.branch_master_id  FROM         sl_customer_master RIGHT OUTER JOIN                       pos_job_order_master INNER JOIN                       hr_employee_master ON pos_job_order_master.emp_id = hr_employee_master.emp_id INNER JOIN                       pos_job_order_mode_list ON pos_job_order_master.job_order_mode_id = pos_job_order_mode_list.job_order_mode_id LEFT OUTER JOIN                       pos_job_order_status_master ON pos_job_order_master.job_order_status_id = pos_job_order_status_master.job_order_status_id ON                        sl_customer_master.customer_id = pos_job_order_master.customer_id LEFT OUTER JOIN                       sys_area_master INNER JOIN                        sys_address_master ON sys_area_master.area_id = sys_address_master.area_id ON pos_job_order_master.address_id = sys_address_master.address_id WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND    (pos_job_order_master.pos_job_order_type_id = 1)  ORDER BY pos_job_order_master.stamp DESC ;"
            Case 3
                ' Time is returned as an empty placeholder that Update_Table_Timing fills in after
                ' binding. The inner joins through the booking tables mean only orders that have a
                ' table booking are listed.
                sql = "SELECT  top(" & count & ")  pos_job_order_master.stamp,  pos_job_order_master.job_order_id, pos_job_order_master.job_order_amt, pos_job_order_master.job_order_alias, pos_job_order_master.job_order_ref,      '' as [Time]           , pos_job_order_master.pos_job_order_type_id, sys_section_component_master.section_component_en_caption,                        pos_job_order_master.branch_master_id, sys_company_diagram.company_diagram_en_name as [Section] FROM         pos_job_order_master INNER JOIN                       pos_job_order_book ON pos_job_order_master.job_order_id = pos_job_order_book.job_order_id AND                        pos_job_order_master.branch_master_id = pos_job_order_book.branch_master_id AND                        pos_job_order_master.company_master_id = pos_job_order_book.company_master_id INNER JOIN                       pos_book_master ON pos_job_order_book.book_master_id = pos_book_master.book_master_id INNER JOIN                       sys_section_component_master ON pos_book_master.section_component_id = sys_section_component_master.section_component_id INNER JOIN                       sys_company_diagram ON sys_section_component_master.company_diagram_id = sys_company_diagram.company_diagram_id      " & vbCrLf & " WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND  (pos_job_order_master.pos_job_order_type_id = 1)                        ORDER BY pos_job_order_master.stamp DESC ;"
            Case 4
                ' The inner join on the car list excludes orders with no car number recorded.
                sql = "SELECT   top(" & count & ")   pos_job_order_master.job_order_id,pos_job_order_master.job_order_amt,pos_job_order_master.job_order_alias, pos_job_order_master.job_order_ref, pos_job_order_master.stamp, pos_job_order_master.pos_job_order_type_id,                        pos_job_order_car_no_list.car_no, hr_employee_master.emp_name,pos_job_order_master.branch_master_id  FROM         pos_job_order_master INNER JOIN                       pos_job_order_car_no_list ON pos_job_order_master.job_order_id = pos_job_order_car_no_list.job_order_id AND                        pos_job_order_master.branch_master_id = pos_job_order_car_no_list.branch_master_id AND                        pos_job_order_master.company_master_id = pos_job_order_car_no_list.company_master_id LEFT OUTER JOIN                       hr_employee_master ON pos_job_order_master.emp_waiter_id = hr_employee_master.emp_id WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND  (pos_job_order_master.pos_job_order_type_id = 1)                         ORDER BY pos_job_order_master.stamp DESC ;"
            Case Else
                sql = "SELECT   top(" & count & ")    pos_job_order_master.job_order_id,pos_job_order_master.job_order_amt,pos_job_order_master.job_order_alias, pos_job_order_master.job_order_ref, pos_job_order_master.stamp, pos_job_order_master.pos_job_order_type_id,                        hr_employee_master.emp_name,pos_job_order_master.branch_master_id  FROM         pos_job_order_master LEFT OUTER JOIN                       hr_employee_master ON pos_job_order_master.emp_waiter_id = hr_employee_master.emp_id WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND  (pos_job_order_master.pos_job_order_type_id = 1)  ORDER BY pos_job_order_master.stamp DESC ;"
        End Select

        Return sql
    End Function
    ''' <summary>
    ''' Clears the bill panel, runs the query for the chosen mode, binds the result to dg_orders,
    ''' and reveals the columns for that assign_to case. Errors from the query or column setup are
    ''' reported in a message box.
    ''' </summary>
    Sub find_pos_job_order(ByVal job_order_mode_id As Integer, ByVal dr As DataRow)
        Try

            loading_orders = True
            ' The previous order's bill and totals are cleared before the query so nothing stale
            ' remains if the new search fails.
            Me.Usr_bill1.dst_bill = Nothing

            Me.Usr_bill1.dg_bill.DataSource = Nothing
            Me.Usr_bill1.txt_total_bill.Text = 0
            Me.Usr_bill1.btn_discount.Text = 0
            Me.Usr_bill1.btn_service_charge.Text = 0

            Dim cmd As New SqlClient.SqlCommand(Get_Find_Sql(dr), Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@job_order_mode_id", job_order_mode_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)


            Dim dst As DataSet = New DataSet()
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' Fill leaves the connection in the state it found it, so the open connection from
            ' Connect stays open for the next call.
            da.Fill(dst, "find_pos_job_order")

            cmd.Dispose() : cmd = Nothing


            If Not IsNothing(dst) Then
                If dst.Tables.Count > 0 Then
                    If dst.Tables(0).Rows.Count = 1 Then
                        loading_orders = False
                    End If
                End If
            End If
            ' Binding can raise SelectionChanged, which loads details for the first row through
            ' get_order_details.
            dg_orders.DataSource = dst
            dg_orders.DataMember = "find_pos_job_order"


            ' Every column is hidden first, then each case reveals its own. A case that names a
            ' column its query does not return gets Nothing back and throws, which the Catch
            ' reports.
            For Each c As DataGridViewColumn In dg_orders.Columns
                c.Visible = False
            Next
            grp_customer.Visible = False
            ' Mirrors the switch in Get_Find_Sql, except that 0, 6 and 7 fall into Case Else here.
            Select Case dr("assign_to")
                Case 1
                    ' deivery

                    dg_orders.Columns("job_order_ref").Visible = True
                    dg_orders.Columns("job_order_ref").DisplayIndex = 0
                    dg_orders.Columns("building").Visible = True
                    dg_orders.Columns("building").DisplayIndex = 1
                    dg_orders.Columns("customer_name_en").Visible = True
                    dg_orders.Columns("customer_name_en").DisplayIndex = 2
                    dg_orders.Columns("driver_name").Visible = True
                    dg_orders.Columns("driver_name").DisplayIndex = 3
                    dg_orders.Columns("job_order_amt").Visible = True
                    dg_orders.Columns("job_order_amt").DisplayIndex = 4


                    dg_orders.Columns("stamp").Visible = True
                    dg_orders.Columns("stamp").HeaderText = "Order Time"
                    dg_orders.Columns("stamp").DisplayIndex = 5
                    ' The address group is shown only for assign_to 1; the Shown handler and
                    ' get_order_details clear its text boxes.
                    grp_customer.Visible = True

                Case 3
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("section_component_en_caption").Visible = True
                    dg_orders.Columns("section_component_en_caption").HeaderText = "Table"

                    dg_orders.Columns("Section").Visible = True
                    dg_orders.Columns("job_order_alias").Visible = True
                    dg_orders.Columns("Time").Visible = True
                    ' Runs after binding because it writes into the Time column the case 3 query
                    ' created.
                    Update_Table_Timing()
                Case 4
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("job_order_ref").Visible = True
                    dg_orders.Columns("car_no").Visible = True
                    dg_orders.Columns("car_no").HeaderText = "Car No."

                    dg_orders.Columns("emp_name").Visible = True
                    dg_orders.Columns("emp_name").HeaderText = "Waiter"
                    dg_orders.Columns("stamp").Visible = True
                    dg_orders.Columns("stamp").HeaderText = "Order Time"
                Case Else
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("job_order_ref").Visible = True
                    dg_orders.Columns("stamp").Visible = True
                    dg_orders.Columns("stamp").HeaderText = "Order Time"
                    dg_orders.Columns("job_order_alias").Visible = True
            End Select
            loading_orders = False
            dst.Dispose() : dst = Nothing
        Catch ex As Exception
            MsgBox(ex)
        End Try

    End Sub
    Private WithEvents btn As Button
    ''' <summary>
    ''' Needs both stamp and Time columns, so it applies only to grids filled by the case 3 query.
    ''' DateDiff counts minute boundaries crossed, not full elapsed minutes.
    ''' </summary>
    Sub Update_Table_Timing()
        Dim ts As TimeSpan

        For Each r As DataGridViewRow In dg_orders.Rows
            ' Whole minutes since the order stamp; 135 minutes shows as "2:15", 65 as "1:05",
            ' and 1500 minutes as "25:00" because whole days count into the hours.
            ts = TimeSpan.FromMinutes(CInt(DateDiff(DateInterval.Minute, r.Cells("stamp").Value, Now)))
            ' Fix truncates the hours rather than rounding, so 119 minutes (1.98 hours) shows as
            ' "1:59", not "2:59".
            r.Cells("Time").Value = CLng(Fix(ts.TotalHours)) & ":" & ts.Minutes.ToString("00")
        Next
    End Sub
    ''' <summary>
    ''' The mode buttons are filled once when the form loads.
    ''' </summary>
    Private Sub frm_print_sticker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        fill_mode_list()
    End Sub

    ''' <summary>
    ''' Resets the address boxes, grid and bill panel each time the form is shown, then sets
    ''' is_Showen so that later selections load details.
    ''' </summary>
    Private Sub frm_print_sticker_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txt_block.Text = vbNullString
        txt_building.Text = vbNullString
        txt_city.Text = vbNullString
        txt_flat.Text = vbNullString
        txt_mobile.Text = vbNullString
        txt_name.Text = vbNullString
        txt_phone.Text = vbNullString
        txt_road.Text = vbNullString
        txt_branch.Text = vbNullString

        dg_orders.DataSource = vbNullString


        Usr_bill1.Clear_New()

        is_Showen = True
    End Sub

    ''' <summary>
    ''' A button with no data row is ignored. Display_Time is set before the search so the bill
    ''' panel is ready when selection fills it.
    ''' </summary>
    Private Sub Usr_functions1_Selected_Group(e As pos_function_button.Item) Handles Usr_functions1.Selected_Group
        If Not IsNothing(e.Item_Data) Then
            Usr_bill1.Display_Time = True
            find_pos_job_order(e.Item_Data("job_order_mode_id"), e.Item_Data)

        End If

    End Sub


    ''' <summary>
    ''' Prints a copy of the loaded bill without changing any stickered flags. The selection check
    ''' only requires a row to be selected; the data comes from Usr_bill1.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If dg_orders.SelectedRows.Count > 0 Then
            Dim p As New Print_ticket(Usr_bill1.dst_bill.Copy, "Bill Copy")

            p.Print_Sticker()
            p = Nothing
            GC.Collect()
        End If
    End Sub


    ''' <summary>
    ''' Clears the address boxes, then, once the form has been shown, loads the selected order's
    ''' bill by job_order_id and branch and copies the first delivery row into the boxes. A bill
    ''' with no delivery rows leaves them empty.
    ''' </summary>
    Sub get_order_details()
        txt_block.Text = vbNullString
        txt_building.Text = vbNullString
        txt_city.Text = vbNullString
        txt_flat.Text = vbNullString
        txt_mobile.Text = vbNullString
        txt_name.Text = vbNullString
        txt_phone.Text = vbNullString
        txt_road.Text = vbNullString
        txt_branch.Text = vbNullString

        If is_Showen = True Then

            ' Reads SelectedRows(0), so callers must ensure a row is selected; the
            ' SelectionChanged handler checks this.
            Usr_bill1.job_order_id = dg_orders.SelectedRows(0).Cells("job_order_id").Value
            Usr_bill1.load_new(, dg_orders.SelectedRows(0).Cells("branch_master_id").Value)
            If Not IsNothing(Usr_bill1.dst_bill) Then
                ' Expects load_new to have produced a table named "delivery" in the bill dataset.
                If Usr_bill1.dst_bill.Tables("delivery").Rows.Count > 0 Then
                    Dim dr As DataRow
                    dr = Usr_bill1.dst_bill.Tables("delivery").Rows(0)

                    txt_block.Text = IsNull(dr("block"), "")
                    txt_building.Text = IsNull(dr("building"), "")
                    txt_city.Text = IsNull(dr("city_en_name"), "")
                    txt_flat.Text = IsNull(dr("flat"), "")
                    txt_mobile.Text = IsNull(dr("mobile"), "")
                    txt_name.Text = IsNull(dr("customer_name_en"), "")
                    txt_phone.Text = IsNull(dr("phone"), "")
                    txt_road.Text = IsNull(dr("road"), "")
                    txt_branch.Text = IsNull(dr("branch_master_en_name"), "")

                    Usr_bill1.dst_bill.Dispose()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' With no row selected the bill panel is cleared instead of loaded.
    ''' </summary>
    Private Sub dg_orders_SelectionChanged(sender As Object, e As EventArgs) Handles dg_orders.SelectionChanged
        If dg_orders.SelectedRows.Count > 0 Then
            get_order_details()
        Else
            Usr_bill1.ClearValues()
        End If
    End Sub

    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub btn_desktop_Click(sender As Object, e As EventArgs) Handles btn_desktop.Click
        Display_Desktop()
    End Sub

    Private Sub dg_orders_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_orders.CellContentClick

    End Sub

    ''' <summary>
    ''' Prints stickers for every item on the loaded bill. Each tran row's stickered flag is set to
    ''' 0 and accepted before the copy is made, so the printed copy carries 0 on all of them;
    ''' afterwards the live rows are set to 1.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If dg_orders.SelectedRows.Count > 0 Then
            For Each dr As DataRow In Usr_bill1.dst_bill.Tables("tran").Rows
                dr("stickered") = 0
            Next
            Usr_bill1.dst_bill.Tables("tran").AcceptChanges()
            ' The copy is taken between the two flag passes, so the later change to 1 does not
            ' reach the printed data.
            Dim p As New Print_ticket(Usr_bill1.dst_bill.Copy, "Bill Copy")
            p.Print_Sticker()
            p = Nothing
            ' These changes to 1 are not accepted, so they remain as pending modifications on the
            ' live tran table.
            For Each dr As DataRow In Usr_bill1.dst_bill.Tables("tran").Rows
                dr("stickered") = 1
            Next
            GC.Collect()
        End If
    End Sub
End Class
