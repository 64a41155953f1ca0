''' <summary>
''' Lets a point-of-sale user browse unpaid orders of one order mode, inspect one, and pass it on to
''' the modify, split, multi-payment, reprint, mail or status screens. Load fills the mode button
''' strip. Picking a mode stores its data row in btn_counter.Tag, puts its assign_to value in
''' job_order_mode_id, and calls find_pos_job_order, which builds the query with Get_Find_Sql, binds
''' dg_orders and shows a per-mode set of columns. dg_orders_CellFormatting then writes a multi-line
''' summary into the added combined_column, keyed on that same assign_to value. Selecting a row
''' loads the bill into Usr_bill1 through get_order_details, but only while is_Showen is True; the
''' other screens read Usr_bill1.dst_bill and the selected row's job_order_id and branch_master_id.
''' </summary>
Public Class frm_retrive_orders
    ''' <summary>
    ''' Set only by Button4 just before it closes with OK, so after an OK result it is True only on
    ''' that path; btn_retrieve leaves it unchanged.
    ''' </summary>
    Public New_order As Boolean = False
    ''' <summary>
    ''' Window handle of the last mode button handled by btn_Click; it is only written in this form.
    ''' </summary>
    Dim last_selected_button_handl As IntPtr


    Dim _open_drawer_master_id As Integer
    ''' <summary>
    ''' Handed unchanged to the return, split, multi-payment and summary-report forms opened from
    ''' here; nothing else in this form reads it.
    ''' </summary>
    Public Property open_drawer_master_id() As Integer
        Get
            Return _open_drawer_master_id
        End Get
        Set(ByVal value As Integer)
            _open_drawer_master_id = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the mode strip as one row of ten buttons from mymodule.dst_job_order_mode_list,
    ''' captioned from the Arabic or English name column. A chosen button is reported through
    ''' Usr_functions1_Selected_Group, which reads assign_to and job_order_mode_id from its
    ''' Item_Data.
    ''' </summary>
    Public Sub fill_mode_list()
        Try
            Dim disp_mem As String
            ' Only the Arabic language picks the Arabic caption column; every other language falls
            ' back to English.
            If default_language_master_id = language_master.Arabic Then
                disp_mem = "job_order_mode_ar_name"
            Else
                disp_mem = "job_order_mode_en_name"
            End If
            Usr_functions1.pos_function_button1.Column_Count = 10
            Usr_functions1.pos_function_button1.Row_Count = 1
            Usr_functions1.pos_function_button1.Set_DataSource(mymodule.dst_job_order_mode_list, disp_mem, Usr_functions1.pos_function_button1.BackColor, pos_function_button.Browsmode.OrderMode)
        Catch ex As Exception
            ' A failure is reported in a message box and the strip is left as it was.
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Raised while find_pos_job_order rebinds the grid and lowered once the columns are set up.
    ''' </summary>
    Private loading_orders As Boolean = False
    Function Get_Find_Sql(ByVal dr As DataRow) As String
        Dim assign_to As Integer = dr("assign_to")
        ' The button text is converted implicitly, so text that is not a number throws here and is
        ' reported by the handler in find_pos_job_order. For example "50" gives top(50).
        Dim top_count As Integer = btn_counter.Text
        Dim find_sql As String


        Select Case assign_to
            ' Selects the same columns from the same join as the Case Else query.
            Case 0
                find_sql = "SELECT   top(" & top_count & ")   pos_job_order_master.job_order_id,pos_job_order_master.job_order_amt,pos_job_order_master.job_order_alias, pos_job_order_master.job_order_ref, pos_job_order_master.stamp, pos_job_order_master.pos_job_order_type_id, " & _
                                             "                      hr_employee_master.emp_name,pos_job_order_master.branch_master_id " & _
                                             " FROM         pos_job_order_master LEFT OUTER JOIN " & _
                                             "                      hr_employee_master ON pos_job_order_master.emp_waiter_id = hr_employee_master.emp_id" & _
                                             " WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id)" + _
                                             " AND (ISNULL(pos_job_order_master.paid_status, 0) = 0) " + _
                                                " AND (pos_job_order_master.pos_job_order_type_id = 1) " + _
                                                " ORDER BY pos_job_order_master.stamp DESC ;"

            ' The driver comes from a nested join: the employee is paired with
            ' pos_delivery_master_orders first and that pair is left-joined on order and branch,
            ' so driver_name is null until the order has a delivery record. The inner join on
            ' emp_id drops orders whose emp_id has no employee row.
            Case 1 '----Delivery
                find_sql = "SELECT   top(" & top_count & ")  pos_job_order_master.job_order_ref, pos_job_order_master.job_order_alias, pos_job_order_master.job_order_id, sl_customer_master.customer_name_en, pos_job_order_status_master.job_order_status_name, hr_employee_master_1.emp_name, " & _
                                         "pos_job_order_master.job_order_service_charge, sys_address_master.block, sys_address_master.road, sys_address_master.building, sys_address_master.flat, sys_address_master.fax, " & _
                                         "                     sys_address_master.mobile, sys_address_master.phone, sys_address_master.email, sys_area_master.area_en_name, sys_area_master.area_ar_name, " & _
                                         "                         pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_mode_list.job_order_mode_ar_name, pos_job_order_master.job_order_discount, " & _
                                         "                         pos_job_order_master.pos_job_order_type_id, pos_job_order_master.branch_master_id, hr_employee_master.emp_name AS driver_name,pos_job_order_master.job_order_amt,pos_job_order_master.stamp" & _
                                         " FROM            pos_job_order_master INNER JOIN " & _
                                         "                         hr_employee_master AS hr_employee_master_1 ON pos_job_order_master.emp_id = hr_employee_master_1.emp_id INNER JOIN " & _
                                         "                         pos_job_order_mode_list ON pos_job_order_master.job_order_mode_id = pos_job_order_mode_list.job_order_mode_id LEFT OUTER JOIN " & _
                                         "                         hr_employee_master INNER JOIN " & _
                                          "                         pos_delivery_master_orders ON hr_employee_master.emp_id = pos_delivery_master_orders.emp_id ON " & _
                                         "                         pos_job_order_master.job_order_id = pos_delivery_master_orders.job_order_id AND " & _
                                         "                         pos_job_order_master.branch_master_id = pos_delivery_master_orders.branch_master_id LEFT OUTER JOIN " & _
                                         "                         pos_job_order_status_master ON pos_job_order_master.job_order_status_id = pos_job_order_status_master.job_order_status_id LEFT OUTER JOIN " & _
                                         "                         sl_customer_master ON pos_job_order_master.customer_id = sl_customer_master.customer_id LEFT OUTER JOIN " & _
                                         "                         sys_area_master RIGHT OUTER JOIN " & _
                                         "                         sys_address_master ON sys_area_master.area_id = sys_address_master.area_id ON pos_job_order_master.address_id = sys_address_master.address_id" & _
                                         " WHERE        (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND (ISNULL(pos_job_order_master.paid_status, 0) = 0) AND (pos_job_order_master.pos_job_order_type_id = 1)" & _
                                         " ORDER BY pos_job_order_master.stamp DESC ;"

            ' The customer is right-joined so orders without a customer stay in the list. Area is
            ' inner-joined to address before the left join, so the address fields come back null
            ' when the address has no area.
            Case 6, 7
                find_sql = "SELECT  top(" & top_count & ")    pos_job_order_master.job_order_alias, pos_job_order_master.job_order_id, pos_job_order_master.job_order_amt, sl_customer_master.customer_name_en, " & _
                                       "                       pos_job_order_status_master.job_order_status_name, pos_job_order_master.job_order_ref, hr_employee_master.emp_name, pos_job_order_master.job_order_service_charge, " & _
                                       "                       pos_job_order_master.stamp, sys_address_master.block, sys_address_master.road, sys_address_master.building, sys_address_master.flat, sys_address_master.fax, " & _
                                       "                       sys_address_master.mobile, sys_address_master.phone, sys_address_master.email, sys_area_master.area_en_name, sys_area_master.area_ar_name, " & _
                                       "                       pos_job_order_mode_list.job_order_mode_en_name, pos_job_order_mode_list.job_order_mode_ar_name, pos_job_order_master.job_order_discount, " & _
                                       "                       pos_job_order_master.pos_job_order_type_id,pos_job_order_master.branch_master_id " & _
                                       " FROM         sl_customer_master RIGHT OUTER JOIN " & _
                                       "                      pos_job_order_master INNER JOIN " & _
                                       "                      hr_employee_master ON pos_job_order_master.emp_id = hr_employee_master.emp_id INNER JOIN " & _
                                       "                      pos_job_order_mode_list ON pos_job_order_master.job_order_mode_id = pos_job_order_mode_list.job_order_mode_id LEFT OUTER JOIN " & _
                                       "                      pos_job_order_status_master ON pos_job_order_master.job_order_status_id = pos_job_order_status_master.job_order_status_id ON " & _
                                       "                       sl_customer_master.customer_id = pos_job_order_master.customer_id LEFT OUTER JOIN " & _
                                       "                      sys_area_master INNER JOIN " & _
                                       "                       sys_address_master ON sys_area_master.area_id = sys_address_master.area_id ON pos_job_order_master.address_id = sys_address_master.address_id" & _
                                       " WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND  (ISNULL(pos_job_order_master.paid_status, 0) = 0) AND  (pos_job_order_master.pos_job_order_type_id = 1) " & _
                                       " ORDER BY pos_job_order_master.stamp DESC ;"
            ' All joins through the booking, book, section-component and diagram tables are inner,
            ' so only orders with a booked table are returned. The empty [Time] column is a
            ' placeholder that Update_Table_Timing fills after binding.
            Case 3
                find_sql = "SELECT  top(" & top_count & ")  pos_job_order_master.stamp,  pos_job_order_master.job_order_id, pos_job_order_master.job_order_amt, pos_job_order_master.job_order_alias, pos_job_order_master.job_order_ref, " & _
                                         "     '' as [Time]           , pos_job_order_master.pos_job_order_type_id, sys_section_component_master.section_component_en_caption, " & _
                                         "                       pos_job_order_master.branch_master_id, sys_company_diagram.company_diagram_en_name as [Section]" & _
                                         " FROM         pos_job_order_master INNER JOIN " & _
                                         "                      pos_job_order_book ON pos_job_order_master.job_order_id = pos_job_order_book.job_order_id AND " & _
                                         "                       pos_job_order_master.branch_master_id = pos_job_order_book.branch_master_id AND " & _
                                         "                       pos_job_order_master.company_master_id = pos_job_order_book.company_master_id INNER JOIN " & _
                                         "                      pos_book_master ON pos_job_order_book.book_master_id = pos_book_master.book_master_id INNER JOIN " & _
                                         "                      sys_section_component_master ON pos_book_master.section_component_id = sys_section_component_master.section_component_id INNER JOIN " & _
                                         "                      sys_company_diagram ON sys_section_component_master.company_diagram_id = sys_company_diagram.company_diagram_id      " & vbCrLf & _
                                         " WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND (ISNULL(pos_job_order_master.paid_status, 0) = 0) AND (pos_job_order_master.pos_job_order_type_id = 1)" & _
                                         "                       ORDER BY pos_job_order_master.stamp DESC ;"
            ' The car-number list is inner-joined on order, branch and company, so orders without
            ' a car row are left out.
            Case 4
                find_sql = "SELECT   top(" & top_count & ")   pos_job_order_master.job_order_id,pos_job_order_master.job_order_amt,pos_job_order_master.job_order_alias, pos_job_order_master.job_order_ref, pos_job_order_master.stamp, pos_job_order_master.pos_job_order_type_id, " & _
                              "                       pos_job_order_car_no_list.car_no, hr_employee_master.emp_name,pos_job_order_master.branch_master_id " & _
                              " FROM         pos_job_order_master INNER JOIN " & _
                              "                       pos_job_order_car_no_list ON pos_job_order_master.job_order_id = pos_job_order_car_no_list.job_order_id AND " & _
                              "                       pos_job_order_master.branch_master_id = pos_job_order_car_no_list.branch_master_id AND " & _
                              "                       pos_job_order_master.company_master_id = pos_job_order_car_no_list.company_master_id LEFT OUTER JOIN " & _
                              "                       hr_employee_master ON pos_job_order_master.emp_waiter_id = hr_employee_master.emp_id" & _
                              " WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND (ISNULL(pos_job_order_master.paid_status, 0) = 0) AND (pos_job_order_master.pos_job_order_type_id = 1) " & _
                              "                        ORDER BY pos_job_order_master.stamp DESC ;"

            Case Else
                find_sql = "SELECT   top(" & top_count & ")    pos_job_order_master.job_order_id,pos_job_order_master.job_order_amt,pos_job_order_master.job_order_alias, pos_job_order_master.job_order_ref, pos_job_order_master.stamp, pos_job_order_master.pos_job_order_type_id, " & _
                                         "                      hr_employee_master.emp_name,pos_job_order_master.branch_master_id " & _
                                         " FROM         pos_job_order_master LEFT OUTER JOIN " & _
                                         "                      hr_employee_master ON pos_job_order_master.emp_waiter_id = hr_employee_master.emp_id" & _
                                         " WHERE     (pos_job_order_master.job_order_mode_id = @job_order_mode_id) AND (ISNULL(pos_job_order_master.paid_status, 0) = 0)  AND (pos_job_order_master.pos_job_order_type_id = 1) " & _
                                         " ORDER BY pos_job_order_master.stamp DESC ;"

        End Select

        Return find_sql

    End Function
    ''' <summary>
    ''' Reloads dg_orders with the orders of one mode. job_order_mode_id is the query filter, while
    ''' dr supplies assign_to, which picks both the query and the columns left visible. Any
    ''' exception is shown in a message box.
    ''' </summary>
    Sub find_pos_job_order(ByVal job_order_mode_id As Integer, ByVal dr As DataRow)
        Try
            loading_orders = True

            ' The bill panel and its totals are emptied first, so the bill of an order from the
            ' previous list does not stay on screen beside the new one.
            Usr_bill1.dst_bill = Nothing
            Usr_bill1.dg_bill.DataSource = Nothing
            Usr_bill1.txt_total_bill.Text = 0
            Usr_bill1.btn_discount.Text = 0
            Usr_bill1.btn_service_charge.Text = 0

            Dim cmd As New SqlClient.SqlCommand(Get_Find_Sql(dr), Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@job_order_mode_id", job_order_mode_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)

            Dim dst As DataSet = New DataSet
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' The table name given here is the one the DataMember below must match.
            da.Fill(dst, "find_pos_job_order")
            cmd.Dispose()
            If Not IsNothing(dst) AndAlso dst.Tables.Count > 0 AndAlso dst.Tables(0).Rows.Count = 1 Then
                loading_orders = False

            End If

            ' combined_column is added before binding, so the grid makes a matching empty column
            ' (Mono's grid adds none for a column added after). It has to exist before its style is
            ' set just below. Its text is only ever produced in dg_orders_CellFormatting.
            dst.Tables(0).Columns.Add("combined_column")
            dg_orders.DataSource = dst
            dg_orders.DataMember = "find_pos_job_order"
            With dg_orders
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                .CellBorderStyle = DataGridViewCellBorderStyle.Single
                .GridColor = Color.Gray
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
            End With

            With dg_orders.Columns("combined_column").DefaultCellStyle
                .WrapMode = DataGridViewTriState.True
                .Padding = New Padding(5, 5, 5, 5)
                .Alignment = DataGridViewContentAlignment.MiddleLeft
                .BackColor = Color.WhiteSmoke
                .Font = New Font("Arial", 10, FontStyle.Regular)
            End With

            ' Every column is hidden first, then the per-mode switch shows a few; combined_column,
            ' made visible at the end, carries the summary text.
            For Each col As DataGridViewColumn In dg_orders.Columns
                col.Visible = False
            Next
            grp_customer.Visible = False

            ' Uses the same assign_to switch as Get_Find_Sql, so each branch names only columns
            ' its own query returns; 0, 6 and 7 fall to Case Else, which shows id, ref and alias.
            ' Only delivery (1) shows the customer box.
            Select Case dr("assign_to")
                Case 1
                    dg_orders.Columns("job_order_ref").Visible = True
                    dg_orders.Columns("job_order_ref").DisplayIndex = 0
                    grp_customer.Visible = True
                Case 3
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("job_order_ref").Visible = True
                    ' Called only here, because only the assign_to 3 query returns the Time column
                    ' it writes.
                    Update_Table_Timing()
                Case 4
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("job_order_ref").Visible = True
                Case Else
                    dg_orders.Columns("job_order_id").Visible = True
                    dg_orders.Columns("job_order_ref").Visible = True
                    dg_orders.Columns("job_order_alias").Visible = True
            End Select

            dg_orders.Columns("combined_column").Visible = True
            loading_orders = False
            dst.Dispose()

        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the multi-line text of combined_column as rows are formatted. It switches on
    ''' job_order_mode_id, which the selection handlers set to the mode's assign_to value, and each
    ''' branch also checks for a column only that mode's query returns, so data left from another
    ''' mode is not formatted by the wrong branch. Setting FormattingApplied tells the grid the
    ''' produced text needs no further formatting.
    ''' </summary>
    Private Sub dg_orders_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dg_orders.CellFormatting
        Try
            ' Ensure valid row and column indices
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                ' Bound rows are DataRowViews over the find_pos_job_order table, so the cast
                ' reaches the DataRow with its full column set, hidden columns included.
                Dim row As DataRow = CType(dg_orders.Rows(e.RowIndex).DataBoundItem, DataRowView).Row

                ' Handle different job_order_mode_id cases
                Select Case job_order_mode_id
                    Case 1 ' Delivery
                        If dg_orders.Columns(e.ColumnIndex).Name = "combined_column" AndAlso row.Table.Columns.Contains("job_order_ref") Then
                            ' Extract values from the DataRow
                            Dim job_order_ref As Object = row("job_order_ref").ToString()
                            ' The stamp is shown through ToString of the stored value, so its
                            ' format follows the current culture.
                            Dim Time As Object = row("stamp").ToString()
                            Dim block As Object = row("job_order_ref").ToString()
                            ' Columns missing from the row show "N/A"; the delivery query returns
                            ' all of them.
                            Dim building As Object = If(row.Table.Columns.Contains("building"), row("building").ToString(), "N/A")
                            Dim customer As Object = If(row.Table.Columns.Contains("customer_name_en"), row("customer_name_en").ToString(), "N/A")
                            Dim driver_name As Object = If(row.Table.Columns.Contains("driver_name"), row("driver_name").ToString(), "N/A")
                            Dim job_order_amt As Object = If(row.Table.Columns.Contains("job_order_amt"), row("job_order_amt").ToString(), "N/A")

                            ' Combine the values into a single string with line breaks
                            e.Value = $"Ref: {job_order_ref}" & vbCrLf & _
                                      $"Time: {Time}" & vbCrLf & _
                                      $"Job Order Ref: {block}" & vbCrLf & _
                                      $"Building: {building}" & vbCrLf & _
                                      $"Customer: {customer}" & vbCrLf & _
                                      $"Driver: {driver_name}" & vbCrLf & _
                                      $"Amount: {job_order_amt}"

                            e.FormattingApplied = True

                            ' Additional styling
                            With dg_orders.Columns(e.ColumnIndex).DefaultCellStyle
                                .WrapMode = DataGridViewTriState.True
                                .Padding = New Padding(5, 5, 5, 5)
                                .Font = New Font("Arial", 10, FontStyle.Regular)
                                .BackColor = Color.White
                            End With
                        End If

                    ' Time holds the elapsed hours:minutes written by Update_Table_Timing, while
                    ' stamp is the raw order time; the summary shows both.
                    Case 3 ' Dine-in
                        If dg_orders.Columns(e.ColumnIndex).Name = "combined_column" AndAlso row.Table.Columns.Contains("section_component_en_caption") Then
                            ' Extract values from the DataRow
                            Dim job_order_ref As Object = row("job_order_ref").ToString()
                            Dim Time As Object = row("stamp").ToString()
                            Dim tableName As Object = If(row.Table.Columns.Contains("section_component_en_caption"), row("section_component_en_caption").ToString(), "N/A")
                            Dim orderTime As Object = If(row.Table.Columns.Contains("Time"), row("Time").ToString(), "N/A")
                            Dim [Alias] As Object = If(row.Table.Columns.Contains("job_order_alias"), row("job_order_alias").ToString(), "N/A")

                            ' Combine the column values into a single string with line breaks
                            e.Value = $"Order Ref: {job_order_ref}" & vbCrLf & _
                                      $"Time: {Time}" & vbCrLf & _
                                      $"Table: {tableName}" & vbCrLf & _
                                      $"Alias: {[Alias]}" & vbCrLf & _
                                      $"Time: {orderTime}"

                            e.FormattingApplied = True

                            ' Additional styling
                            With dg_orders.Columns(e.ColumnIndex).DefaultCellStyle
                                .WrapMode = DataGridViewTriState.True
                                .Padding = New Padding(5)
                                .BackColor = Color.LightBlue
                                .Font = New Font("Arial", 10, FontStyle.Regular)
                            End With
                        End If

                    Case 4 ' Drive-thru
                        If dg_orders.Columns(e.ColumnIndex).Name = "combined_column" AndAlso row.Table.Columns.Contains("car_no") Then
                            ' Extract values from the DataRow
                            Dim job_order_ref As Object = row("job_order_ref").ToString()
                            Dim car_no As Object = If(row.Table.Columns.Contains("car_no"), row("car_no").ToString(), "N/A")
                            ' In the assign_to 4 query emp_name is the waiter, joined through
                            ' emp_waiter_id.
                            Dim waiter As Object = If(row.Table.Columns.Contains("emp_name"), row("emp_name").ToString(), "N/A")
                            Dim Time As Object = row("stamp").ToString()

                            ' Combine the column values into a single string with line breaks
                            e.Value = $"Order Ref: {job_order_ref}" & vbCrLf & _
                                      $"Car No: {car_no}" & vbCrLf & _
                                      $"Waiter: {waiter}" & vbCrLf & _
                                      $"Order Time: {Time}"

                            e.FormattingApplied = True

                            ' Additional styling
                            With dg_orders.Columns(e.ColumnIndex).DefaultCellStyle
                                .WrapMode = DataGridViewTriState.True
                                .Padding = New Padding(5)
                                .Font = New Font("Arial", 10, FontStyle.Bold)
                                .BackColor = Color.LightCyan
                            End With
                        End If

                    ' Modes 0, 6, 7 and any other value land here and show only the order id; the
                    ' colour is set on the column rather than the cell.
                    Case Else ' Other modes
                        If dg_orders.Columns(e.ColumnIndex).Name = "combined_column" AndAlso row.Table.Columns.Contains("job_order_id") Then
                            ' Extract job_order_id for other cases
                            e.Value = $"Order ID: {row("job_order_id").ToString()}"
                            e.FormattingApplied = True
                            dg_orders.Columns(e.ColumnIndex).DefaultCellStyle.ForeColor = Color.DarkGreen
                        End If
                End Select
            End If
        Catch ex As Exception
            mymodule.MsgBox($"Error formatting cell: {ex.Message}", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Private WithEvents btn As Button

    ''' <summary>
    ''' Writes the elapsed time since each order's stamp into its Time cell, for every grid row. It
    ''' needs both the stamp and Time columns; a null stamp fails the conversion in DateDiff and the
    ''' exception goes to the caller's handler.
    ''' </summary>
    Public Sub Update_Table_Timing()
        Dim time_elapsed As TimeSpan
        For Each row As DataGridViewRow In dg_orders.Rows
            ' Elapsed whole minutes since the order stamp are shown as hours:minutes. For example,
            ' 95 minutes shows as "1:35", 65 minutes as "1:05" and 1500 minutes as "25:00".
            time_elapsed = TimeSpan.FromMinutes(CInt(DateDiff(DateInterval.Minute, row.Cells("stamp").Value, Now)))
            row.Cells("Time").Value = CLng(Fix(time_elapsed.TotalHours)) & ":" & time_elapsed.Minutes.ToString("00")
        Next
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' Loads the selected order's bill into Usr_bill1 and copies its delivery address into the
    ''' customer boxes. The boxes are cleared first, so an order without delivery data shows empty
    ''' fields. Nothing loads until is_Showen is True, so selection changes raised while the grid is
    ''' cleared before Shown do not fetch a bill.
    ''' </summary>
    Sub get_order_details()
        txt_block.Text = Nothing
        txt_building.Text = Nothing
        txt_city.Text = Nothing
        txt_flat.Text = Nothing
        txt_mobile.Text = Nothing
        txt_name.Text = Nothing
        txt_phone.Text = Nothing
        txt_road.Text = Nothing
        txt_branch.Text = Nothing
        If is_Showen Then
            ' Uses the first selected row; the only caller here checks that SelectedRows is not
            ' empty.
            Usr_bill1.job_order_id = dg_orders.SelectedRows(0).Cells("job_order_id").Value
            ' job_order_id is set before load_new, which is given no dataset of its own, only the
            ' row's branch.
            Usr_bill1.load_new(Nothing, dg_orders.SelectedRows(0).Cells("branch_master_id").Value)
            If Not IsNothing(Usr_bill1.dst_bill) Then
                If Usr_bill1.dst_bill.Tables("delivery").Rows.Count > 0 Then
                    Dim dr_delivery As DataRow = Usr_bill1.dst_bill.Tables("delivery").Rows(0)
                    ' Each field is read with an empty-string fallback through mymodule.IsNull, so
                    ' a missing address part shows blank.
                    txt_block.Text = mymodule.IsNull(dr_delivery("block"), "")
                    txt_building.Text = mymodule.IsNull(dr_delivery("building"), "")
                    txt_city.Text = mymodule.IsNull(dr_delivery("city_en_name"), "")
                    txt_flat.Text = mymodule.IsNull(dr_delivery("flat"), "")
                    txt_mobile.Text = mymodule.IsNull(dr_delivery("mobile"), "")
                    txt_name.Text = mymodule.IsNull(dr_delivery("customer_name_en"), "")
                    txt_phone.Text = mymodule.IsNull(dr_delivery("phone"), "")
                    txt_road.Text = mymodule.IsNull(dr_delivery("road"), "")
                    txt_branch.Text = mymodule.IsNull(dr_delivery("branch_master_en_name"), "")
                    Usr_bill1.dst_bill.Dispose()
                End If

            End If


        End If


    End Sub

    ''' <summary>
    ''' With no row selected the bill panel is cleared instead of loaded.
    ''' </summary>
    Private Sub dg_orders_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg_orders.SelectionChanged
        If dg_orders.SelectedRows.Count > 0 Then
            get_order_details()
        Else
            Usr_bill1.ClearValues()


        End If

    End Sub


    ''' <summary>
    ''' Closes with OK only when a row is selected; otherwise the click does nothing and the form
    ''' stays open.
    ''' </summary>
    Private Sub btn_retrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_retrieve.Click
        If dg_orders.SelectedRows.Count > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Resetting the flag means selection events raised when the form is shown again and its grid
    ''' cleared do not load a bill before Shown runs.
    ''' </summary>
    Private Sub frm_retrive_orders_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        is_Showen = False
    End Sub

    Private _job_order_mode_id As Integer
    ''' <summary>
    ''' Holds the mode row's assign_to value (set in btn_Click and Usr_functions1_Selected_Group),
    ''' not the job_order_mode_id column used as the query filter; dg_orders_CellFormatting switches
    ''' on it.
    ''' </summary>
    Public Property job_order_mode_id() As Integer
        Get
            Return _job_order_mode_id
        End Get
        Set(ByVal value As Integer)
            _job_order_mode_id = value
        End Set
    End Property
    ''' <summary>
    ''' The sender's Tag is read late-bound as a mode row with assign_to and job_order_mode_id.
    ''' Unlike Usr_functions1_Selected_Group, this does not store the row in btn_counter.Tag, so a
    ''' later count change reloads whichever mode was stored there.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn.Click
        last_selected_button_handl = sender.handle
        Usr_bill1.Display_Time = True
        job_order_mode_id = sender.tag("assign_to")
        find_pos_job_order(sender.tag("job_order_mode_id"), sender.tag)

    End Sub

    ''' <summary>
    ''' Opens the modify form for the selected unpaid order. When the first privilege row does not
    ''' grant Allow_Modify_Pos_Order, a privilege login must end with OK or the click stops. Orders
    ''' from another branch are refused. The modify form gets the bill dataset Usr_bill1 already
    ''' holds for the selected row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If Not CBool(mymodule.get_emp_privilage(mymodule.Privilage_parameters.Allow_Modify_Pos_Order, Nothing)(0).Item("sys_privilage_value")) Then
                Dim pr As New frm_privilage_login
                pr.Privilage_parameters = mymodule.Privilage_parameters.Allow_Modify_Pos_Order


                If pr.ShowDialog = Windows.Forms.DialogResult.OK Then
                    pr.selectd_emp_id = pr.selectd_emp_id
                Else
                    Exit Sub
                End If
            End If
2:

            If dg_orders.SelectedRows.Count > 0 Then
                Dim frm_ret As New frm_return_job_order

                frm_ret.open_drawer_master_id = open_drawer_master_id
                ' A null branch on the row is read as 0 before the comparison with the current
                ' branch.
                If mymodule.IsNull(dg_orders.SelectedRows(0).Cells("branch_master_id").Value, 0) <> branch_master_id Then
                    mymodule.MsgBox("Sorry,you can not modifiy order from another branch", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Exit Sub
                End If
                ' Not_Paid matches this list, which holds only orders with paid_status null or 0.
                frm_ret.Return_type = frm_return_job_order.ReturnType.Not_Paid
                frm_ret.Usr_bill2.load_new(Usr_bill1.dst_bill, dg_orders.SelectedRows(0).Cells("branch_master_id").Value)
                frm_ret.ShowDialog()

            Else
                mymodule.MsgBox("There is no selected order to modify !,Please select order you want to modify .", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    ''' <summary>
    ''' Selects the first row and scrolls it to the top. On Error Resume Next lets any grid error
    ''' pass silently.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error Resume Next
        If dg_orders.Rows.Count > 0 Then
            dg_orders.Rows(0).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Selects the last row and scrolls so it is the first displayed row.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error Resume Next
        If dg_orders.Rows.Count > 0 Then
            dg_orders.Rows(dg_orders.Rows.Count - 1).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = dg_orders.Rows.Count - 1
        End If


    End Sub

    ''' <summary>
    ''' Moves the selection one row up. With nothing selected, row 0 is selected and index is set to
    ''' 1, so index - 1 is row 0 again. On row 0, index - 1 is -1; both statements then fail and On
    ''' Error Resume Next skips them, so the selection stays put.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error Resume Next
        If dg_orders.Rows.Count > 0 Then
            Dim index As Integer
            If dg_orders.SelectedRows.Count > 0 Then
                index = dg_orders.SelectedRows(0).Index
            Else
                index = 1
                dg_orders.Rows(0).Selected = True
            End If
            dg_orders.Rows(index - 1).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = index - 1
        End If

    End Sub

    ''' <summary>
    ''' Moves the selection one row down. With nothing selected, index is -1 so index + 1 is row 0.
    ''' On the last row, index + 1 is past the end; the failures are skipped and the selection stays
    ''' put.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error Resume Next
        If dg_orders.Rows.Count > 0 Then
            Dim index As Integer
            If dg_orders.SelectedRows.Count > 0 Then
                index = dg_orders.SelectedRows(0).Index
            Else
                dg_orders.Rows(0).Selected = True
                index = -1
            End If
            dg_orders.Rows(index + 1).Selected = True
            dg_orders.FirstDisplayedScrollingRowIndex = index + 1
        End If

    End Sub
    ''' <summary>
    ''' True from Shown until FormClosing; get_order_details loads nothing outside that window.
    ''' </summary>
    Dim is_Showen As Boolean = False

    ''' <summary>
    ''' Opens the call form without waiting, with the mobile number filled in.
    ''' </summary>
    Private Sub txt_mobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_mobile.Click
        Try
            Dim frm_fast_call As New frm_call
            frm_fast_call.TextBox1.Text = txt_mobile.Text
            frm_fast_call.Show()

        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the mobile box, but the call form is shown modally, so this form waits until it
    ''' closes.
    ''' </summary>
    Private Sub txt_phone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_phone.Click
        Try
            Dim frm_fast_call As New frm_call
            frm_fast_call.TextBox1.Text = txt_phone.Text
            frm_fast_call.ShowDialog()

        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Sends every listed order to the multi-payment form. Without the Collect_Sales_From_Customer
    ''' privilege, or with an empty grid, the click does nothing; there is no privilege-login
    ''' fallback here.
    ''' </summary>
    Private Sub btn_multi_collect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_multi_collect.Click

        If CBool(mymodule.get_emp_privilage(mymodule.Privilage_parameters.Collect_Sales_From_Customer, Nothing)(0).Item("sys_privilage_value")) Then
            If dg_orders.Rows.Count > 0 Then
                Dim frm_multi As New frm_multi_payment

                ' DataSource is typed Object, so Copy is late-bound; the copied DataSet carries
                ' its own rows, so the marks below do not touch the grid's data.
                frm_multi.dst_orders = dg_orders.DataSource.Copy
                frm_multi.dst_orders.Tables(0).Columns.Add("select", GetType(Boolean))
                For Each dr As DataRow In frm_multi.dst_orders.Tables(0).Rows
                    ' Every order starts marked; 1 converts to True in the Boolean column.
                    dr("select") = 1
                Next
                frm_multi.open_drawer_master_id = open_drawer_master_id
                ' AcceptChanges turns the marked rows back to Unchanged, so the payment form
                ' receives them with no pending edits from this setup.
                frm_multi.dst_orders.AcceptChanges()
                frm_multi.ShowDialog()
                frm_multi.Dispose()
                ' The grid is emptied once the payment form closes, whatever it did; picking a
                ' mode or changing the count reloads it.
                dg_orders.DataSource = Nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' Prints a copy of the loaded bill labelled "Bill Copy". The button is enabled only with the
    ''' Allow_reprint_receipt privilege (see Load), and the printer gets a copy of Usr_bill1's
    ''' dataset rather than the dataset itself.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If dg_orders.SelectedRows.Count > 0 Then
            Dim pt As New Print_ticket(Usr_bill1.dst_bill.Copy, "Bill Copy")
            pt.print_receipt(1)
            GC.Collect()
        End If
    End Sub

    ''' <summary>
    ''' Prepares a mail form with the sender id and comma-joined recipients from the mail settings,
    ''' plus the customer name, phones and branch taken from the boxes. The mail is sent only if
    ''' that form returns OK, using its edited subject and body, and the outcome is reported either
    ''' way.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim mail As New MailSender(Now.ToString)
        mail.rpt = get_rpt_file()
        Dim frm As New frm_mail
        frm.txt_sender.Text = mail.Mail_Setting.id
        frm.txt_receiver.Text = String.Join(",", mail.Mail_Setting.T_mail)
        frm.txt_subjet.Text = ""
        frm.txt_body.Text = vbCrLf & vbCrLf & _
                            "Customer Name :" & txt_name.Text & vbCrLf & _
                            "Mobile No :" & txt_mobile.Text & vbCrLf & _
                            "Tel No :" & txt_phone.Text & vbCrLf & _
                            "Branch Name :" & txt_branch.Text & vbCrLf
        frm.txt_body.Focus()
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If mail.Send_Report(frm.txt_subjet.Text, frm.txt_body.Text) = Windows.Forms.DialogResult.OK Then
                mymodule.MsgBox("Mail Sent Successfuly", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                mymodule.MsgBox("Faild To Send Mail", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        End If

    End Sub

    Function get_rpt_file() As CrystalDecisions.CrystalReports.Engine.ReportClass

    End Function
    ''' <summary>
    ''' Checks CurrentRow rather than SelectedRows, then closes with OK and New_order set, so the
    ''' caller sees this path apart from btn_retrieve.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If Not IsNothing(dg_orders.CurrentRow) Then
            New_order = True
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If


    End Sub

    ''' <summary>
    ''' Opens the status form without waiting, passing the selected order's ids and the address
    ''' boxes as they stand. The local branch_master_id shadows the shared one inside this handler
    ''' only.
    ''' </summary>
    Private Sub btn_order_status_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_order_status.Click
        If dg_orders.SelectedRows.Count > 0 Then
            Dim job_order_id As Integer = dg_orders.SelectedRows(0).Cells("job_order_id").Value
            Dim branch_master_id As Integer = dg_orders.SelectedRows(0).Cells("branch_master_id").Value
            Dim frm_st As New frm_order_status

            frm_st.job_order_id = job_order_id
            frm_st.branch_master_id = branch_master_id
            frm_st.txt_order_id.Text = job_order_id
            frm_st.txt_block.Text = txt_block.Text
            frm_st.txt_building.Text = txt_building.Text
            frm_st.txt_city.Text = txt_city.Text
            frm_st.txt_flat.Text = txt_flat.Text
            frm_st.txt_mobile.Text = txt_mobile.Text
            frm_st.txt_name.Text = txt_name.Text
            frm_st.txt_phone.Text = txt_phone.Text
            frm_st.txt_road.Text = txt_road.Text
            frm_st.txt_branch.Text = txt_branch.Text
            frm_st.Show()

        End If


    End Sub

    Sub New()


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Button2 is enabled from the reprint privilege before the mode strip is filled.
    ''' </summary>
    Private Sub frm_retrive_orders_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Button2.Enabled = CBool(mymodule.get_emp_privilage(mymodule.Privilage_parameters.Allow_reprint_receipt, Nothing)(0).Item("sys_privilage_value"))
        fill_mode_list()

    End Sub

    ''' <summary>
    ''' Resets the screen each time the form is shown, clearing the boxes, grid and bill, and only
    ''' then sets is_Showen, so any SelectionChanged raised by clearing the grid does not load a
    ''' bill.
    ''' </summary>
    Private Sub frm_retrive_orders_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        txt_block.Text = Nothing
        txt_building.Text = Nothing
        txt_city.Text = Nothing
        txt_flat.Text = Nothing
        txt_mobile.Text = Nothing
        txt_name.Text = Nothing
        txt_phone.Text = Nothing
        txt_road.Text = Nothing
        txt_branch.Text = Nothing
        dg_orders.DataSource = Nothing
        Usr_bill1.Clear_New()
        is_Showen = True

    End Sub

    ''' <summary>
    ''' Opens the split form for the selected order, with the same checks as Button1: the
    ''' Splite_Order privilege or a privilege login ending in OK, a selected row, and the order's
    ''' branch matching the current one.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            If Not CBool(mymodule.get_emp_privilage(mymodule.Privilage_parameters.Splite_Order, Nothing)(0).Item("sys_privilage_value")) Then
                Dim pr As New frm_privilage_login
                pr.Privilage_parameters = mymodule.Privilage_parameters.Splite_Order


                If pr.ShowDialog = Windows.Forms.DialogResult.OK Then
                    pr.selectd_emp_id = pr.selectd_emp_id
                Else
                    Exit Sub
                End If
            End If
2:

            If dg_orders.SelectedRows.Count > 0 Then
                Dim frm_ret As New frm_split_job_order
                frm_ret.open_drawer_master_id = open_drawer_master_id
                If mymodule.IsNull(dg_orders.SelectedRows(0).Cells("branch_master_id").Value, 0) <> branch_master_id Then
                    mymodule.MsgBox("Sorry,you can not modifiy order from another branch", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Exit Sub
                End If
                frm_ret.Return_type = frm_split_job_order.ReturnType.Not_Paid
                frm_ret.Usr_bill2.load_new(Usr_bill1.dst_bill, dg_orders.SelectedRows(0).Cells("branch_master_id").Value)
                frm_ret.ShowDialog()

            Else
                mymodule.MsgBox("There is no selected order to modify !,Please select order you want to modify .", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub


    ''' <summary>
    ''' Shift and sale date are only passed on to the summary report opened by Button11.
    ''' </summary>
    Public pos_shift_id As Integer
    Public sale_date As String

    ''' <summary>
    ''' Opens the summary report for this drawer, shift and sale date. When the first privilege row
    ''' does not allow it, a privilege login must end with OK or the click stops.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If Not CBool(mymodule.get_emp_privilage(mymodule.Privilage_parameters.Allow_Open_Summary_Report_From_Retriev_Screen, Nothing)(0).Item("sys_privilage_value")) Then
            Dim pr As New frm_privilage_login
            pr.Privilage_parameters = mymodule.Privilage_parameters.Allow_Open_Summary_Report_From_Retriev_Screen


            If pr.ShowDialog = Windows.Forms.DialogResult.OK Then
                pr.selectd_emp_id = pr.selectd_emp_id
            Else
                Exit Sub
            End If
        End If

        Dim frm As New frm_summary_report()
        frm.open_drawer_master_id = open_drawer_master_id
        frm.pos_shift_id = pos_shift_id
        frm.sale_date = sale_date
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' The entered text becomes the row cap that Get_Find_Sql reads from the button. If a mode was
    ''' already picked (its row kept in Tag), the list reloads at once; for example, entering 20
    ''' reruns the query as top(20).
    ''' </summary>
    Private Sub btn_counter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_counter.Click
        Dim frm_m As New frm_qty
        frm_m.Label1.Text = "Enter Count Of Record :"
        frm_m.Text = "Record Count"
        If frm_m.ShowDialog = Windows.Forms.DialogResult.OK Then
            btn_counter.Text = frm_m.TextBox1.Text
            If Not IsNothing(btn_counter.Tag) Then
                find_pos_job_order(btn_counter.Tag("job_order_mode_id"), btn_counter.Tag)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Item_Data is the chosen mode row. Keeping it in btn_counter.Tag lets btn_counter_Click rerun
    ''' the same mode, and job_order_mode_id is set before find_pos_job_order so CellFormatting sees
    ''' the new mode when the new rows are formatted.
    ''' </summary>
    Private Sub Usr_functions1_Selected_Group(ByVal e As pos_function_button.Item) Handles Usr_functions1.Selected_Group
        If Not IsNothing(e.Item_Data) Then
            Usr_bill1.Display_Time = True

            btn_counter.Tag = e.Item_Data
            job_order_mode_id = e.Item_Data.Item("assign_to")
            find_pos_job_order(e.Item_Data.Item("job_order_mode_id"), e.Item_Data)

        End If
    End Sub

    ''' <summary>
    ''' Closes the dialog with Cancel.
    ''' </summary>
    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btn_desktop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_desktop.Click
        mymodule.Display_Desktop()
    End Sub

    Private Sub Usr_functions1_BindingContextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usr_functions1.BindingContextChanged

    End Sub

    Private Sub txt_mobile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_mobile.TextChanged

    End Sub

    Private Sub dg_orders_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_orders.CellContentClick

    End Sub

    Private Sub Panel4_Paint(sender As Object, e As PaintEventArgs) Handles Panel4.Paint

    End Sub
End Class
