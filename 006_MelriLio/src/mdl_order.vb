' Saves, reloads and prints point-of-sale orders in SQL Server. submit_job_order runs a save
' inside one transaction. It finds or creates the day's shift, upserts the order header, and
' passes one shared command to the helpers for car numbers, lines with modifiers, bookings and
' payments. It then deducts stock, commits, and rereads the order through load_pos_job_order. Each
' helper clears the command's parameters before adding its own, so the helpers must run one after
' another on that command. Module state MergeOrderDetails and job_order_mode_list feed the merge
' step and the service-charge calculation, and PrintBill and GetQR_File turn a loaded order into
' receipts and a QR image.
Imports System.Data.SqlClient
Imports ZXing
Imports ZXing.Common
Imports System.Globalization

Module mdl_order
    ''' <summary>
    ''' Module-wide shift mode that callers share, starting as POS_SHift; none of the methods in
    ''' this module read or change it.
    ''' </summary>
    Public Shift_Mode As ShiftMode = ShiftMode.POS_SHift
    ''' <summary>
    ''' Order-mode rows read by get_service_charge, which looks up a row by job_order_mode_id in the
    ''' first table; while it is Nothing every service charge comes out as 0.
    ''' </summary>
    Public job_order_mode_list As DataSet
    'get pos shift id 
    Public Function get_pos_shift_id() As Integer
        Try
            Dim dst_pos_shift As New DataSet
            Dim conn As SqlConnection = Get_Connection()
            Dim query As String = "select pos_shift_id from pos_shift_master where status = 1 and branch_master_id =@branch_master_id"
            Dim cmd As New SqlClient.SqlCommand(query, conn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dst_pos_shift, "pos_shift_master")
            ' After Fill the DataSet holds the rows itself, so the connection can be closed and
            ' disposed before the rows are read below.
            conn.Close()
            conn.Dispose()
            cmd.Dispose()
            da.Dispose()

            ' A result with no table and a result with no row both give 0, so callers see 0
            ' whenever no open shift is found.
            If dst_pos_shift.Tables.Count > 0 Then
                If dst_pos_shift.Tables(0).Rows.Count > 0 Then
                    Return dst_pos_shift.Tables(0).Rows(0)("pos_shift_id")
                Else
                    Return 0
                End If

            Else
                Return 0
            End If


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Function
    ''' <summary>
    ''' Sets an order's call-centre status through a stored procedure, reusing the caller's command
    ''' so the call joins whatever connection and transaction that command carries. The parameters
    ''' are cleared first, so any output value the caller still needs must be read before calling
    ''' this. emp_id is sent as 0 when not given.
    ''' </summary>
    Public Sub udpate_order_status(cmd As SqlCommand, job_order_id As Integer, branch_master_id As Integer, st As Call_centre_order_status, Optional emp_id As Integer = 0)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "update_sys_call_centre_order_status_details"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.Parameters.Add("@job_order_status_id", st)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@emp_id", emp_id)

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try


    End Sub
    Public Enum Call_centre_order_status
        Send_To_Branch = 1
        Received_Order_In_ICG = 2
        Sent_To_Kitchen = 3
        Ready_To_Deliver = 4
        On_The_Way = 5
        Delivered = 6
        Paid = 7


    End Enum
    Public Function Get_update_pos_job_order_master() As String
        Dim sql As String

        ' Reading getdate() once keeps modifiy_date and last_modifiy_stamp equal within one run.
        ' The string starts as Nothing, which VB string concatenation treats as empty.
        sql += "declare @getdate datetime;set @getdate = (select getdate());"

        ' Callers pass '0' for no customer or no address; both become NULL, so no id 0 is stored
        ' in those columns.
        sql += "if @customer_id ='0' set @customer_id = null;if @address_id  = '0' set @address_id = null ;"
        ' @check chooses between the insert block and the update block below, and each block runs
        ' only in its own case.
        sql += "declare @check int ; set @check = (select count(job_order_id) from pos_job_order_master where job_order_id=@job_order_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id);"
        sql += "if @check = 0   begin "
        sql += "if @job_order_id  = 0  begin  set @job_order_id = (select isnull(max(job_order_id),0)+1 from pos_job_order_master where branch_master_id=@branch_master_id and  company_master_id=@company_master_id) end ;"
        sql += "insert into pos_job_order_master  (job_order_id,job_order_ref,pos_shift_id,job_order_mode_id,job_order_status_id,job_order_discount,job_order_amt ,job_order_service_charge,emp_id,customer_id,address_id,job_order_alias,job_order_comment,paid_status,job_order_tran_amt,cover,pos_job_order_type_id ,branch_master_id,company_master_id,emp_waiter_id,drawer_branch_master_id,fire,price_list_master_id,vat_amt,sales_date,modifiy_date,open_drawer_master_id,sys_pos_id)   "
        sql += "values  (@job_order_id, @job_order_ref,@pos_shift_id,@job_order_mode_id,@job_order_status_id,@job_order_discount ,@job_order_amt,@job_order_service_charge,@emp_id,@customer_id,@address_id,@job_order_alias,@job_order_comment,@paid_status,@job_order_tran_amt, @cover,@pos_job_order_type_id,@branch_master_id,@company_master_id,@emp_waiter_id,@drawer_branch_master_id,@fire,@price_list_master_id,@vat_amt,@sales_date,@getdate,@open_drawer_master_id,@sys_pos_id); "
        sql += "end ;"
        sql += "if @check > 0   begin  update pos_job_order_master set job_order_ref=@job_order_ref,pos_shift_id=@pos_shift_id,job_order_mode_id=@job_order_mode_id, job_order_status_id=@job_order_status_id,job_order_discount=@job_order_discount,job_order_amt=@job_order_amt,job_order_service_charge=@job_order_service_charge, last_modifiy_emp_id=@emp_id,customer_id=@customer_id,address_id=@address_id,last_modifiy_stamp=@getdate ,job_order_alias=@job_order_alias,job_order_comment=@job_order_comment,paid_status=@paid_status,job_order_tran_amt=@job_order_tran_amt ,cover=@cover,pos_job_order_type_id=@pos_job_order_type_id ,modifiy_date=@getdate,emp_waiter_id=@emp_waiter_id ,drawer_branch_master_id=@drawer_branch_master_id,fire=@fire ,price_list_master_id=@price_list_master_id   ,vat_amt=@vat_amt "
        sql += " where job_order_id=@job_order_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id; end "
        Return sql
    End Function
    ''' <summary>
    ''' Identifies the invoice that a return is made against. When passed as Nothing it is a
    ''' zero-filled value, and a job_order_id of 0 makes update_pos_job_order_tran skip the return
    ''' link.
    ''' </summary>
    Public Structure Original_invoice_details
        Public job_order_id As Integer
        Public branch_master_id As Integer
        Public company_master_id As Integer
        Public drawer_branch_master_id As Integer

    End Structure
    ''' <summary>
    ''' Merge source written as "job order id|branch id", for example "15|2". submit_job_order reads
    ''' it only in Merge mode and sets it back to Nothing at every exit, whether the save succeeds
    ''' or fails.
    ''' </summary>
    Public Property MergeOrderDetails As String = Nothing

    ''' <summary>
    ''' Result of submit_job_order. On success Status is True and dst holds the reloaded order.
    ''' After a failure the function returns Nothing, which for a structure means Status False and
    ''' dst Nothing.
    ''' </summary>
    Public Structure Submit_status
        Dim Status As Boolean
        Dim dst As DataSet
    End Structure
    ''' <summary>
    ''' Sets how many receipt copies PrintBill prints. Only Copy_Process, Don_Process,
    ''' Don_With_Additional and Settle_Process have their own cases; every other value prints one
    ''' copy.
    ''' </summary>
    Public Enum Print_Mode
        Copy_Process = 0
        Don_Process = 1

        Don_With_Additional = 2
        Settle_Process = 3
        Return_Process = 4
        Modifiy_Process = 5
        Split_Process = 6
        Merge_Process = 7
        Resettle_Bill = 8
        Delivery_Multi_Settle = 9
    End Enum
    ''' <summary>
    ''' Values for the module-level Shift_Mode field.
    ''' </summary>
    Public Enum ShiftMode
        POS_SHift = 0
        User_Shift = 1
    End Enum
    ''' <summary>
    ''' Extra step after the lines are saved. Split flags every saved line of the order as printed,
    ''' Merge empties the order named in MergeOrderDetails, and None does neither.
    ''' </summary>
    Public Enum SubmitMode
        None = 0
        Split = 1
        Merge = 2

    End Enum
    ''' <summary>
    ''' City-level service settings. For job order mode 1, get_service_charge lets a positive
    ''' srv_percentage or srv_amount here replace the mode's own charge.
    ''' </summary>
    Public Structure city_service
        Dim city_id As String
        Dim srv_percentage As Decimal
        Dim srv_amount As Decimal
    End Structure
    Public Enum pos_job_order_type_id
        Sales_order = 1
        Return_order = 2
        ' The order-mode kinds (pos_job_order_mode_list.assign_to) that frm_select_job_order_mode
        ' handles: 3 tables, 4 car, 6 live healthy and 7 customer (both pick a customer).
        Dine_In = 3
        pick_up = 4
        Sales_return = 6
        Table_reservation = 7
    End Enum
    ''' <summary>
    ''' Saves a whole order from a DataSet shaped like load_pos_job_order's result (tables order,
    ''' car, tran, booking, payment) in one ReadCommitted transaction, and returns the reloaded
    ''' order. The connection must already be open, because BeginTransaction runs at once, and the
    ''' Using block disposes it at the end. Every step below shares one command bound to that
    ''' transaction, so one Commit covers the shift, header, lines, bookings, payments and stock.
    ''' </summary>
    Public Function submit_job_order(cn As SqlClient.SqlConnection, ByVal dst_job_order As DataSet, total_bill As Decimal, service_charge As Decimal,
                                     pos_job_order_type_id As pos_job_order_type_id,
                                     open_drawer_master_id As Integer, Optional Re_settle As Boolean = False,
                                     Optional original_invoice As Original_invoice_details = Nothing, Optional Delete_Old_Tran As Boolean = False,
                                     Optional _SubmitMode As SubmitMode = SubmitMode.None) As Submit_status
        'this function update job order information and settled 

        Using cn
            'begin transaction
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            ' Every statement below runs on cmd inside this transaction, so a failure before
            ' Commit can undo all of them together.
            Dim transaction As SqlClient.SqlTransaction = cn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted, "submit_job_order")
            cmd.Connection = cn
            cmd.Transaction = transaction
            Try
                'declare variables
                Dim str_row_count As String
                Dim price_list_master_id As Integer = 0
                ' The price list comes from the first tran row only; a value of 0 means none and
                ' is sent as NULL further down.
                If dst_job_order.Tables.Count > 0 AndAlso dst_job_order.Tables("tran").Rows.Count > 0 Then
                    price_list_master_id = dst_job_order.Tables("tran").Rows(0)("price_list_master_id")
                End If
                Dim job_order_ref As String

                Dim job_order_id As Integer
                ' The order table needs at least one row. Its first row is the header that is
                ' saved and that later receives the new id.
                Dim dr As DataRow = dst_job_order.Tables("order").Rows(0)
                job_order_id = IsNull(dr("job_order_id"), 0)
                ' A new order (id 0 or below) gets a fresh reference from generate_job_order_ref
                ' inside the same transaction; an existing order keeps its stored reference.
                If job_order_id <= 0 Then
                    job_order_ref = generate_job_order_ref(transaction, cmd)
                Else
                    job_order_ref = dr("job_order_ref")
                End If
                ' Runs before Sales_Date is used for the shift date, the header and each line, so
                ' all of them get the same value.
                Set_Sales_Date()

                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.Text
                ' If no shift row exists for this sales day and terminal, a new one is inserted
                ' with the branch's highest id plus one. Otherwise the highest shift id of this
                ' branch for the same sales day and terminal is taken.
                str_row_count = "declare @counter int ;set @counter = (select count(*) from pos_shift_master where convert(datetime,pos_shift_date)=convert(datetime,@pos_shift_date) and sys_pos_id=@sys_pos_id);"
                str_row_count += "if @counter =0 begin "
                str_row_count += " set @pos_shift_id = (select isnull(max(pos_shift_id),0) + 1 from pos_shift_master where company_master_id=@company_master_id and  branch_master_id=@branch_master_id ) ;"
                str_row_count += "  insert into pos_shift_master (pos_shift_id,company_master_id, branch_master_id, pos_shift_date, emp_id, sys_pos_id, status) values (@pos_shift_id,@company_master_id, @branch_master_id, @pos_shift_date, @emp_id, @sys_pos_id, @status)  ;"
                str_row_count += " end "
                str_row_count += " If @counter > 0 begin  "
                str_row_count += " set @pos_shift_id = (select max(pos_shift_id) from pos_shift_master where company_master_id=@company_master_id And  branch_master_id=@branch_master_id And convert(datetime,pos_shift_date)=convert(datetime,@pos_shift_date) And sys_pos_id=@sys_pos_id );"
                str_row_count += "  End "
                cmd.CommandText = str_row_count
                'find
                cmd.Parameters.Add("@pos_shift_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                ' Both branches of the batch assign @pos_shift_id, so this seed is always
                ' replaced. It is sent only because the parameter is input-output.
                cmd.Parameters("@pos_shift_id").Value = mymodule.pos_shift_id
                cmd.Parameters.Add("@company_master_id", company_master_id)
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                ' The date is cut to midnight so every sale of one day matches the same shift row;
                ' the batch compares both sides as datetime.
                cmd.Parameters.Add("@pos_shift_date", Format(CDate(Sales_Date), "yyyy-MM-dd 00:00:00.000"))
                cmd.Parameters.Add("@emp_id", login_emp_id)
                cmd.Parameters.Add("@sys_pos_id", pos_id)
                cmd.Parameters.Add("@status", "1")
                cmd.ExecuteNonQuery()
                ' The shift id read back here goes on the header, and it is copied into
                ' mymodule.pos_shift_id only after a successful commit.
                Dim pos_shift_id As Integer = cmd.Parameters("@pos_shift_id").Value
                'check if entry currently exists or update
                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.Text
                cmd.CommandText = Get_update_pos_job_order_master()
                'find
                cmd.Parameters.Add("@job_order_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cmd.Parameters("@job_order_id").Value = job_order_id
                cmd.Parameters.Add("@job_order_ref", job_order_ref)
                cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
                cmd.Parameters.Add("@job_order_mode_id", dr("job_order_mode_id"))
                cmd.Parameters.Add("@job_order_status_id", dr("job_order_status_id"))
                cmd.Parameters.Add("@job_order_discount", IsNull(dr("job_order_discount"), 0))
                cmd.Parameters.Add("@job_order_service_charge", IsNull(dr("job_order_service_charge"), 0))
                ' When the row has no employee, the logged-in employee is stored instead.
                cmd.Parameters.Add("@emp_id", IsNull(dr("emp_id"), login_emp_id))
                ' Cover is always saved as 1, whatever the row holds.
                cmd.Parameters.Add("@cover", 1)
                cmd.Parameters.Add("@pos_job_order_type_id", pos_job_order_type_id)
                cmd.Parameters.Add("@job_order_amt", dr("job_order_amt"))
                cmd.Parameters.Add("@customer_id", dr("customer_id"))
                cmd.Parameters.Add("@address_id", dr("address_id"))
                cmd.Parameters.Add("@job_order_alias", dr("job_order_alias"))
                cmd.Parameters.Add("@job_order_comment", dr("job_order_comment"))
                cmd.Parameters.Add("@job_order_tran_amt", dr("job_order_tran_amt"))
                cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
                cmd.Parameters.Add("@company_master_id", dr("company_master_id"))
                cmd.Parameters.Add("@emp_waiter_id", dr("emp_waiter_id"))
                cmd.Parameters.Add("@fire", dr("fire"))
                cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)

                cmd.Parameters.Add("@sys_pos_id", pos_id)
                ' Any payment row marks the order as paid (1); with no payment rows it is saved as
                ' unpaid (0).
                If dst_job_order.Tables("payment").Rows.Count > 0 Then
                    cmd.Parameters.Add("@paid_status", 1)
                Else
                    cmd.Parameters.Add("@paid_status", 0)
                End If
                ' The drawer branch is the current global branch, not the order row's branch, so
                ' an order from another branch that is settled here records this branch as its
                ' drawer.
                cmd.Parameters.Add("@drawer_branch_master_id", branch_master_id)
                If price_list_master_id > 0 Then
                    cmd.Parameters.Add("@price_list_master_id", price_list_master_id)
                Else
                    ' No price list found on the first line is stored as NULL rather than 0.
                    cmd.Parameters.Add("@price_list_master_id", DBNull.Value)
                End If

                cmd.Parameters.Add("@vat_amt", dr("vat_amt"))
                cmd.Parameters.Add("@sales_date", Sales_Date)
                cmd.ExecuteNonQuery()
                ' The id is written back to the order row, so the lines, payments and bookings
                ' below and the reload after commit all use the saved id.
                job_order_id = cmd.Parameters("@job_order_id").Value
                dr("job_order_id") = job_order_id
                ' Car numbers are replaced as a whole. The existing rows are deleted, then each
                ' car row of the DataSet is written again with an empty reference.
                delete_pos_job_order_car_no_list(transaction, cmd, job_order_id)
                Dim dr_car As DataRow
                For Each dr_car In dst_job_order.Tables("car").Rows
                    update_pos_job_order_car_no_list(transaction, cmd, job_order_id, dr_car, "")
                Next

                ' With Delete_Old_Tran the saved lines are wiped first, and the tran loop below
                ' then writes only rows marked new or discount.
                If Delete_Old_Tran Then

                    cmd.Parameters.Clear()
                    cmd.CommandType = CommandType.Text

                    ' Modifiers are deleted before their lines because they are found through the
                    ' lines' job_order_tran_id.
                    cmd.CommandText = "delete pos_job_order_modifiers where job_order_tran_id In (Select job_order_tran_id  from pos_job_order_tran where job_order_id=@job_order_id and branch_master_id=@branch_master_id) ;delete pos_job_order_tran where branch_master_id=@branch_master_id and  job_order_id=@job_order_id;"
                    cmd.Parameters.Add("@job_order_id", job_order_id)
                    cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
                    cmd.Parameters.Add("@job_order_ref", dr("job_order_ref"))

                    cmd.ExecuteNonQuery()
                End If

                Dim current_row As DataRow
                Dim status_str As String
                ' Only main lines (type 1) are walked here. Modifier rows share the tran table and
                ' are saved by update_pos_job_order_tran under their parent line.
                For Each current_row In dst_job_order.Tables("tran").Select(" job_order_tran_type_id  = 1")
                    status_str = current_row("status").ToString.ToLower
                    ' The status is lower-cased first. New rows are inserted and discount rows are
                    ' updated in place; old and deleted rows are left as they are in the database.
                    Select Case status_str
                        Case "new"

                            update_pos_job_order_tran(transaction, cmd, current_row, job_order_id, dst_job_order, pos_job_order_type_id, original_invoice, _SubmitMode)
                        Case "old"

                        Case "deleted"

                        Case "discount"

                            update_pos_job_order_tran(transaction, cmd, current_row, job_order_id, dst_job_order, pos_job_order_type_id, original_invoice, _SubmitMode)

                    End Select

                Next
                Select Case _SubmitMode

                    Case SubmitMode.None
                        'do nothing

                    Case SubmitMode.Split

                        ' Split: every saved line of this order is flagged as printed.
                        cmd.Parameters.Clear()
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = "update pos_job_order_tran Set printed=1 where job_order_id =@job_order_id and branch_master_id=@branch_master_id; "
                        cmd.Parameters.Add("@job_order_id", job_order_id)
                        cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
                        cmd.ExecuteNonQuery()
                    Case SubmitMode.Merge
                        ' Merge: str(0) is the source order id and str(1) its branch, so "15|2"
                        ' zeroes the totals of order 15 in branch 2 and removes its bookings. The
                        ' value is cleared right after, so a later save does not repeat the merge.
                        If Not IsNothing(MergeOrderDetails) Then
                            Dim str() As String = MergeOrderDetails.Split("|")
                            cmd.Parameters.Clear()
                            cmd.CommandType = CommandType.Text
                            str_row_count = ""
                            str_row_count += "update pos_job_order_master set job_order_amt=0,job_order_discount=0,job_order_service_charge=0,job_order_tran_amt=0,vat_amt=0 where job_order_id =@job_order_id and branch_master_id=@branch_master_id;"
                            str_row_count += "delete from pos_job_order_book where job_order_id =@job_order_id and branch_master_id=@branch_master_id"
                            cmd.CommandText = str_row_count
                            cmd.Parameters.Add("@job_order_id", str(0))
                            cmd.Parameters.Add("@branch_master_id", str(1))
                            cmd.ExecuteNonQuery()
                            MergeOrderDetails = Nothing
                        End If

                End Select
                ' Only the first booking row is saved and linked to the order.
                If dst_job_order.Tables.Count > 0 AndAlso dst_job_order.Tables("booking").Rows.Count > 0 Then
                    update_pos_book_master(transaction, cmd, dst_job_order.Tables("booking").Rows(0), job_order_id)

                End If
                'Delete all old settel in case of ReSettle
                If Re_settle Then
                    ' The payment detail tables are cleared before the payment table itself. All
                    ' of this runs before the payment loop, so the loop writes the complete new
                    ' set of payments.
                    cmd.Parameters.Clear()
                    cmd.CommandText = "delete   pos_job_order_payment_customer where  job_order_id=@job_order_id And branch_master_id=@branch_master_id And company_master_id=@company_master_id;" &
                        "delete pos_job_order_payment_employee where  job_order_id=@job_order_id And branch_master_id=@branch_master_id And company_master_id=@company_master_id;" &
                        "delete pos_job_order_payment_voucher where  job_order_id=@job_order_id And branch_master_id=@branch_master_id And company_master_id=@company_master_id;" &
                        "delete pos_job_order_payment where job_order_id=@job_order_id And branch_master_id=@branch_master_id And company_master_id=@company_master_id"

                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Add("@job_order_id", job_order_id)
                    cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
                    cmd.Parameters.Add("@company_master_id", dr("company_master_id"))
                    cmd.ExecuteNonQuery()

                End If
                Dim dr_payment As DataRow
                ' Each payment row is saved, and each save also sets the order's call-centre
                ' status to Paid.
                For Each dr_payment In dst_job_order.Tables("payment").Rows
                    update_pos_job_order_payment(transaction, cmd, job_order_id, dr_payment, "", open_drawer_master_id, Re_settle)
                Next
                cmd.Parameters.Clear()
                ' The header discount is recomputed as the sum of line_discount over the saved
                ' lines of this drawer branch, so lines with 0.500 and 1.000 give 1.500. With no
                ' lines the SUM is NULL, and so is the discount. This runs after the lines because
                ' the per-line batch only refreshes VAT and amounts.
                cmd.CommandText = "update pos_job_order_master set pos_job_order_master.job_order_discount = (select sum(pos_job_order_tran.line_discount) from pos_job_order_tran where pos_job_order_tran.job_order_id=@job_order_id and pos_job_order_tran.drawer_branch_master_id=@branch_master_id)
where pos_job_order_master.job_order_id=@job_order_id and drawer_branch_master_id=@branch_master_id;"
                cmd.CommandType = CommandType.Text

                cmd.Parameters.Add("@job_order_id", job_order_id)
                cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
                cmd.Parameters.Add("@company_master_id", dr("company_master_id"))
                cmd.ExecuteNonQuery()
                If Re_settle Then
                    cmd.Parameters.Clear()
                    ' A resettled order is set back to synched=0 after its payments were
                    ' rewritten.
                    cmd.CommandText = "update pos_job_order_master set synched=0 where  job_order_id=@job_order_id And branch_master_id=@branch_master_id And company_master_id=@company_master_id;"
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Add("@job_order_id", job_order_id)
                    cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
                    cmd.Parameters.Add("@company_master_id", dr("company_master_id"))
                    cmd.ExecuteNonQuery()
                End If

                ' Stock deduction runs on the same command and transaction, before Commit.
                pos_minus_stock(cmd, dst_job_order, job_order_id, dr("branch_master_id"), Default_Inventory_master_id)

                transaction.Commit()
                transaction.Dispose()
                cmd.Dispose()
                GC.Collect()
                Dim st As New Submit_status
                ' The shared shift id changes only after the commit has succeeded.
                mymodule.pos_shift_id = pos_shift_id
                ' load_pos_job_order receives this connection and closes and disposes it. If that
                ' load fails it returns Nothing, and a copy of the submitted DataSet is returned
                ' instead.
                Dim dst_loaded As DataSet = load_pos_job_order(job_order_id, Nothing, dst_job_order, dr("branch_master_id"), cn)
                st.dst = If(IsNothing(dst_loaded), dst_job_order.Copy, dst_loaded.Copy)
                dst_job_order.Dispose()
                ' AcceptChanges marks every returned row as unchanged, so only edits made after
                ' this show up as changes.
                st.dst.AcceptChanges()

                cn.Dispose()

                st.Status = True
                MergeOrderDetails = Nothing
                Return st

            Catch ex As Exception
                ' Any failure clears the merge request, shows the error, tries a rollback and
                ' returns Nothing; if the rollback also fails, that is shown as a second message.
                MergeOrderDetails = Nothing
                MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Try
                    MergeOrderDetails = Nothing
                    transaction.Rollback()
                Catch ex3 As Exception
                    MergeOrderDetails = Nothing
                    MsgBox(ex3, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End Try
                Return Nothing
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Builds the seven SELECTs that load_pos_job_order runs as one batch. Their order fixes the
    ''' table names assigned there: header, car numbers, lines, bookings, payments, modifiers and
    ''' delivery address. Every result set adds status 'old', which submit_job_order skips when
    ''' saving. The line and modifier sets add from_tran 0 for the return link.
    ''' </summary>
    Public Function Get_Load_Order_SQL() As String
        Dim sql As String

        sql += "SELECT     job_order_id, branch_master_id, company_master_id, job_order_ref, pos_shift_id, job_order_mode_id, job_order_status_id, job_order_tran_amt, job_order_service_charge, job_order_discount,                        job_order_amt, emp_id, job_order_alias, job_order_comment, customer_id, address_id, last_modifiy_emp_id, last_modifiy_stamp, stamp, paid_status, cover, pos_job_order_type_id, modifiy_date,                        emp_waiter_id, drawer_branch_master_id, fire, job_order_cost, price_list_master_id, vat_amt, sales_date, open_drawer_master_id, sys_pos_id, 'old' AS status,                           (SELECT     TOP (1) job_order_mode_en_name                             FROM          dbo.pos_job_order_mode_list                             WHERE      (job_order_mode_id = dbo.pos_job_order_master.job_order_mode_id)) AS job_order_mode_en_name,                           (SELECT     TOP (1) job_order_mode_ar_name                             FROM          dbo.pos_job_order_mode_list AS pos_job_order_mode_list_1                             WHERE      (job_order_mode_id = dbo.pos_job_order_master.job_order_mode_id)) AS job_order_mode_ar_name,                           (SELECT     TOP (1) emp_name                             FROM          dbo.hr_employee_master                             WHERE      (emp_id = dbo.pos_job_order_master.emp_id)) AS emp_name, cover AS Expr1, emp_waiter_id AS Expr2,                           (SELECT     TOP (1) emp_name                             FROM          dbo.hr_employee_master AS hr_employee_master_1                             WHERE      (emp_id = dbo.pos_job_order_master.emp_waiter_id)) AS waiter_name, ISNULL(vat_amt, 0) AS vat_amt FROM         dbo.pos_job_order_master WHERE     (job_order_id = @job_order_id) AND (branch_master_id = @branch_master_id)   "

        sql += "select * ,'old' as status from pos_job_order_car_no_list		where job_order_id=@job_order_id and branch_master_id=@branch_master_id ;"

        ' Lines come with their unit names, the path of the first kitchen printer listed for the
        ' item, and modifires_amt fixed at 0.000. The inner joins mean a line whose unit or item
        ' is missing from the master tables is not loaded.
        sql += "SELECT isnull(stickered,0) as stickered,ISNULL(pos_job_order_tran.tax_group_id,0) AS tax_group_id,0.000 as modifires_amt, inv_item_master.modifire_group_id,  isnull(pos_job_order_tran.stnd_cost,0) as cost , pos_job_order_tran.job_order_tran_id, pos_job_order_tran.job_order_id, pos_job_order_tran.item_master_id, pos_job_order_tran.barcode_master_id,                        pos_job_order_tran.barcode, pos_job_order_tran.qty, pos_job_order_tran.unit_price, pos_job_order_tran.line_discount, pos_job_order_tran.unit_master_id,                        pos_job_order_tran.job_order_tran_type_id, pos_job_order_tran.job_order_tran_status_id, pos_job_order_tran.emp_id, inv_unit_master.unit_master_en_name,                        inv_unit_master.unit_master_ar_name, pos_job_order_tran.price_list_master_id                       , 'old' AS status, pos_job_order_tran.barcode_name,                           (SELECT     pos_kitchen_printer_path                             FROM          pos_kitchen_printer_master                             WHERE      (pos_kitchen_printer_id =                                                        (SELECT     TOP (1) pos_kitchen_printer_id                                                          FROM          pos_kitchen_printer_items                                                          WHERE      (item_master_id = pos_job_order_tran.item_master_id)))) AS printer,                           (SELECT     emp_name                             FROM          hr_employee_master                             WHERE      (emp_id = pos_job_order_tran.emp_id)) AS emp_name, pos_job_order_tran.item_master_en_name, pos_job_order_tran.item_master_ar_name,                        pos_job_order_tran.net_price, inv_item_master.item_code,                        pos_job_order_tran.branch_master_id, pos_job_order_tran.company_master_id,                         isnull(pos_job_order_tran.printed,0) as printed ,pos_job_order_tran.drawer_branch_master_id,0 as from_tran,isnull(pos_job_order_tran.vat_amt,0) as vat_amt,isnull(inv_item_master.vat_mode,0) as vat_mode ,pos_job_order_tran.createdaetime FROM         pos_job_order_tran INNER JOIN                       inv_unit_master ON pos_job_order_tran.unit_master_id = inv_unit_master.unit_master_id INNER JOIN                       inv_item_master ON pos_job_order_tran.item_master_id = inv_item_master.item_master_id WHERE     (pos_job_order_tran.job_order_id = @job_order_id) AND  (pos_job_order_tran.branch_master_id = @branch_master_id)   ;"

        sql += "SELECT      (select company_diagram_en_name from sys_company_diagram where sys_section_component_master.company_diagram_id= sys_company_diagram.company_diagram_id) as company_diagram_en_name  , (select company_diagram_ar_name from sys_company_diagram where sys_section_component_master.company_diagram_id= sys_company_diagram.company_diagram_id) as company_diagram_ar_name  ,pos_job_order_book.book_master_id, pos_book_master.customer_id, pos_book_master.from_date, pos_book_master.to_date,                        sys_section_component_master.section_component_en_caption, sys_section_component_master.section_component_ar_caption, pos_book_master.section_component_id,                        pos_book_master.guest_count, 'old' AS status, pos_job_order_book.tran_id FROM         pos_job_order_book INNER JOIN                       pos_book_master ON pos_job_order_book.book_master_id = pos_book_master.book_master_id INNER JOIN                       sys_section_component_master ON pos_book_master.section_component_id = sys_section_component_master.section_component_id WHERE     (pos_job_order_book.job_order_id = @job_order_id) and  (pos_job_order_book. branch_master_id=@branch_master_id)   ;"

        ' Customer and employee credit details are reached through left outer joins, so a payment
        ' without them still loads with those columns NULL. The payment type and cashier use inner
        ' joins and must exist.
        sql += "SELECT        dbo.pos_job_order_payment.job_payment_id, dbo.pos_job_order_payment.job_order_id, dbo.pos_job_order_payment.paid, dbo.pos_job_order_payment.net_amt, dbo.pos_job_order_payment.rounding,                           dbo.pos_job_order_payment.pos_shift_id, dbo.pos_job_order_payment.emp_id, dbo.pos_job_order_payment.branch_payment_type_id, dbo.pos_job_order_payment.acc_id,                           dbo.pos_job_order_payment.journal_id, dbo.pos_job_order_payment.assign_to, dbo.sys_branch_payment_type_master.branch_payment_type_en_name,                           dbo.sys_branch_payment_type_master.branch_payment_type_ar_name, 'old' AS status, dbo.pos_job_order_payment.payment_type_rate, dbo.sl_customer_master.customer_name_en,                           hr_employee_master_1.emp_name, hr_employee_master_1.emp_id AS employee_id, dbo.sl_customer_master.customer_id, dbo.sys_branch_payment_type_master.decimal,                           dbo.pos_job_order_payment.pos_job_order_type_id, dbo.pos_job_order_payment.open_drawer_master_id, dbo.pos_job_order_payment.branch_master_id, dbo.pos_job_order_payment.company_master_id,                              (SELECT        voucher_no                                FROM            dbo.pos_job_order_payment_voucher                                WHERE        (dbo.pos_job_order_payment.job_payment_id = job_payment_id) AND (dbo.pos_job_order_payment.branch_master_id = branch_master_id) AND                                                           (dbo.pos_job_order_payment.job_order_id = job_order_id)) AS voucher_no, dbo.hr_employee_master.emp_name AS cashier_name,pos_job_order_payment_customer.card_ref  FROM            dbo.pos_job_order_payment INNER JOIN                          dbo.sys_branch_payment_type_master ON dbo.pos_job_order_payment.branch_payment_type_id = dbo.sys_branch_payment_type_master.branch_payment_type_id INNER JOIN                          dbo.hr_employee_master ON dbo.pos_job_order_payment.emp_id = dbo.hr_employee_master.emp_id LEFT OUTER JOIN                          sl_customer_master INNER JOIN                          pos_job_order_payment_customer ON sl_customer_master.customer_id = pos_job_order_payment_customer.customer_id ON                           pos_job_order_payment.job_order_id = pos_job_order_payment_customer.job_order_id AND                           pos_job_order_payment.branch_master_id = pos_job_order_payment_customer.branch_master_id AND                           dbo.pos_job_order_payment.job_payment_id = dbo.pos_job_order_payment_customer.job_payment_id LEFT OUTER JOIN                          dbo.hr_employee_master AS hr_employee_master_1 INNER JOIN                          dbo.pos_job_order_payment_employee ON hr_employee_master_1.emp_id = dbo.pos_job_order_payment_employee.emp_id ON                           dbo.pos_job_order_payment.company_master_id = dbo.pos_job_order_payment_employee.company_master_id AND                           dbo.pos_job_order_payment.job_order_id = dbo.pos_job_order_payment_employee.job_order_id AND                           dbo.pos_job_order_payment.branch_master_id = dbo.pos_job_order_payment_employee.branch_master_id WHERE        (dbo.pos_job_order_payment.job_order_id = @job_order_id) AND (dbo.pos_job_order_payment.branch_master_id = @branch_master_id)  ;"

        ' Modifier quantity is returned as modifiers_qty, the column update_pos_job_order_tran
        ' reads when saving. Rows are matched to their line by tran id, branch, company and drawer
        ' branch.
        sql += "SELECT   ISNULL(pos_job_order_tran.tax_group_id,0) AS tax_group_id,pos_job_order_modifiers.barcode_master_id,isnull(pos_job_order_modifiers.cost,0) as cost,  pos_job_order_modifiers.job_order_modifier_id, pos_job_order_modifiers.job_order_tran_id, pos_job_order_modifiers.item_master_id,                        pos_job_order_modifiers.qty AS modifiers_qty, pos_job_order_modifiers.unit_price, pos_job_order_modifiers.unit_master_id,                        pos_job_order_modifiers.job_order_tran_type_id, 'old' AS status, inv_unit_master.unit_master_en_name, inv_unit_master.unit_master_ar_name,                        ISNULL(pos_job_order_modifiers.pos_modifier_alt_name, '') AS pos_modifier_alt_name, pos_job_order_modifiers.item_master_en_name,                        pos_job_order_modifiers.item_master_ar_name,  pos_job_order_tran.job_order_id,                        pos_job_order_modifiers.branch_master_id, pos_job_order_modifiers.company_master_id,                       pos_job_order_modifiers.drawer_branch_master_id,0 as from_tran,pos_job_order_modifiers.factor,isnull(pos_job_order_modifiers.vat_amt,0) as vat_amt FROM         pos_job_order_modifiers INNER JOIN                       inv_unit_master ON pos_job_order_modifiers.unit_master_id = inv_unit_master.unit_master_id INNER JOIN                       pos_job_order_tran ON pos_job_order_modifiers.job_order_tran_id = pos_job_order_tran.job_order_tran_id AND                        pos_job_order_modifiers.branch_master_id = pos_job_order_tran.branch_master_id AND                        pos_job_order_modifiers.company_master_id = pos_job_order_tran.company_master_id WHERE     (pos_job_order_modifiers.job_order_tran_id IN                           (SELECT     job_order_tran_id                             FROM          pos_job_order_tran AS pos_job_order_tran_1  WHERE      (job_order_id = @job_order_id)  AND (pos_job_order_tran.branch_master_id = @branch_master_id)   and pos_job_order_modifiers.drawer_branch_master_id=pos_job_order_tran .drawer_branch_master_id))                             and  (pos_job_order_tran.branch_master_id = @branch_master_id)                               and  (pos_job_order_tran.job_order_id = @job_order_id)                              and pos_job_order_modifiers.drawer_branch_master_id=pos_job_order_tran .drawer_branch_master_id ;"

        ' The delivery set returns the order's customer, address, city service settings and member
        ' details.
        sql += " SELECT   pos_job_order_master.customer_id,  sys_address_master.address_id, sys_address_master.country_id, sys_address_master.city_id, sys_address_master.area_id, sys_address_master.block,  sys_address_master.road, sys_address_master.building, sys_address_master.flat, sys_address_master.fax, sys_address_master.mobile, sys_address_master.phone, sys_address_master.email, sys_address_master.website, sys_address_master.other, sys_country_master.country_en_name, sys_country_master.country_ar_name,  sys_city_master.city_en_name, sys_city_master.city_ar_name, sys_area_master.area_en_name, sys_area_master.area_ar_name, sl_customer_master.cr_no, sl_customer_master.customer_name_en, sl_customer_master.customer_name_ar, pos_job_order_master.job_order_id, pos_job_order_master.job_order_ref, sys_city_master.srv_percentage, sys_city_master.srv_amount, sys_branch_master.branch_master_en_name, sys_branch_master.company_master_id,pos_job_order_master.branch_master_id, sys_address_master.startdate, sys_address_master.end_date, sys_address_master.Saturday, sys_address_master.Sunday, sys_address_master.Monday, sys_address_master.Tuesday, sys_address_master.Wednesday, sys_address_master.Thursday, sys_address_master.Friday, sys_address_master.duration, sys_member_master.member_en_name, sys_member_master.member_ar_name, sys_member_master.credit_limit,          sys_member_master.discount_perc, sys_member_master.point_system, sys_member_master.reservation_delay_time FROM         sys_member_master RIGHT OUTER JOIN     pos_job_order_master INNER JOIN   sl_customer_master ON pos_job_order_master.customer_id = sl_customer_master.customer_id ON sys_member_master.member_ref = sl_customer_master.member_ref LEFT OUTER JOIN   sys_country_master RIGHT OUTER JOIN  sys_branch_master RIGHT OUTER JOIN                       sys_city_master ON sys_branch_master.branch_master_id = sys_city_master.branch_master_id RIGHT OUTER JOIN                       sys_area_master RIGHT OUTER JOIN                       sys_address_master ON sys_area_master.area_id = sys_address_master.area_id ON sys_city_master.city_id = sys_address_master.city_id ON                        sys_country_master.country_id = sys_address_master.country_id ON pos_job_order_master.address_id = sys_address_master.address_id   "

        ' The WHERE requires the address to match the order's address_id, so an order without an
        ' address gives no delivery row.
        sql += " WHERE     (sys_address_master.address_id = pos_job_order_master.address_id) AND (pos_job_order_master.branch_master_id = @branch_master_id)  AND (pos_job_order_master.job_order_id = @job_order_id) and       (pos_job_order_master.job_order_id = @job_order_id)    and pos_job_order_master.branch_master_id=@branch_master_id ;"
        Return sql
    End Function
    ''' <summary>
    ''' Reloads one order into a new DataSet with named tables and, when a grid is given, binds the
    ''' lines to it. If sqlcon is Nothing a new connection comes from Get_Connection. Either way the
    ''' connection is closed and disposed at the end, so a caller must not reuse one it passed in.
    ''' On an error the message box shows and Nothing is returned.
    ''' </summary>
    Public Function load_pos_job_order(ByVal job_order_id As Integer, ByVal dg As DataGridView, ByVal dstjoborder As DataSet,
                                       ByVal branch_master_id As Integer, ByVal sqlcon As SqlConnection, Optional Display_Time As Boolean = False) As DataSet
        Try

            dstjoborder = New DataSet
            If IsNothing(sqlcon) Then
                sqlcon = Get_Connection()

            End If
            Dim sql As String = Get_Load_Order_SQL()
            Dim command As New SqlCommand(sql, sqlcon)
            command.CommandType = CommandType.Text
            command.Parameters.Add("@job_order_id", job_order_id)
            ' dstjoborder was just replaced by an empty DataSet, so this check finds no tables and
            ' the branch_master_id argument is the value used.
            If dstjoborder.Tables.Count > 0 Then
                If dstjoborder.Tables("order").Rows.Count > 0 Then
                    command.Parameters.Add("@branch_master_id", dstjoborder.Tables("order").Rows(0)("branch_master_id"))

                Else
                    command.Parameters.Add("@branch_master_id", branch_master_id)
                End If

            Else
                command.Parameters.Add("@branch_master_id", branch_master_id)
            End If

            Dim adp As New SqlDataAdapter(command)
            ' Fill names the results load_pos_job_order, load_pos_job_order1 and so on. They are
            ' renamed by position below, so the SELECT order in Get_Load_Order_SQL must not
            ' change.
            adp.Fill(dstjoborder, "load_pos_job_order")
            dstjoborder.Tables(0).TableName = "order"
            dstjoborder.Tables(1).TableName = "car"
            dstjoborder.Tables(2).TableName = "tran"
            dstjoborder.Tables(3).TableName = "booking"
            dstjoborder.Tables(4).TableName = "payment"
            dstjoborder.Tables(5).TableName = "modifiers"
            dstjoborder.Tables(6).TableName = "delivery"
            ' Modifier rows are appended to tran, which gains their extra columns, since Fill sets
            ' no primary keys to match on. Lines and modifiers then share one table and are told
            ' apart by job_order_tran_type_id, which submit_job_order and
            ' update_pos_job_order_tran rely on.
            dstjoborder.Tables("tran").Merge(dstjoborder.Tables("modifiers"), True, MissingSchemaAction.Add)

            dstjoborder.AcceptChanges()
            'method 1
            If Not IsNothing(dg) Then
                ' Binding to the DataSet with DataMember tran shows line rows and modifier rows
                ' together.
                dg.DataSource = dstjoborder
                dg.DataMember = "tran"
                Dim c As DataGridViewColumn
                ' Every column is hidden first; afterwards only the name, quantity, price,
                ' discount and employee columns are shown again.
                For Each c In dg.Columns
                    c.Visible = False

                Next
                If dg.Columns.Count > 0 Then


                    ' Language 2 shows the English name column with English headers and a
                    ' left-to-right layout. Any other id shows the Arabic name with Arabic headers
                    ' and a right-to-left layout.
                    Select Case default_language_master_id

                        Case 2
                            dg.Columns("item_master_en_name").Visible = True
                            dg.Columns("item_master_en_name").HeaderText = "Name"

                            dg.Columns("qty").HeaderText = "Qty"
                            dg.Columns("net_price").HeaderText = "Price"
                            dg.RightToLeft = RightToLeft.No
                            ' The employee column is moved to the last display position in both
                            ' languages.
                            dg.Columns("emp_name").DisplayIndex = dg.Columns.Count - 1
                            dg.Columns("emp_name").Visible = True

                        Case Else
                            dg.Columns("item_master_ar_name").Visible = True
                            dg.Columns("item_master_ar_name").HeaderText = "الصــــنف"
                            dg.Columns("qty").HeaderText = "الكمية"
                            dg.Columns("net_price").HeaderText = "السعر"
                            dg.Columns("line_discount").HeaderText = "الخصم"
                            dg.RightToLeft = RightToLeft.Yes
                            dg.Columns("emp_name").DisplayIndex = dg.Columns.Count - 1
                            dg.Columns("emp_name").Visible = True
                            dg.Columns("emp_name").HeaderText = "الموظف"
                    End Select
                    dg.Columns("qty").Visible = True
                    dg.Columns("qty").Width = 80
                    dg.Columns("qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    dg.Columns("net_price").Visible = True
                    dg.Columns("net_price").Width = 80
                    dg.Columns("net_price").DefaultCellStyle.Format = "0.000"
                    dg.Sort(dg.Columns("job_order_modifier_id"), System.ComponentModel.ListSortDirection.Ascending)
                    ' The last Sort call sets the grid's sort column, so rows end up ordered by
                    ' job_order_tran_id, which places modifier rows next to their line.
                    dg.Sort(dg.Columns("job_order_tran_id"), System.ComponentModel.ListSortDirection.Ascending)
                    dg.Columns("line_discount").Visible = True
                    If default_language_master_id = language_master.English Then dg.Columns("line_discount").HeaderText = "Discount"
                    dg.Columns("line_discount").DefaultCellStyle.Format = "0.000"
                    ' The discount column is placed just before the price column.
                    dg.Columns("line_discount").DisplayIndex = dg.Columns("net_price").Index - 1
                    ' Mono shares the width out again as a column's size mode is set, not as columns hide.
                    dg.Columns("net_price").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End If
            End If

            'end method 1


            If Not IsNothing(sqlcon) Then
                ' ClearAllPools empties every pooled connection in the process, not only this one,
                ' before this connection is closed.
                Data.SqlClient.SqlConnection.ClearAllPools()
                sqlcon.Close()
                sqlcon.Dispose()
            End If
            command.Dispose()
            adp.Dispose()


            Return dstjoborder

        Catch ex As Exception


            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Public Function get_update_pos_book_master() As String
        Dim sql As String
        sql += "declare @check int ; set @check = (select count(book_master_id) from pos_book_master where book_master_id=@book_master_id);"
        ' A new booking id is "L" followed by the table's row count plus one, raised until no row
        ' has that id. With 41 rows and no "L42" stored, the new id is "L42".
        sql += "if @check = 0   begin   declare @book_no int ; set @book_no = (SELECT count(*) from pos_book_master )+1 ; while exists (select 1 from pos_book_master where book_master_id = N'L' + convert(varchar(50),@book_no)) set @book_no = @book_no + 1 ; set @book_master_id = N'L' + convert(varchar(50),@book_no) ; "
        sql += "insert into pos_book_master (book_master_id,customer_id,from_date,to_date,section_component_id,company_master_id, branch_master_id,emp_id,guest_count,modifiy_date)  values (@book_master_id, @customer_id,@from_date,@to_date,@section_component_id,@company_master_id ,@branch_master_id,@emp_id,@guest_count,( getdate()));  end  "
        sql += "if @check > 0   begin   update pos_book_master set customer_id=@customer_id,from_date=@from_date,to_date=@to_date, section_component_id=@section_component_id,company_master_id=@company_master_id,branch_master_id=@branch_master_id ,emp_id=@emp_id,guest_count=@guest_count,modifiy_date=(getdate())  where book_master_id=@book_master_id;  end  "
        Return sql
    End Function
    ''' <summary>
    ''' Saves one booking row and links it to the order through update_pos_job_order_book with
    ''' status 1. Company, branch and employee come from the global values, not from the row. On an
    ''' error it rolls back the caller's transaction and shows the message.
    ''' </summary>
    Public Sub update_pos_book_master(transaction As SqlClient.SqlTransaction, cmd As SqlClient.SqlCommand, dr As DataRow, job_order_id As Integer)
        'this function update pos_job_order_book master 
        Try
            'check if entry currently exists or update
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            cmd.CommandText = get_update_pos_book_master()
            ' VarChar 50 with InputOutput, so the generated "L" id fits and is returned.
            cmd.Parameters.Add("@book_master_id", SqlDbType.VarChar, 50).Direction = ParameterDirection.InputOutput

            If dr("status").ToString.ToLower = "new".ToLower Then
                ' A new booking sends "0", which leads to the insert branch unless a booking is
                ' stored under "0".
                cmd.Parameters("@book_master_id").Value = "0"
            Else
                cmd.Parameters("@book_master_id").Value = dr("book_master_id")
            End If


            cmd.Parameters.Add("@customer_id", dr("customer_id"))
            cmd.Parameters.Add("@from_date", dr("from_date"))
            cmd.Parameters.Add("@to_date", dr("to_date"))
            cmd.Parameters.Add("@section_component_id", dr("section_component_id"))
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@guest_count", dr("guest_count"))
            cmd.ExecuteNonQuery()
            Dim book_master_id As String
            ' The returned id, whether new or existing, is the one the link row stores.
            book_master_id = cmd.Parameters("@book_master_id").Value
            cmd.Parameters.Clear()
            cmd.CommandText = "update_pos_job_order_book"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@tran_id", dr("tran_id"))
            cmd.Parameters.Add("@book_master_id", book_master_id)
            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@pos_job_order_book_status_id", 1)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)

            cmd.ExecuteNonQuery()


        Catch ex As Exception
            transaction.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Public Function Get_update_pos_job_order_tran() As String
        Dim sql As String
        sql += "If (@qty < 0) And (@net_price>0) Set @net_price=(@net_price*-1);"
        sql += "Declare @minus int ; "
        sql += " Set @minus = 1 ; "
        sql += "If @qty < 0  Set   @minus = -1 ; "
        sql += "Declare @check int ;Set @check = (Select count(job_order_tran_id) from pos_job_order_tran where job_order_tran_id=@job_order_tran_id And  drawer_branch_master_id=@drawer_branch_master_id And branch_master_id=@branch_master_id And  company_master_id=@company_master_id);"
        sql += "If @check = 0   begin   "
        sql += "If @job_order_tran_id =  0 begin  "
        sql += "Set @job_order_tran_id = (Select isnull(MAX(job_order_tran_id),0)+1 from pos_job_order_tran where  drawer_branch_master_id=@drawer_branch_master_id And  company_master_id=@company_master_id And branch_master_id=@branch_master_id) "
        sql += " End  "
        sql += "insert into pos_job_order_tran (stnd_cost,job_order_tran_id,job_order_id,item_master_id,barcode_master_id,barcode,qty,unit_price,line_discount,unit_master_id,job_order_tran_type_id, job_order_tran_status_id,emp_id,price_list_master_id,barcode_name,item_master_en_name,item_master_ar_name,net_price,branch_master_id,company_master_id,drawer_branch_master_id,vat_amt,sales_date,modifiy_date,vat_mode,tax_group_id,printed) "
        sql += "values (@cost,@job_order_tran_id, @job_order_id,@item_master_id,@barcode_master_id,@barcode,@qty,@unit_price,@line_discount, @unit_master_id,@job_order_tran_type_id,@job_order_tran_status_id,@emp_id,@price_list_master_id,@barcode_name,@item_master_en_name, @item_master_ar_name,@net_price,@branch_master_id,@company_master_id,@drawer_branch_master_id,(@vat_amt*@minus),@sales_date,(getdate()),@vat_mode,@tax_group_id ,@printed);"
        sql += " End "
        sql += " If @check > 0  begin "
        sql += "update pos_job_order_tran Set stnd_cost=@cost,job_order_id=@job_order_id,item_master_id=@item_master_id,barcode_master_id=@barcode_master_id,barcode=@barcode, qty=@qty,unit_price=@unit_price,line_discount=@line_discount,unit_master_id=@unit_master_id,job_order_tran_type_id=@job_order_tran_type_id, job_order_tran_status_id=@job_order_tran_status_id,emp_id=@emp_id,price_list_master_id=@price_list_master_id ,barcode_name=@barcode_name,item_master_en_name=@item_master_en_name,item_master_ar_name=@item_master_ar_name ,net_price=@net_price,modifiy_date=(getdate()) ,vat_amt=(@vat_amt*@minus),vat_mode=@vat_mode,tax_group_id=@tax_group_id,printed=@printed "
        sql += " where job_order_tran_id=@job_order_tran_id And  branch_master_id=@branch_master_id And  company_master_id=@company_master_id And drawer_branch_master_id=@drawer_branch_master_id;  End "
        ' The header then takes vat_amt and job_order_tran_amt as sums over all saved lines of the
        ' order, and job_order_amt as that sum plus the service charge: lines of 10 and -4 with a
        ' service charge of 1 give 6 and 7. The second update must come after the first because it
        ' reads the new job_order_tran_amt.
        sql += "  update pos_job_order_master Set vat_amt = (Select sum(vat_amt) from pos_job_order_tran where branch_master_id=@branch_master_id And  company_master_id=@company_master_id And job_order_id=@job_order_id),job_order_tran_amt = (Select sum(net_price) from pos_job_order_tran where branch_master_id=@branch_master_id And  company_master_id=@company_master_id And job_order_id=@job_order_id)  where branch_master_id=@branch_master_id And  company_master_id=@company_master_id And job_order_id=@job_order_id ;"

        sql += "  update pos_job_order_master Set job_order_amt = (job_order_tran_amt+isnull(job_order_service_charge,0))  where branch_master_id=@branch_master_id And  company_master_id=@company_master_id And job_order_id=@job_order_id ;"

        Return sql
    End Function

    ''' <summary>
    ''' Saves one main line and its new modifiers on the caller's command. A discount row updates
    ''' its existing line by id; any other status inserts a new line. For Return_order the
    ''' quantities are negated and written back into the DataSet rows, and a return link row is
    ''' added when original_invoice names an invoice. On an error it rolls back the caller's
    ''' transaction and shows the message.
    ''' </summary>
    Public Sub update_pos_job_order_tran(ByVal transaction As SqlClient.SqlTransaction, ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow, job_order_id As Integer, ByVal dst_job_order As DataSet, tran_mode As pos_job_order_type_id,
                                         Optional original_invoice As Original_invoice_details = Nothing, Optional ByVal _SubmitMode As mdl_order.SubmitMode = mdl_order.SubmitMode.None)
        'this function update pos_job_order_tran  pos_job_order_modifiers records

        Try
            'check if entry currently exists or update
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            cmd.CommandText = Get_update_pos_job_order_tran()
            'find
            cmd.Parameters.Add("@job_order_tran_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            ' Only a discount row keeps its id and so takes the update path; every other row sends
            ' 0 and is inserted as a new line.
            If dr("status") = "discount" Then
                cmd.Parameters("@job_order_tran_id").Value = dr("job_order_tran_id")
            Else
                cmd.Parameters("@job_order_tran_id").Value = 0
            End If

            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
            cmd.Parameters.Add("@barcode_master_id", IsNull(dr("barcode_master_id"), 0))
            cmd.Parameters.Add("@barcode", IsNull(dr("barcode"), ""))
            cmd.Parameters.Add("@barcode_name", IsNull(dr("barcode_name"), ""))
            ' For a return the negated quantity is also stored back in the row, so the DataSet
            ' shows the sign that was saved.
            Dim qty As Decimal = IsNull(dr("qty"), 0)
            If tran_mode = mdl_order.pos_job_order_type_id.Return_order Then
                qty = qty * -1
                dr("qty") = qty
            End If
            Dim net_price As Decimal = IsNull(dr("net_price"), 0)
            ' A negative quantity with a positive price sends a negative price, the same sign rule
            ' the SQL batch applies.
            If qty < 0 AndAlso IsNull(dr("net_price"), 0) > 0 Then
                net_price = net_price * -1
            End If
            cmd.Parameters.Add("@qty", qty)
            cmd.Parameters.Add("@unit_price", IsNull(dr("unit_price"), 0))
            cmd.Parameters.Add("@line_discount", IsNull(dr("line_discount"), 0))
            ' A line with no unit is saved as unit 1.
            cmd.Parameters.Add("@unit_master_id", IsNull(dr("unit_master_id"), 1))
            cmd.Parameters.Add("@net_price", net_price)
            cmd.Parameters.Add("@job_order_tran_type_id", dr("job_order_tran_type_id"))
            cmd.Parameters.Add("@job_order_tran_status_id", dr("job_order_tran_status_id"))
            cmd.Parameters.Add("@emp_id", dr("emp_id"))
            cmd.Parameters.Add("@price_list_master_id", dr("price_list_master_id"))
            cmd.Parameters.Add("@item_master_en_name", dr("item_master_en_name"))
            cmd.Parameters.Add("@item_master_ar_name", dr("item_master_ar_name"))
            cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr("company_master_id"))
            cmd.Parameters.Add("@drawer_branch_master_id", dr("drawer_branch_master_id"))
            cmd.Parameters.Add("@cost", dr("cost"))
            cmd.Parameters.Add("@vat_amt", dr("vat_amt"))
            cmd.Parameters.Add("@vat_mode", dr("vat_mode"))
            cmd.Parameters.Add("@sales_date", Sales_Date)
            cmd.Parameters.Add("@tax_group_id", IsNull(dr("tax_group_id"), 0))
            cmd.Parameters.Add("@printed", IsNull(dr("printed"), False))
            cmd.ExecuteNonQuery()

            Dim tran_id As Integer
            ' The id the batch kept or generated, used for the return link and as the parent of
            ' the modifiers.
            tran_id = cmd.Parameters("@job_order_tran_id").Value
            ' A line returned from an invoice is kept against the invoice line it came from
            ' (from_tran), whose returned quantity the return screens read back.
            If tran_mode = mdl_order.pos_job_order_type_id.Return_order AndAlso original_invoice.job_order_id <> 0 Then
                cmd.Parameters.Clear()
                cmd.CommandText = "insert into pos_job_order_tran_return (job_order_tran_id, job_order_id, item_master_id, qty, return_job_order_id, branch_master_id, company_master_id, drawer_branch_master_id) values (@job_order_tran_id, @job_order_id, @item_master_id, @qty, @return_job_order_id, @branch_master_id, @company_master_id, @drawer_branch_master_id)"
                ' The link is stored under the original invoice's branch, company and drawer
                ' branch, with the negated return quantity.
                cmd.Parameters.Add("@job_order_tran_id", IsNull(dr("from_tran"), dr("job_order_tran_id")))
                cmd.Parameters.Add("@job_order_id", original_invoice.job_order_id)
                cmd.Parameters.Add("@item_master_id", dr("item_master_id"))
                cmd.Parameters.Add("@qty", qty)
                cmd.Parameters.Add("@return_job_order_id", job_order_id)
                cmd.Parameters.Add("@branch_master_id", original_invoice.branch_master_id)
                cmd.Parameters.Add("@company_master_id", original_invoice.company_master_id)
                cmd.Parameters.Add("@drawer_branch_master_id", original_invoice.drawer_branch_master_id)
                cmd.ExecuteNonQuery()
            End If


            Dim dr_Modifiers_array As DataRow()
            Dim current_dr_Modifiers_array As DataRow
            ' Modifiers are found in the tran table by the row's current job_order_tran_id, before
            ' that field is overwritten with the saved id below. Changing this order would lose
            ' the link to the modifier rows.
            dr_Modifiers_array = dst_job_order.Tables("tran").Select(" job_order_tran_id=" & dr("job_order_tran_id") & " And job_order_tran_type_id In (2,3)")
            For Each current_dr_Modifiers_array In dr_Modifiers_array
                ' Only new modifier rows are saved, each with modifier id 0 and the saved line id
                ' as its parent.
                If current_dr_Modifiers_array("status").ToString.ToLower = "New".ToLower Then

                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Clear()
                    cmd.CommandText = "update_pos_job_order_modifiers"
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@job_order_modifier_id", 0)

                    cmd.Parameters.Add("@job_order_tran_id", tran_id)
                    cmd.Parameters.Add("@item_master_id", current_dr_Modifiers_array("item_master_id"))
                    cmd.Parameters.Add("@factor", current_dr_Modifiers_array("factor"))
                    cmd.Parameters.Add("@job_order_id", job_order_id)

                    Dim _qty As Decimal = current_dr_Modifiers_array("modifiers_qty")
                    If tran_mode = mdl_order.pos_job_order_type_id.Return_order Then
                        _qty = _qty * -1
                        current_dr_Modifiers_array("modifiers_qty") = _qty
                    End If
                    cmd.Parameters.Add("@qty", _qty)
                    cmd.Parameters.Add("@unit_price", current_dr_Modifiers_array("unit_price"))
                    cmd.Parameters.Add("@unit_master_id", current_dr_Modifiers_array("unit_master_id"))
                    cmd.Parameters.Add("@job_order_tran_type_id", current_dr_Modifiers_array("job_order_tran_type_id"))
                    cmd.Parameters.Add("@pos_modifier_alt_name", current_dr_Modifiers_array("pos_modifier_alt_name"))
                    cmd.Parameters.Add("@item_master_en_name", current_dr_Modifiers_array("item_master_en_name"))
                    cmd.Parameters.Add("@item_master_ar_name", current_dr_Modifiers_array("item_master_ar_name"))
                    cmd.Parameters.Add("@barcode_master_id", current_dr_Modifiers_array("barcode_master_id"))
                    cmd.Parameters.Add("@branch_master_id", current_dr_Modifiers_array("branch_master_id"))
                    cmd.Parameters.Add("@company_master_id", current_dr_Modifiers_array("company_master_id"))
                    cmd.Parameters.Add("@drawer_branch_master_id", current_dr_Modifiers_array("drawer_branch_master_id"))
                    cmd.Parameters.Add("@cost", current_dr_Modifiers_array("cost"))

                    cmd.ExecuteNonQuery()
                End If
            Next

            ' The row now carries the saved id, so a later save of this row as a discount row
            ' updates that line.
            dr("job_order_tran_id") = tran_id

        Catch ex As Exception
            transaction.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one payment through update_pos_job_order_payment; a new row sends id 0 and reads the
    ''' assigned id back. Rows with assign_to above 0 also get a credit record. Its creditor is the
    ''' customer for 1 and 6 (6 also sends card_ref), the employee for 2, and 0 otherwise. Drawer
    ''' branch, terminal and sales date come from the global values, and the employee is the
    ''' logged-in one.
    ''' </summary>
    Public Sub update_pos_job_order_payment(ByVal transaction As SqlClient.SqlTransaction, ByVal cmd As SqlClient.SqlCommand, ByVal job_order_id As Integer, ByVal dr As DataRow, job_order_ref As String, open_drawer_master_id As Integer, Optional ByVal Re_settle As Boolean = False)
        'this function update pos_job_order_payment records

        Try
            'check if entry currently exists or update
            cmd.Parameters.Clear()
            cmd.CommandText = "update_pos_job_order_payment"
            cmd.CommandType = CommandType.StoredProcedure
            'find
            cmd.Parameters.Add("@job_payment_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            ' A new payment sends 0 so the procedure assigns an id; an existing one is saved under
            ' its own id.
            If dr("status").ToString.ToLower = "new".ToLower Then
                cmd.Parameters("@job_payment_id").Value = 0
            Else
                cmd.Parameters("@job_payment_id").Value = dr("job_payment_id")
            End If
            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.Parameters.Add("@paid", dr("paid"))
            cmd.Parameters.Add("@net_amt", dr("net_amt"))
            cmd.Parameters.Add("@rounding", dr("rounding"))
            cmd.Parameters.Add("@pos_shift_id", dr("pos_shift_id"))
            cmd.Parameters.Add("@emp_id", login_emp_id)
            cmd.Parameters.Add("@branch_payment_type_id", dr("branch_payment_type_id"))
            cmd.Parameters.Add("@acc_id", dr("acc_id"))
            cmd.Parameters.Add("@journal_id", dr("journal_id"))
            cmd.Parameters.Add("@assign_to", dr("assign_to"))
            cmd.Parameters.Add("@payment_type_rate", dr("payment_type_rate"))
            cmd.Parameters.Add("@pos_job_order_type_id", dr("pos_job_order_type_id"))
            cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr("company_master_id"))

            cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)

            cmd.Parameters.Add("@drawer_branch_master_id", branch_master_id)

            cmd.Parameters.Add("@sys_pos_id", pos_id)
            cmd.Parameters.Add("@sales_date", Sales_Date)


            cmd.ExecuteNonQuery()
            If IsNull(dr("assign_to"), 0) > 0 Then
                Dim job_payment_id As Integer
                ' The output id is read before the parameters are cleared for the credit call.
                job_payment_id = cmd.Parameters("@job_payment_id").Value
                cmd.Parameters.Clear()
                cmd.CommandText = "update_pos_job_order_credit_payment"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@job_order_id", job_order_id)
                cmd.Parameters.Add("@job_payment_id", job_payment_id)
                cmd.Parameters.Add("@assign_to", dr("assign_to"))
                cmd.Parameters.Add("@pos_job_order_type_id", dr("pos_job_order_type_id"))
                cmd.Parameters.Add("@voucher_no", dr("voucher_no"))
                cmd.Parameters.Add("@net_amt", dr("net_amt"))
                cmd.Parameters.Add("@emp_id", login_emp_id)
                ' The creditor is chosen by assign_to, so a value of 3 sends creditor 0 and no
                ' card reference.
                Select Case IsNull(dr("assign_to"), 0)
                    Case 1
                        cmd.Parameters.Add("@creditor_id", dr("customer_id"))
                    Case 2
                        cmd.Parameters.Add("@creditor_id", dr("employee_id"))
                    Case 6
                        cmd.Parameters.Add("@creditor_id", dr("customer_id"))
                        cmd.Parameters.Add("@card_ref", dr("card_ref"))
                    Case Else
                        cmd.Parameters.Add("@creditor_id", 0)
                End Select
                cmd.Parameters.Add("@branch_master_id", dr("branch_master_id"))
                cmd.Parameters.Add("@company_master_id", dr("company_master_id"))
                cmd.ExecuteNonQuery()
            End If
            ' Every saved payment sets the call-centre status to Paid through the same command and
            ' transaction.
            udpate_order_status(cmd, job_order_id, dr("branch_master_id"), Call_centre_order_status.Paid)


        Catch ex As Exception
            transaction.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Asks generate_document_ref for the next reference of document type 11 in the current branch.
    ''' The output parameter is seeded with an empty string and holds up to 50 characters. On an
    ''' error it rolls back and ends with Nothing.
    ''' </summary>
    Public Function generate_job_order_ref(ByVal transaction As SqlClient.SqlTransaction, ByVal cmd As SqlClient.SqlCommand) As String

        Try
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "generate_document_ref"
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@document_type_id", 11)
            cmd.Parameters.Add("@new_doc_ref", SqlDbType.NVarChar, 50).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@new_doc_ref").Value = ""
            cmd.ExecuteNonQuery()
            Return cmd.Parameters("@new_doc_ref").Value
        Catch ex As Exception
            transaction.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function
    ''' <summary>
    ''' Builds the upsert batch for a car-number row keyed by pos_job_order_car_id, branch and
    ''' company. The insert does not set pos_job_order_car_id.
    ''' </summary>
    Public Function update_pos_job_order_car_no_list() As String
        Dim sql As String = ""

        sql = "Declare @check int ; Set @check = (Select count(pos_job_order_car_id) from pos_job_order_car_no_list where pos_job_order_car_id=@pos_job_order_car_id And branch_master_id=@branch_master_id  And company_master_id = @company_master_id);"
        sql += "If @check = 0    begin   insert into pos_job_order_car_no_list (job_order_id,car_no,job_order_ref,branch_master_id,company_master_id,modifiy_date) values  ( @job_order_id,@car_no,@job_order_ref,@branch_master_id,@company_master_id,( getdate()));   End  "
        sql += "If @check > 0   begin   update pos_job_order_car_no_list Set job_order_id=@job_order_id,car_no=@car_no,job_order_ref=@job_order_ref  ,modifiy_date=(getdate()) where pos_job_order_car_id=@pos_job_order_car_id And branch_master_id=@branch_master_id  And company_master_id = @company_master_id;  End "
        Return sql
    End Function
    ''' <summary>
    ''' Writes one car row for the order, taking company and branch from the global values.
    ''' submit_job_order passes an empty job_order_ref, so that column is stored empty.
    ''' </summary>
    Public Sub update_pos_job_order_car_no_list(ByVal transaction As SqlClient.SqlTransaction, ByVal cmd As SqlClient.SqlCommand, ByVal job_order_id As Integer, ByVal dr As DataRow, ByVal job_order_ref As String)
        'this function update pos_job_order
        Try
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.Text
            cmd.CommandText = update_pos_job_order_car_no_list()

            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.Parameters.Add("@car_no", dr("car_no"))
            cmd.Parameters.Add("@job_order_ref", job_order_ref)
            cmd.Parameters.Add("@pos_job_order_car_id", dr("pos_job_order_car_id"))
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            transaction.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Runs delete_pos_job_order_customers for one order id. CommandType is not set here, so the
    ''' command runs with whatever type it already has.
    ''' </summary>
    Public Sub delete_pos_job_order_customers(ByVal transaction As SqlClient.SqlTransaction, ByVal cmd As SqlClient.SqlCommand, ByVal job_order_id As Integer)
        Try
            cmd.Parameters.Clear()
            cmd.CommandText = "delete_pos_job_order_customers"
            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            transaction.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Removes all car rows of the order in the current branch and company, so submit_job_order can
    ''' write the DataSet's rows again.
    ''' </summary>
    Public Sub delete_pos_job_order_car_no_list(ByVal transaction As SqlClient.SqlTransaction, ByVal cmd As SqlClient.SqlCommand, ByVal job_order_id As Integer)
        Try
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "delete_pos_job_order_car_no_list"
            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.ExecuteNonQuery()


        Catch ex As Exception

            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            transaction.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' Writes a 300 by 300 BMP of the invoice QR to a qr folder under the startup path and returns
    ''' its path. The folder and its contents are deleted and recreated on every call, so only the
    ''' latest image remains. stamp must parse as a date in the current culture; any failure shows
    ''' the message and returns Nothing.
    ''' </summary>
    Public Function GetQR_File(bill_no As String, compnay_name As String, stamp As String, total_amt As Double, total_vat As Double, Company_Vat_Ref As String) As String
        Try

            Dim QR_Dir As String = Application.StartupPath & "\qr\"
            If Not System.IO.Directory.Exists(QR_Dir) Then
                System.IO.Directory.CreateDirectory(QR_Dir)
            Else
                System.IO.Directory.Delete(QR_Dir, True)
                System.IO.Directory.CreateDirectory(QR_Dir)

            End If
            ' The file is named after bill_no with a .Bmp extension.
            Dim path As String = QR_Dir & "\" & bill_no & ".Bmp"
            Dim Img_Date As DateTime = DateTime.Parse(stamp)
            Dim M As System.Drawing.Bitmap
            M = GenerateEInvoicingQR(compnay_name, IsNull(Company_Vat_Ref, ""), Img_Date, total_amt, total_vat, 300, 300)
            M.Save(path, System.Drawing.Imaging.ImageFormat.Bmp)
            M.Dispose()
            Return path
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function

    ''' <summary>
    ''' Encodes seller name, VAT number, timestamp, invoice total and VAT total as five
    ''' tag-length-value records with tags 1 to 5 in that order. It joins their bytes,
    ''' Base64-encodes them, and renders that text as a QR bitmap of the requested size.
    ''' </summary>
    Function GenerateEInvoicingQR(ByVal SellerName As String, ByVal VatRegistration As String, ByVal InvoiceDate As DateTime, ByVal InvoiceTotal As Double, ByVal VatTotal As Double, ByVal _Width As Integer, ByVal _Height As Integer) As System.Drawing.Bitmap

        ' Define EInvoicing QR parameters
        Dim sellerNameValue As String = SellerName
        Dim vatRegistrationNumber As String = VatRegistration
        ' Format the invoice date according to specifications
        Dim enUsCulture As New CultureInfo("en-US")
        ' The en-US culture keeps the Gregorian calendar whatever the machine's culture, giving a
        ' form such as year-month-dayThour:minute:second.
        Dim formattedTimestamp As String = InvoiceDate.ToString("yyyy-MM-ddTHH:mm:ss", enUsCulture)

        ' Ensure InvoiceTotal and VatTotal are represented as two-digit decimals and format them according to specifications
        Dim invoiceTotalValue As Decimal = CDec(InvoiceTotal)
        Dim vatTotalValue As Decimal = CDec(VatTotal)


        ' Create TLV (Tag-Length-Value) structures for each parameter
        ' Note: The TLV structures are arrays of bytes
        Dim tlv1 As Byte() = CreateTLV(1, sellerNameValue)
        Dim tlv2 As Byte() = CreateTLV(2, vatRegistrationNumber)
        Dim tlv3 As Byte() = CreateTLV(3, formattedTimestamp)
        ' F2 gives two decimals, so 115 becomes 115.00; the decimal separator comes from the
        ' current culture.
        Dim tlv4 As Byte() = CreateTLV(4, invoiceTotalValue.ToString("F2")) ' Format to two decimal places
        Dim tlv5 As Byte() = CreateTLV(5, vatTotalValue.ToString("F2")) ' Format to two decimal places
        ' Create a list of TLV structures
        Dim tlvList As New List(Of Byte())
        ' The records are joined in tag order with no separator, since each one carries its own
        ' length.
        tlvList.Add(tlv1)
        tlvList.Add(tlv2)
        tlvList.Add(tlv3)
        tlvList.Add(tlv4)
        tlvList.Add(tlv5)

        ' Combine the list of TLV byte arrays into a single byte array
        Dim combinedTlv As Byte() = tlvList.SelectMany(Function(b) b).ToArray()

        ' Convert the combined byte array to a base64 string
        Dim base64Tlv As String = Convert.ToBase64String(combinedTlv)

        ' Create a QR code generator

        Dim qrCodeGenerator As BarcodeWriter = New BarcodeWriter()

        ' Set the desired format and dimensions
        qrCodeGenerator.Format = ZXing.BarcodeFormat.QR_CODE
        qrCodeGenerator.Options = New EncodingOptions With {
            .Width = _Width,
            .Height = _Height,
            .Margin = 1
        }

        ' Generate the QR code
        Return qrCodeGenerator.Write(base64Tlv)
    End Function
    ''' <summary>
    ''' Lays out one record as tag byte, length byte, then the value bytes. The length counts UTF-8
    ''' bytes, not characters: tag 1 with "ABC" gives 1, 3 and the three letter bytes, five bytes in
    ''' all, while an Arabic letter takes two bytes.
    ''' </summary>
    Private Function CreateTLV(ByVal tag As Byte, ByVal value As String) As Byte()
        Dim valueBytes = System.Text.Encoding.UTF8.GetBytes(value)
        Dim tlv As Byte() = New Byte(valueBytes.Length + 2 - 1) {}
        tlv(0) = tag
        tlv(1) = CType(valueBytes.Length, Byte)
        Array.Copy(valueBytes, 0, tlv, 2, valueBytes.Length)
        Return tlv
    End Function
    ''' <summary>
    ''' Prints the receipts for an order and, when enabled, stickers and kitchen tickets on
    ''' background threads. The receipt and kitchen printers each get their own copy of the DataSet.
    ''' The number of receipt copies comes from the order mode's row in dst_job_order_mode_list. An
    ''' order mode without a row makes Select(...)(0) fail, and the catch shows that as a message.
    ''' </summary>
    Public Sub PrintBill(ByVal printmode As Print_Mode, ByVal dstorder As DataSet, header As String)
        Dim dst1, dst2 As DataSet
        dst1 = dstorder.Copy
        dst2 = dstorder.Copy
        dstorder.Dispose()

        Try

            Dim job_order_mode_id As Integer = dstorder.Tables(0).Rows(0)("job_order_mode_id")
            Dim printpos As New Print_ticket(dst2, header)

            Select Case printmode

                Case Print_Mode.Copy_Process
                    printpos.print_receipt(1)
                Case Print_Mode.Don_Process
                    ' Done printing uses count_of_done_copy copies, or 0 when it is empty.
                    printpos.print_receipt(IsNull(dst_job_order_mode_list.Tables(0).Select("job_order_mode_id=" & job_order_mode_id)(0)("count_of_done_copy"), 0))
                Case Print_Mode.Don_With_Additional
                    ' With additional items, copies print only when print_with_additional_order
                    ' exceeds 1: a value of 2 prints count_of_done_copy copies, and 1 prints none.
                    If IsNull(dst_job_order_mode_list.Tables(0).Select("job_order_mode_id=" & job_order_mode_id)(0)("print_with_additional_order"), 0) > 1 Then
                        printpos.print_receipt(IsNull(dst_job_order_mode_list.Tables(0).Select("job_order_mode_id=" & job_order_mode_id)(0)("count_of_done_copy"), 0))
                    End If

                Case Print_Mode.Settle_Process

                    ' Settling prints count_of_receipt_copy copies, or 1 when it is empty.
                    printpos.print_receipt(IsNull(dst_job_order_mode_list.Tables(0).Select("job_order_mode_id=" & job_order_mode_id)(0)("count_of_receipt_copy"), 1))

                Case Else
                    printpos.print_receipt(1)


            End Select

            If Auto_Print_Sticker Then
                ' Background threads do not keep the process alive, so printing started here stops
                ' if the application exits first.
                Dim t As New Threading.Thread(Sub() printpos.Print_Sticker())
                t.IsBackground = True
                t.Priority = Threading.ThreadPriority.Highest
                t.Start()
            End If

            If printtokitchen Then

                Dim p_kitchen As New Print_to_kitchen(dst1)
                Dim print_kitchen As Print_to_kitchen = p_kitchen
                Dim t2 As New Threading.Thread(Sub() print_kitchen.print_to_kitchen())
                t2.IsBackground = True
                t2.Priority = Threading.ThreadPriority.Highest
                t2.Start()

            End If
2:          GC.Collect()
        Catch ex As Exception
            dst1.Dispose()
            dst2.Dispose()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Computes the service charge for a bill from the order mode's settings, where later checks
    ''' override earlier ones: a positive fixed amount beats a percentage, and for mode 1 a positive
    ''' city percentage or amount beats both. A total of 20 at 10% gives 2; if the mode also has an
    ''' amount of 1.5 the result is 1.5; for mode 1 with a city rate of 5% it becomes 1. No list,
    ''' mode 0 or no positive setting gives 0.
    ''' </summary>
    Public Function get_service_charge(total_bill As Decimal, job_order_mode_id As Integer, cityservice As city_service) As Decimal
        If IsNothing(job_order_mode_list) Then
            Return 0
        End If
        Dim result_service_charge As Decimal
        If job_order_mode_id = 0 Then
            Return 0
        End If
        ' The mode must exist in the list. Select(...)(0) fails for an unknown id, and with no
        ' catch here the caller receives the exception.
        Dim dr_job_order_mode As DataRow = job_order_mode_list.Tables(0).Select("job_order_mode_id=" & job_order_mode_id)(0)
        If job_order_mode_id = 1 Then
            If dr_job_order_mode("srv_percentage") > 0 Then
                result_service_charge = Round(Format(CDec(total_bill * (dr_job_order_mode("srv_percentage") / 100)), currency_format), False)
            End If

            If dr_job_order_mode("srv_amount") > 0 Then

                result_service_charge = Round(Format(CDec(dr_job_order_mode("srv_amount")), currency_format), False)

            End If

            ' cityservice is a structure, so IsNothing is False even when the caller passes
            ' Nothing; a default value with zero settings leaves the mode's charge unchanged.
            If Not IsNothing(cityservice) Then

                If cityservice.srv_percentage > 0 Then

                    result_service_charge = Round(Format(total_bill * (cityservice.srv_percentage / 100), currency_format), False)

                End If

                If cityservice.srv_amount > 0 Then

                    result_service_charge = Round(Format(cityservice.srv_amount, currency_format), False)

                End If
            End If

        Else
            ' Modes other than 1 use only their own percentage and amount, with the amount winning
            ' when both are positive.
            If dr_job_order_mode("srv_percentage") > 0 Then
                result_service_charge = Round(Format(CDec(total_bill * (dr_job_order_mode("srv_percentage") / 100)), currency_format), False)
            End If

            If dr_job_order_mode("srv_amount") > 0 Then
                result_service_charge = Round(Format(CDec(dr_job_order_mode("srv_amount")), currency_format), False)
            End If
        End If
        Return result_service_charge
    End Function


End Module
