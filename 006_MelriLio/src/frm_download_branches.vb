''' <summary>
''' Pulls point-of-sale records that changed in a date range from each ticked branch database and
''' writes them into the head-office database. Button4 walks the branch rows loaded by
''' load_branches; for each ticked branch it calls load_data, which fills one DataSet field per
''' ticked task, and then update_head_quartr_data, which replays those DataSets through one shared
''' SqlCommand on the head-office connection. The writes run as three transactions in a fixed order:
''' terminals, shifts, drawers, drawer details and delivery orders; then order masters with their
''' lines and modifiers; then payments and their customer, employee and voucher links. Every writer
''' clears the shared command's parameters and resets CommandText and CommandType before each
''' statement, and the form-level myTrans is the transaction that the error handlers roll back.
''' </summary>
Public Class frm_download_branches
    ''' <summary>
    ''' These twelve DataSets are recreated for every branch by load_data and hold at most one table
    ''' each; a DataSet whose task was not ticked keeps zero tables, and update_head_quartr_data
    ''' tests Tables.Count to skip its writer.
    ''' </summary>
    Dim dst_day_master As DataSet
    Dim dst_drawer As DataSet
    Dim dst_drawer_details As DataSet
    Dim dst_orders As DataSet
    Dim dst_payment As DataSet
    Dim dst_tran As DataSet
    Dim dst_modifires As DataSet
    Dim dst_pos_master As DataSet
    Dim dst_pos_delivery_master_orders As DataSet
    Dim dst_pos_job_order_payment_customer As DataSet
    Dim dst_pos_job_order_payment_employee As DataSet
    Dim dst_pos_job_order_payment_voucher As DataSet
    ''' <summary>
    ''' Task rows are added positionally as task name, checked flag and task id, so the column order
    ''' of Tables(0) in this typed DataSet must match the order of values used in
    ''' frm_download_branches_Load.
    ''' </summary>
    Dim dst_task As New dst_download_branches

    Enum pos_job_order_type_id
        Sales_order = 1
        Return_order = 2
    End Enum
    ''' <summary>
    ''' Replaced three times per branch in update_head_quartr_data; create_pos_job_order_tran and
    ''' create_pos_job_order_payment roll it back on error, so it must always be the transaction
    ''' attached to the command those methods receive.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction
    ''' <summary>
    ''' The numbers 0 to 11 are stored in the id column of the task rows and matched by is_selected,
    ''' so renumbering a member changes which row ticks it.
    ''' </summary>
    Enum Task_list

        Day_sales = 0
        Cashier_drawers_master = 1
        Cashier_drawers_details = 2
        order_master = 3
        collection_master = 4
        order_transactions = 5
        order_modifires = 6
        pos_master = 7
        driver_transactions = 8
        collection_credit_customer = 9
        collection_credit_employee = 10
        collection_voucher = 11

    End Enum
    ''' <summary>
    ''' Appends 24-hour hours and minutes to date_frmt and leaves out seconds, so the date pickers'
    ''' values are cut to the minute before they go into the SQL ranges; a picker at 14:05:37 is
    ''' sent as 14:05.
    ''' </summary>
    Function get_date_format() As String
        Return date_frmt & " HH:mm"
    End Function
    ''' <summary>
    ''' Filled by load_branches, ticked through DataGridView1 and CheckBox2, and read by Button4 to
    ''' decide which branches to download.
    ''' </summary>
    Dim dst_branches As DataSet
    ''' <summary>
    ''' Reads the branch list from the head-office connection returned by conn.Get_Connection and
    ''' binds it to DataGridView1 with every branch ticked.
    ''' </summary>
    Sub load_branches()
        Try
            dst_branches = New DataSet
            Dim conn_src As SqlClient.SqlConnection = conn.Get_Connection()
            ' isnull(connect_hq,'False') makes branches with a null flag count as not connected,
            ' and Convert(bit,1) as [select] adds a boolean column that starts True for every row
            ' and becomes the grid's tick column.
            Dim str As String = "SELECT     dbo.sys_branch_master.branch_master_en_name, dbo.sys_branch_master.branch_master_id," & _
            " dbo.sys_branch_master_options.con_string, dbo.sys_branch_master_options.connect_hq,Convert(bit,1) as [select] FROM   dbo.sys_branch_master_options " & _
            "INNER JOIN dbo.sys_branch_master ON dbo.sys_branch_master_options.branch_master_id = dbo.sys_branch_master.branch_master_id where isnull(connect_hq,'False')= 'True'"
            Dim cmd As New SqlClient.SqlCommand(str, conn_src)
            cmd.CommandType = CommandType.Text
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            adp.Fill(dst_branches, "sys_branch_master")
            ' ClearAllPools empties every connection pool in the process, not only this
            ' connection's, so the next Get_Connection call opens a fresh physical connection.
            If Not IsNothing(conn_src) Then
                If conn_src.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    conn_src.Close()
                End If
                conn_src.Dispose()
            End If
            cmd.Dispose()
            adp.Dispose()
            DataGridView1.DataSource = dst_branches
            DataGridView1.DataMember = "sys_branch_master"
            ' All columns are made read-only first, then only the select column is reopened, so
            ' the tick is the one value a user can change; con_string and connect_hq are hidden
            ' but stay in the rows for Button4.
            For Each clm As DataGridViewColumn In DataGridView1.Columns
                clm.ReadOnly = True
            Next
            DataGridView1.Columns("select").ReadOnly = False


            DataGridView1.Columns("con_string").Visible = False
            DataGridView1.Columns("connect_hq").Visible = False


        Catch ex As Exception
            ' On any failure the grid keeps whatever binding it had, and if Fill did not run
            ' dst_branches has no tables, so Button4 does nothing.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Reads one branch through the connection string in str; every ticked task runs one SELECT and
    ''' fills its own DataSet field, while unticked tasks leave their freshly created DataSet with
    ''' no tables.
    ''' </summary>
    Sub load_data(str As String, employee_only As Boolean)
        Dim conn_src As SqlClient.SqlConnection = Nothing
        Try
            ' Recreating every DataSet first means rows from the previous branch never reach the
            ' next branch's update, even when this load fails part way.
            dst_day_master = New DataSet
            dst_drawer = New DataSet
            dst_drawer_details = New DataSet
            dst_orders = New DataSet

            dst_tran = New DataSet

            dst_modifires = New DataSet

            dst_payment = New DataSet
            dst_pos_master = New DataSet
            dst_pos_delivery_master_orders = New DataSet
            dst_pos_job_order_payment_customer = New DataSet
            dst_pos_job_order_payment_employee = New DataSet
            dst_pos_job_order_payment_voucher = New DataSet


            ' The ten update methods each add one to this bar for a branch, so it stays below the
            ' maximum of 15 and is set back to zero here and at the end of
            ' update_head_quartr_data.
            mainprogress.Maximum = 15
            mainprogress.Value = 0
            ' The shared range filter on modifiy_date; most tasks OR it with a second date column
            ' so rows created in the range are caught as well as rows edited in it. With the
            ' default set at load, dtfrom is this time yesterday, so a run right away covers the
            ' last day up to dtto.
            Dim condition As String = " where modifiy_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "')"
            ' A missing or unopened connection writes a message and leaves; the Finally block
            ' still disposes any connection, and the DataSets stay empty, so the following update
            ' writes nothing for this branch.
            conn_src = conn.Get_str_Connection(str)
            If IsNothing(conn_src) Then
                RichTextBox1.AppendText("" + vbCrLf + "Load Data connection error,please contact your system administrator !")
                Exit Sub
            End If

            If conn_src.State <> ConnectionState.Open Then
                RichTextBox1.AppendText("" + vbCrLf + "Connection error,please contact your system administrator ")
                Exit Sub
            End If
            ' The first command and adapter are placeholders; each task block below builds its own
            ' command and adapter on the same branch connection.
            Dim strSql As String
            Dim cmd As New SqlClient.SqlCommand(strSql, conn_src)
            cmd.CommandType = CommandType.Text
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            ' Every query runs on the UI thread, so DoEvents between them keeps the log and
            ' progress bars repainting; Button4 is disabled meanwhile, so the click cannot start a
            ' second run.
            Application.DoEvents()
            ' Terminal rows are read in full with no date filter, because update_sys_pos_master
            ' only inserts those missing at head office.
            If is_selected(Task_list.pos_master) Then

                strSql = "select * from sys_pos_master"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_pos_master, "sys_pos_master")
            End If
            Application.DoEvents()
            ' Shifts are taken when either their modify date or their shift date falls in the
            ' range.
            If is_selected(Task_list.Day_sales) Then
                strSql = "select * from pos_shift_master " & condition & " or pos_shift_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "')"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)

                adp.Fill(dst_day_master, "pos_shift_master")
            End If

            Application.DoEvents()

            ' Drawers are taken when either their modify date or their open time falls in the
            ' range.
            If is_selected(Task_list.Cashier_drawers_master) Then
                strSql = "select * from pos_open_drawer_master " & condition & " or open_time between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "')"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)

                adp.Fill(dst_drawer, "pos_open_drawer_master")
            End If

            Application.DoEvents()

            ' Drawer payment-type summaries use only the modifiy_date range, with no second date
            ' column.
            If is_selected(Task_list.Cashier_drawers_details) Then
                strSql = "select * from pos_open_drawer_summary_payment_type " & condition
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_drawer_details, "pos_open_drawer_summary_payment_type")
            End If
            Application.DoEvents()

            ' Orders are taken when edited or stamped in the range; order lines and modifiers are
            ' later matched to these rows in memory by id.
            If is_selected(Task_list.order_master) Then

                strSql = "select * from pos_job_order_master  where (modifiy_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))  or (stamp between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_orders, "pos_job_order_master")
            End If
            Application.DoEvents()

            ' Payments are joined to their payment type and, through LEFT OUTER JOINs, to credit
            ' employee and credit customer, so payments without either link still appear.
            ' voucher_no comes from a scalar subquery, which fails the fill if more than one
            ' voucher row matches a payment. The constant 'old' status and the deleted bit of 0
            ' are added per row; update_pos_job_order_payment uses deleted to clear each order's
            ' head-office payments only once.
            If is_selected(Task_list.collection_master) Then

                strSql = "SELECT   dbo.pos_job_order_payment.job_payment_id, dbo.pos_job_order_payment.job_order_id, dbo.pos_job_order_payment.paid, dbo.pos_job_order_payment.net_amt, " & _
                      " dbo.pos_job_order_payment.rounding, dbo.pos_job_order_payment.pos_shift_id, dbo.pos_job_order_payment.emp_id, dbo.pos_job_order_payment.branch_payment_type_id, " & _
                      " dbo.pos_job_order_payment.acc_id, dbo.pos_job_order_payment.journal_id, dbo.pos_job_order_payment.assign_to, dbo.sys_branch_payment_type_master.branch_payment_type_en_name, " & _
                "    dbo.sys_branch_payment_type_master.branch_payment_type_ar_name, 'old' AS status, dbo.pos_job_order_payment.payment_type_rate, dbo.sl_customer_master.customer_name_en, " & _
                "  dbo.hr_employee_master.emp_name, dbo.hr_employee_master.emp_id AS employee_id, dbo.sl_customer_master.customer_id, dbo.sys_branch_payment_type_master.decimal, " & _
                 "    dbo.pos_job_order_payment.pos_job_order_type_id, dbo.pos_job_order_payment.open_drawer_master_id, dbo.pos_job_order_payment.branch_master_id, " & _
                      " dbo.pos_job_order_payment.company_master_id     ,(select  voucher_no from pos_job_order_payment_voucher where     pos_job_order_payment.job_payment_id=pos_job_order_payment_voucher.job_payment_id " & _
                     " and pos_job_order_payment.branch_master_id=pos_job_order_payment_voucher.branch_master_id    and pos_job_order_payment.job_order_id=pos_job_order_payment_voucher.job_order_id  ) as voucher_no,pos_job_order_payment.job_order_service_charge,pos_job_order_payment.tips,pos_job_order_payment.modifiy_date,pos_job_order_payment.drawer_branch_master_id,pos_job_order_payment.sys_pos_id,convert(bit,0) as deleted " & _
                  " FROM   dbo.pos_job_order_payment INNER JOIN " & _
                   " dbo.sys_branch_payment_type_master ON dbo.pos_job_order_payment.branch_payment_type_id = dbo.sys_branch_payment_type_master.branch_payment_type_id LEFT OUTER JOIN " & _
                 "  dbo.hr_employee_master INNER JOIN " & _
                  " dbo.pos_job_order_payment_employee ON dbo.hr_employee_master.emp_id = dbo.pos_job_order_payment_employee.emp_id ON " & _
                   " dbo.pos_job_order_payment.job_payment_id = dbo.pos_job_order_payment_employee.job_payment_id LEFT OUTER JOIN " & _
                                   " dbo.sl_customer_master INNER JOIN " & _
                    " dbo.pos_job_order_payment_customer ON dbo.sl_customer_master.customer_id = dbo.pos_job_order_payment_customer.customer_id ON " & _
                    " dbo.pos_job_order_payment.job_payment_id = dbo.pos_job_order_payment_customer.job_payment_id " & _
                   " where (pos_job_order_payment.modifiy_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))  or (pos_job_order_payment.stamp_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))"

                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_payment, "pos_job_order_payment")

            End If

            Application.DoEvents()

            ' Order lines are taken when edited or created in the range, using the createdaetime
            ' column as it is named in the table.
            If is_selected(Task_list.order_transactions) Then

                strSql = "SELECT  * FROM      dbo.pos_job_order_tran  " & _
                 " where (modifiy_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))  or (createdaetime between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_tran, "pos_job_order_tran")
            End If
            Application.DoEvents()

            ' Modifiers have no date filter of their own; they are reached through their line and
            ' order and filtered by the order's modify or stamp date, so they follow the same
            ' range as order_master.
            If is_selected(Task_list.order_modifires) Then

                strSql = "SELECT     dbo.pos_job_order_modifiers.* FROM  dbo.pos_job_order_master INNER JOIN " & _
             "  dbo.pos_job_order_tran ON dbo.pos_job_order_master.branch_master_id = dbo.pos_job_order_tran.branch_master_id AND   dbo.pos_job_order_master.company_master_id = dbo.pos_job_order_tran.company_master_id AND dbo.pos_job_order_master.job_order_id = dbo.pos_job_order_tran.job_order_id INNER JOIN  " & _
             " dbo.pos_job_order_modifiers ON dbo.pos_job_order_tran.branch_master_id = dbo.pos_job_order_modifiers.branch_master_id AND    dbo.pos_job_order_tran.company_master_id = dbo.pos_job_order_modifiers.company_master_id AND dbo.pos_job_order_tran.job_order_tran_id = dbo.pos_job_order_modifiers.job_order_tran_id " & _
             " where (pos_job_order_master.modifiy_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))  or (pos_job_order_master.stamp between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_modifires, "pos_job_order_modifiers")
            End If

            Application.DoEvents()

            ' Delivery rows are filtered only by create_date, so a delivery edited later but
            ' created before dtfrom is not taken.
            If is_selected(Task_list.driver_transactions) Then

                strSql = "select * from pos_delivery_master_orders " & _
                " where (create_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_pos_delivery_master_orders, "pos_delivery_master_orders")
            End If

            Application.DoEvents()
            ' Credit-customer links are taken by their own modify or stamp date, independent of
            ' whether their payment was loaded.
            If is_selected(Task_list.collection_credit_customer) Then

                strSql = "select * from pos_job_order_payment_customer " & _
                " where (modifiy_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))  or (stamp_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_pos_job_order_payment_customer, "pos_job_order_payment_customer")
            End If

            Application.DoEvents()

            ' Credit-employee links use the same modify-or-stamp range as the customer links.
            If is_selected(Task_list.collection_credit_employee) Then

                strSql = "select * from pos_job_order_payment_employee " & _
                " where (modifiy_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))  or (stamp_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_pos_job_order_payment_employee, "pos_job_order_payment_employee")
            End If


            Application.DoEvents()

            ' Voucher links use the same modify-or-stamp range; these rows are inserted later
            ' while the voucher number shown in dst_payment is only read.
            If is_selected(Task_list.collection_voucher) Then

                strSql = "select * from pos_job_order_payment_voucher " & _
                " where (modifiy_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))  or (stamp_date between  convert(datetime,'" & Format(dtfrom.Value, get_date_format()) + "') and convert(datetime,'" & Format(dtto.Value, get_date_format()) + "'))"
                cmd = New SqlClient.SqlCommand(strSql, conn_src)
                cmd.CommandType = CommandType.Text
                adp = New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst_pos_job_order_payment_voucher, "pos_job_order_payment_voucher")
            End If

            ' On success the branch connection is closed and disposed and pools are cleared; the
            ' Else branch is reached only when conn_src is Nothing.
            GC.Collect()
            If Not IsNothing(conn_src) Then
                conn_src.Close()
                SqlClient.SqlConnection.ClearAllPools()
                conn_src.Dispose()
                cmd.Dispose()
            Else
                conn_src.Dispose()
            End If
        Catch ex As Exception
            ' A failure is written to the log and the method ends; DataSets filled before the
            ' failure keep their rows and later ones stay empty, and Button4 still calls
            ' update_head_quartr_data with that partial data.
            RichTextBox1.AppendText("" + vbCrLf + ex.Message)
            Exit Sub
        Finally
            ' Disposing a SqlConnection again after the success path is harmless, so this runs on
            ' every exit, including the early Exit Sub statements.
            If Not IsNothing(conn_src) Then
                conn_src.Dispose()
            End If
        End Try

    End Sub

    Function is_selected(id As Task_list) As Boolean
        ' The enum value is put into the filter as its number. The result is false until
        ' frm_download_branches_Load has added the task rows.
        If dst_task.Tables(0).Select("id=" & id & " and checked=1").Length > 0 Then
            Return True

        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Sets up the date range, loads the branch grid and fills the task grid with every task
    ''' ticked; is_selected works only after this has run.
    ''' </summary>
    Private Sub frm_download_branches_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The window title shows the running application's product version.
        Me.Text = "Grapes Head Office Version " & Application.ProductVersion
        ' Only the start picker gets a default, one day before now; the end picker keeps its
        ' designer value.
        dtfrom.Value = DateAdd(DateInterval.Day, -1, Now)
        load_branches()

        ' Values go in as task name, checked flag and Task_list id, in the column order of the
        ' typed table.
        dst_task.Tables(0).Rows.Add("Day Sales", True, Task_list.Day_sales)
        dst_task.Tables(0).Rows.Add("Cashier Drawers Master", True, Task_list.Cashier_drawers_master)
        dst_task.Tables(0).Rows.Add("Cashier Drawers Details", True, Task_list.Cashier_drawers_details)
        dst_task.Tables(0).Rows.Add("Order Master", True, Task_list.order_master)
        dst_task.Tables(0).Rows.Add("Collection Master", True, Task_list.collection_master)
        dst_task.Tables(0).Rows.Add("Order Transactions", True, Task_list.order_transactions)
        dst_task.Tables(0).Rows.Add("Order Modifires", True, Task_list.order_modifires)
        dst_task.Tables(0).Rows.Add("Pos Master", True, Task_list.pos_master)
        dst_task.Tables(0).Rows.Add("Driver Transactions", True, Task_list.driver_transactions)
        dst_task.Tables(0).Rows.Add("Collection Credit Customer", True, Task_list.collection_credit_customer)
        dst_task.Tables(0).Rows.Add("Collection Credit Employee", True, Task_list.collection_credit_employee)
        dst_task.Tables(0).Rows.Add("Collection Voucher", True, Task_list.collection_voucher)

        ' AcceptChanges marks the new task rows as unchanged before they are bound to
        ' DataGridView2.
        dst_task.AcceptChanges()
        DataGridView2.DataSource = dst_task
        DataGridView2.DataMember = dst_task.Tables(0).TableName
        ' Hiding id and locking task leaves the checked column as the only thing a user can change
        ' in the task grid.
        DataGridView2.Columns("id").Visible = False
        DataGridView2.Columns("task").ReadOnly = True
        DataGridView2.Font = New Font("Arial", 12)
    End Sub
    ''' <summary>
    ''' Writes the DataSets filled by load_data into the head-office database in three committed
    ''' stages: master data, then orders with their lines and modifiers, then payments and their
    ''' links. A stage that commits stays committed if a later stage fails.
    ''' </summary>
    Sub update_head_quartr_data()


        ' If the head-office connection is not open the method leaves before any transaction
        ' begins, so myTrans is not touched for this branch.
        Dim conn_dest As SqlClient.SqlConnection = conn.Get_Connection()
        If conn_dest.State <> ConnectionState.Open Then
            RichTextBox1.AppendText("" + vbCrLf + "Connection Error,please contact your system administrator ")
            conn_dest.Dispose()
            Exit Sub
        End If


        ' One command serves every writer; SqlClient requires a command on a connection with an
        ' open local transaction to carry that transaction, so Transaction is set each time a new
        ' transaction starts.
        Dim cmd As SqlClient.SqlCommand = conn_dest.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure
        myTrans = conn_dest.BeginTransaction
        cmd.Connection = conn_dest
        cmd.Transaction = myTrans

        Try

            ' Tables.Count > 0 means the task was ticked and its query ran; a table with zero rows
            ' still calls the writer, which then loops zero times but still moves mainprogress.
            If dst_pos_master.Tables.Count > 0 Then
                RichTextBox1.AppendText("" + vbCrLf + "Update POS " & dst_pos_master.Tables(0).Rows.Count)
                update_sys_pos_master(cmd)

                Application.DoEvents()
            End If

            ' Shifts, drawers, drawer details and delivery orders run in the first transaction
            ' together with the terminal rows.
            If dst_day_master.Tables.Count > 0 Then
                RichTextBox1.AppendText("" + vbCrLf + "Update System Day " & dst_day_master.Tables(0).Rows.Count)
                update_pos_shift_master(cmd)
                Application.DoEvents()
            End If


            If dst_drawer.Tables.Count > 0 Then

                RichTextBox1.AppendText("" + vbCrLf + "Update Drawer" & dst_drawer.Tables(0).Rows.Count)
                update_pos_open_drawer_master(cmd)

                Application.DoEvents()
            End If

            If dst_drawer_details.Tables.Count > 0 Then
                RichTextBox1.AppendText("" + vbCrLf + "Update Drawer Details" & dst_drawer_details.Tables(0).Rows.Count)
                update_pos_open_drawer_summary_payment_type(cmd)
                Application.DoEvents()
            End If

            ' Delivery rows go to a stored procedure, and this is the last write of the first
            ' stage before its commit.
            If dst_pos_delivery_master_orders.Tables.Count > 0 Then
                RichTextBox1.AppendText("" + vbCrLf + "Update Drivers Transactions" & dst_pos_delivery_master_orders.Tables(0).Rows.Count)
                update_pos_delivery_master_orders(cmd)

                Application.DoEvents()
            End If


2:          myTrans.Commit()
            SqlClient.SqlConnection.ClearAllPools()

            ' After the commit a fresh command and transaction are created on the same connection
            ' for the order stage.
            cmd = conn_dest.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            myTrans = conn_dest.BeginTransaction
            cmd.Connection = conn_dest
            cmd.Transaction = myTrans
            ' Order masters are replaced here, and their lines and modifiers are re-created inside
            ' update_pos_job_order_master, all in this one transaction.
            If dst_orders.Tables.Count > 0 Then
                RichTextBox1.AppendText("" + vbCrLf + "Update Order Master" & dst_orders.Tables(0).Rows.Count)
                update_pos_job_order_master(cmd)
                Application.DoEvents()

            End If

            myTrans.Commit()
            SqlClient.SqlConnection.ClearAllPools()

            ' The third stage starts a new transaction for payments and their credit and voucher
            ' links.
            cmd = conn_dest.CreateCommand
            cmd.CommandType = CommandType.StoredProcedure
            myTrans = conn_dest.BeginTransaction
            cmd.Connection = conn_dest
            cmd.Transaction = myTrans
            ' Payments run before the link tables because update_pos_job_order_payment deletes
            ' each affected order's customer, employee and voucher rows before those inserts.
            If dst_payment.Tables.Count > 0 Then

                RichTextBox1.AppendText("" + vbCrLf + "Update Collections " & dst_payment.Tables(0).Rows.Count)
                update_pos_job_order_payment(cmd)
                Application.DoEvents()

            End If
            If dst_pos_job_order_payment_customer.Tables.Count > 0 Then
                RichTextBox1.AppendText("" + vbCrLf + "Update Credit Customer Collections " & dst_pos_job_order_payment_customer.Tables(0).Rows.Count)
                update_pos_job_order_payment_customer(cmd)
                Application.DoEvents()

            End If

            If dst_pos_job_order_payment_employee.Tables.Count > 0 Then
                RichTextBox1.AppendText("" + vbCrLf + "Update Credit Employee Collections " & dst_pos_job_order_payment_employee.Tables(0).Rows.Count)
                update_pos_job_order_payment_employee(cmd)
                Application.DoEvents()
            End If


            If dst_pos_job_order_payment_voucher.Tables.Count > 0 Then
                RichTextBox1.AppendText("" + vbCrLf + "Update Credit Voucher Collections " & dst_pos_job_order_payment_voucher.Tables(0).Rows.Count)
                update_pos_job_order_payment_voucher(cmd)
                Application.DoEvents()
            End If
            ' After the last commit the connection and command are released and both progress bars
            ' reset before the finish time is logged.
            myTrans.Commit()
            SqlClient.SqlConnection.ClearAllPools()

            conn_dest.Close()
            conn_dest.Dispose()
            cmd.Dispose()
            subprogress.Value = 0
            mainprogress.Value = 0
            RichTextBox1.AppendText("" + vbCrLf + "Last Update On " + Now.ToString)
        Catch ex As Exception
            Try
                RichTextBox1.AppendText("" + vbCrLf + ex.Message)
                conn_dest.Dispose()
                myTrans.Dispose()
            Catch sqlex As SqlClient.SqlException
                RichTextBox1.AppendText("" + vbCrLf + sqlex.Message)
                conn_dest.Dispose()
            End Try
        Finally
            ' Runs after success as well, where the connection and transaction are already
            ' committed and closed, so only disposal happens.
            conn_dest.Dispose()
            myTrans.Dispose()
        End Try



    End Sub

    ''' <summary>
    ''' CheckState converts to the boolean checked column, Checked (1) giving True and Unchecked (0)
    ''' giving False, so this box ticks or clears every task at once.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox3.CheckedChanged
        For Each dr As DataRow In dst_task.Tables(0).Rows
            dr("checked") = CheckBox3.CheckState
        Next
    End Sub
    ''' <summary>
    ''' Copies branch terminals into sys_pos_master only when no row with the same terminal, branch
    ''' and company id exists; existing head-office terminals are never updated.
    ''' </summary>
    Sub update_sys_pos_master(cmd As SqlClient.SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_pos_master.Tables(0).Rows.Count
        subprogress.Value = 0

        For Each dr As DataRow In dst_pos_master.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1

            cmd.Parameters.Clear()
            ' The lookup reuses the shared command, so it runs inside the current transaction and
            ' sees rows inserted earlier in the same loop.
            cmd.CommandText = "select * from sys_pos_master where sys_pos_id=@sys_pos_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@sys_pos_id", dr.Item("sys_pos_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            Dim dst_day As New DataSet
            Dim adp As New SqlClient.SqlDataAdapter(cmd)
            adp.Fill(dst_day, "sys_pos_master")
            ' A match needs no action, so this branch is left empty and only the Else inserts.
            If dst_day.Tables.Count > 0 AndAlso dst_day.Tables(0).Rows.Count > 0 Then

            Else
                cmd.Parameters.Clear()

                cmd.CommandText = "insert into  sys_pos_master (sys_pos_id, sys_pos_name, branch_master_id, company_master_id, Register, rdate, call_centre_device_id, modifiy_date) values (@sys_pos_id, @sys_pos_name, @branch_master_id, @company_master_id, @Register, @rdate, @call_centre_device_id, @modifiy_date)"

                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@sys_pos_id", dr.Item("sys_pos_id"))
                cmd.Parameters.Add("@sys_pos_name", dr.Item("sys_pos_name"))
                cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
                cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
                cmd.Parameters.Add("@Register", dr.Item("Register"))
                cmd.Parameters.Add("@rdate", dr.Item("rdate"))
                cmd.Parameters.Add("@call_centre_device_id", dr.Item("call_centre_device_id"))
                cmd.Parameters.Add("@modifiy_date", dr.Item("modifiy_date"))
                cmd.ExecuteNonQuery()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Replaces each shift at head office by deleting the row with the same shift, branch and
    ''' company id and inserting the branch's copy, which works whether or not the shift already
    ''' exists.
    ''' </summary>
    Sub update_pos_shift_master(cmd As SqlClient.SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_day_master.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each dr As DataRow In dst_day_master.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1

            cmd.Parameters.Clear()
            cmd.CommandText = "delete pos_shift_master where pos_shift_id=@pos_shift_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@pos_shift_id", dr.Item("pos_shift_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into  pos_shift_master (pos_shift_id, company_master_id, branch_master_id, pos_shift_date, emp_id, sys_pos_id, status, pos_shift_time, closing_time, modifiy_date) values (@pos_shift_id, @company_master_id, @branch_master_id, @pos_shift_date, @emp_id, @sys_pos_id, @status, @pos_shift_time, @closing_time, @modifiy_date)"

            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@pos_shift_id", dr.Item("pos_shift_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.Parameters.Add("@pos_shift_date", dr.Item("pos_shift_date"))
            cmd.Parameters.Add("@emp_id", dr.Item("emp_id"))
            cmd.Parameters.Add("@sys_pos_id", dr.Item("sys_pos_id"))
            cmd.Parameters.Add("@status", dr.Item("status"))
            cmd.Parameters.Add("@pos_shift_time", dr.Item("pos_shift_time"))
            cmd.Parameters.Add("@closing_time", dr.Item("closing_time"))
            cmd.Parameters.Add("@modifiy_date", dr.Item("modifiy_date"))
            cmd.ExecuteNonQuery()

        Next

    End Sub
    ''' <summary>
    ''' Replaces each drawer by delete then insert on drawer, branch and company id, copying close
    ''' time, short or excess, pending orders and amounts and order count.
    ''' </summary>
    Sub update_pos_open_drawer_master(cmd As SqlClient.SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_drawer.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each dr As DataRow In dst_drawer.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1

            cmd.Parameters.Clear()
            cmd.CommandText = "delete pos_open_drawer_master where open_drawer_master_id=@open_drawer_master_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@open_drawer_master_id", dr.Item("open_drawer_master_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.ExecuteNonQuery()


            cmd.Parameters.Clear()
            cmd.CommandText = "insert into  pos_open_drawer_master (open_drawer_master_id, branch_master_id, company_master_id, pos_shift_id, emp_id, sys_pos_id, status, open_time, modifiy_date, close_time, short_excess,pinding_orders,pinding_amt,order_count) values (@open_drawer_master_id, @branch_master_id, @company_master_id, @pos_shift_id, @emp_id, @sys_pos_id, @status, @open_time, @modifiy_date, @close_time, @short_excess,@pinding_orders,@pinding_amt,@order_count)"

            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@open_drawer_master_id", dr.Item("open_drawer_master_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.Parameters.Add("@pos_shift_id", dr.Item("pos_shift_id"))
            cmd.Parameters.Add("@emp_id", dr.Item("emp_id"))
            cmd.Parameters.Add("@sys_pos_id", dr.Item("sys_pos_id"))
            cmd.Parameters.Add("@status", dr.Item("status"))
            cmd.Parameters.Add("@open_time", dr.Item("open_time"))
            cmd.Parameters.Add("@close_time", dr.Item("close_time"))
            cmd.Parameters.Add("@modifiy_date", dr.Item("modifiy_date"))
            cmd.Parameters.Add("@short_excess", dr.Item("short_excess"))
            cmd.Parameters.Add("@pinding_orders", dr.Item("pinding_orders"))
            cmd.Parameters.Add("@pinding_amt", dr.Item("pinding_amt"))
            cmd.Parameters.Add("@order_count", dr.Item("order_count"))
            cmd.ExecuteNonQuery()

        Next

    End Sub

    ''' <summary>
    ''' Replaces the payment-type summary rows of each drawer in two passes. A drawer has one row
    ''' per payment type under the same key, so deleting and inserting in one pass would remove rows
    ''' already inserted: drawer 7 with a cash row and a card row would lose the cash row when the
    ''' card row's delete ran.
    ''' </summary>
    Sub update_pos_open_drawer_summary_payment_type(cmd As SqlClient.SqlCommand)
        Application.DoEvents()

        mainprogress.Value += 1
        subprogress.Maximum = dst_drawer_details.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each dr As DataRow In dst_drawer_details.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "delete pos_open_drawer_summary_payment_type where open_drawer_master_id=@open_drawer_master_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@open_drawer_master_id", dr.Item("open_drawer_master_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.ExecuteNonQuery()

        Next
        ' The insert pass neither moves subprogress nor calls DoEvents; the bar only shows the
        ' delete pass.
        For Each dr As DataRow In dst_drawer_details.Tables(0).Rows
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into  pos_open_drawer_summary_payment_type  (open_drawer_master_id, branch_master_id, company_master_id, branch_payment_type_id, payment_type_value, value_type, modifiy_date, branch_payment_type_en_name, branch_payment_type_ar_name) values (@open_drawer_master_id, @branch_master_id, @company_master_id, @branch_payment_type_id, @payment_type_value, @value_type, @modifiy_date, @branch_payment_type_en_name, @branch_payment_type_ar_name)"

            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@open_drawer_master_id", dr.Item("open_drawer_master_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.Parameters.Add("@branch_payment_type_id", dr.Item("branch_payment_type_id"))
            cmd.Parameters.Add("@payment_type_value", dr.Item("payment_type_value"))
            cmd.Parameters.Add("@value_type", dr.Item("value_type"))
            cmd.Parameters.Add("@modifiy_date", dr.Item("modifiy_date"))
            cmd.Parameters.Add("@branch_payment_type_en_name", dr.Item("branch_payment_type_en_name"))
            cmd.Parameters.Add("@branch_payment_type_ar_name", dr.Item("branch_payment_type_ar_name"))
            cmd.ExecuteNonQuery()

        Next

    End Sub
    ''' <summary>
    ''' Each delivery row is handed to the update_pos_delivery_master_orders stored procedure, which
    ''' decides on the server how head office stores it.
    ''' </summary>
    Sub update_pos_delivery_master_orders(cmd As SqlClient.SqlCommand)
        Application.DoEvents()

        mainprogress.Value += 1
        subprogress.Maximum = dst_pos_delivery_master_orders.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each dr As DataRow In dst_pos_delivery_master_orders.Tables(0).Rows
            subprogress.Value += 1
            Application.DoEvents()
            cmd.Parameters.Clear()
            cmd.CommandText = "update_pos_delivery_master_orders"
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@deliver_master_id", dr.Item("deliver_master_id"))
            cmd.Parameters.Add("@emp_id", dr.Item("emp_id"))
            cmd.Parameters.Add("@job_order_id", dr.Item("job_order_id"))
            cmd.Parameters.Add("@order_date", dr.Item("order_date"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@pos_shift_id", dr.Item("pos_shift_id"))
            cmd.Parameters.Add("@shift_branch_master_id", dr.Item("shift_branch_master_id"))

            cmd.ExecuteNonQuery()

        Next

    End Sub

    ''' <summary>
    ''' Result of check_head_quarter_address: status is True when a matching head-office address was
    ''' found, and address_id is the id to use on the order.
    ''' </summary>
    Structure get_address
        Public address_id As Integer
        Public status As Boolean
    End Structure
    ''' <summary>
    ''' Looks in head-office sys_address_master for any row with the same country, city, area,
    ''' block, road, building, flat, mobile and phone as dr; fax, email and other fields are not
    ''' compared. A DBNull value makes its '=' test unknown under default ANSI null handling, so
    ''' such an address does not match. address_id is taken from dr whether or not a match is found.
    ''' </summary>
    Function check_head_quarter_address(cmd As SqlClient.SqlCommand, dr As DataRow) As get_address
        check_head_quarter_address = Nothing
        check_head_quarter_address.status = False
        check_head_quarter_address.address_id = dr.Item("address_id")

        cmd.Parameters.Clear()
        Dim ds_find As New DataSet
        cmd.CommandText = "select * from sys_address_master where country_id =@country_id and city_id=@city_id and area_id=@area_id and " & _
            " block=@block and road=@road and building=@building and flat=@flat and " & _
            " mobile=@mobile and phone=@phone "
        cmd.CommandType = CommandType.Text
        cmd.Parameters.Add("@country_id", dr.Item("country_id"))
        cmd.Parameters.Add("@city_id", dr.Item("city_id"))
        cmd.Parameters.Add("@area_id", dr.Item("area_id"))
        cmd.Parameters.Add("@block", dr.Item("block"))
        cmd.Parameters.Add("@road", dr.Item("road"))
        cmd.Parameters.Add("@building", dr.Item("building"))
        cmd.Parameters.Add("@flat", dr.Item("flat"))
        cmd.Parameters.Add("@mobile", dr.Item("mobile"))
        cmd.Parameters.Add("@phone", dr.Item("phone"))
        Dim adp As New SqlClient.SqlDataAdapter(cmd)
        adp.Fill(ds_find, "sys_address_master")
        If ds_find.Tables.Count > 0 AndAlso ds_find.Tables(0).Rows.Count > 0 Then
            check_head_quarter_address.address_id = dr.Item("address_id")
            check_head_quarter_address.status = True
            ' AcceptChanges on dst_orders marks every order row unchanged; it does not write to
            ' either database.
            dst_orders.AcceptChanges()

        End If


    End Function
    ''' <summary>
    ''' For each order, settles its address id at head office, deletes the head-office order, its
    ''' modifiers and its lines, re-creates the order through update_hq_pos_job_order_master, and
    ''' then re-creates each of its lines and their modifiers through create_pos_job_order_tran.
    ''' </summary>
    Sub update_pos_job_order_master(cmd As SqlClient.SqlCommand)

        mainprogress.Value += 1
        subprogress.Maximum = dst_orders.Tables(0).Rows.Count
        subprogress.Value = 0
        Dim ds_address As New DataSet
        For Each dr As DataRow In dst_orders.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            ' IsNumeric rejects DBNull and text, and AndAlso stops before the > 0 comparison, so
            ' orders without an address skip the whole address block.
            If IsNumeric(dr.Item("address_id")) AndAlso dr.Item("address_id") > 0 Then
                cmd.Parameters.Clear()
                ' The lookup runs on the head-office connection, so it fetches the head-office
                ' address that has the branch's id; if none exists the order keeps its id
                ' unchanged.
                cmd.CommandText = "select * from sys_address_master where address_id =@address_id"

                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@address_id", dr.Item("address_id"))
                ds_address = New DataSet
                Dim adp_addrees As New SqlClient.SqlDataAdapter(cmd)
                adp_addrees.Fill(ds_address, "sys_address_master")
                cmd.Parameters.Clear()

                If ds_address.Tables.Count > 0 AndAlso ds_address.Tables(0).Rows.Count > 0 Then
                    Dim add As get_address = check_head_quarter_address(cmd, ds_address.Tables(0).Rows(0))
                    If add.status = True Then
                        dr.Item("address_id") = add.address_id
                        dst_orders.AcceptChanges()
                    Else
                        cmd.Parameters.Clear()

                        cmd.CommandText = "update_sys_address_master"

                        cmd.CommandType = CommandType.StoredProcedure
                        ' The InputOutput parameter starts at 0, and after ExecuteNonQuery the
                        ' procedure's value is read back and written to the order row.
                        ' @address_type_id is always sent as 1.
                        cmd.Parameters.Add("@address_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                        cmd.Parameters("@address_id").Value = 0
                        cmd.Parameters.Add("@objectid", dr.Item("customer_id"))
                        cmd.Parameters.Add("@address_type_id", 1)
                        cmd.Parameters.Add("@city_id", ds_address.Tables(0).Rows(0).Item("city_id"))
                        cmd.Parameters.Add("@area_id", ds_address.Tables(0).Rows(0).Item("area_id"))
                        cmd.Parameters.Add("@block", ds_address.Tables(0).Rows(0).Item("block"))
                        cmd.Parameters.Add("@road", ds_address.Tables(0).Rows(0).Item("road"))
                        cmd.Parameters.Add("@building", ds_address.Tables(0).Rows(0).Item("building"))
                        cmd.Parameters.Add("@flat", ds_address.Tables(0).Rows(0).Item("flat"))
                        cmd.Parameters.Add("@fax", ds_address.Tables(0).Rows(0).Item("fax"))
                        cmd.Parameters.Add("@mobile", ds_address.Tables(0).Rows(0).Item("mobile"))
                        cmd.Parameters.Add("@phone", ds_address.Tables(0).Rows(0).Item("phone"))
                        cmd.Parameters.Add("@email", ds_address.Tables(0).Rows(0).Item("email"))
                        cmd.Parameters.Add("@website", ds_address.Tables(0).Rows(0).Item("website"))

                        cmd.Parameters.Add("@other", ds_address.Tables(0).Rows(0).Item("other"))

                        cmd.ExecuteNonQuery()

                        dr.Item("address_id") = cmd.Parameters("@address_id").Value
                        dst_orders.AcceptChanges()
                    End If
                End If

            End If
            ' @drawer_branch_master_id is added but does not appear in the delete text, so the
            ' delete matches on order, branch and company id only.
            cmd.Parameters.Clear()
            cmd.CommandText = "delete pos_job_order_master where job_order_id=@job_order_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@job_order_id", dr.Item("job_order_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.Parameters.Add("@drawer_branch_master_id", dr.Item("drawer_branch_master_id"))
            cmd.ExecuteNonQuery()

            ' Modifiers are deleted before lines because the subquery finds them through
            ' pos_job_order_tran; deleting the lines first would leave those modifiers in place.
            cmd.Parameters.Clear()
            cmd.CommandText = "delete from pos_job_order_modifiers where  branch_master_id=@branch_master_id and company_master_id=@company_master_id  and job_order_tran_id in (select job_order_tran_id from pos_job_order_tran where job_order_id=@job_order_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id)"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@job_order_id", dr.Item("job_order_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandText = "delete pos_job_order_tran where  job_order_id=@job_order_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@job_order_id", dr.Item("job_order_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            ' The order is re-created through the stored procedure; @customer_id is always sent as
            ' 0, and @address_id carries the value settled above.
            cmd.CommandText = "update_hq_pos_job_order_master"
            cmd.Parameters.Add("@job_order_id", dr.Item("job_order_id"))
            cmd.Parameters.Add("@job_order_ref", dr.Item("job_order_ref"))
            cmd.Parameters.Add("@pos_shift_id", dr.Item("pos_shift_id"))
            cmd.Parameters.Add("@job_order_mode_id", dr.Item("job_order_mode_id"))
            cmd.Parameters.Add("@job_order_status_id", dr.Item("job_order_status_id"))
            cmd.Parameters.Add("@job_order_discount", dr.Item("job_order_discount"))
            cmd.Parameters.Add("@job_order_service_charge", dr.Item("job_order_service_charge"))
            cmd.Parameters.Add("@emp_id", dr.Item("emp_id"))
            cmd.Parameters.Add("@cover", dr.Item("cover"))
            cmd.Parameters.Add("@pos_job_order_type_id", dr.Item("pos_job_order_type_id"))
            cmd.Parameters.Add("@job_order_amt", dr.Item("job_order_amt"))

            cmd.Parameters.Add("@customer_id", 0)
            cmd.Parameters.Add("@address_id", dr.Item("address_id"))

            cmd.Parameters.Add("@job_order_alias", dr.Item("job_order_alias"))
            cmd.Parameters.Add("@job_order_comment", dr.Item("job_order_comment"))
            cmd.Parameters.Add("@job_order_tran_amt", dr.Item("job_order_tran_amt"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.Parameters.Add("@emp_waiter_id", dr.Item("emp_waiter_id"))
            cmd.Parameters.Add("@paid_status", dr.Item("paid_status"))
            cmd.Parameters.Add("@drawer_branch_master_id", dr.Item("drawer_branch_master_id"))
            cmd.Parameters.Add("@stamp", dr.Item("stamp"))
            cmd.Parameters.Add("@modifiy_date", dr.Item("modifiy_date"))

            cmd.ExecuteNonQuery()

            ' Lines are matched in memory by branch order id and branch id, so the
            ' order_transactions task must be ticked whenever order_master is, or Tables(0) of the
            ' empty dst_tran throws.
            For Each tran_dr As DataRow In dst_tran.Tables(0).Select("job_order_id=" & dr.Item("job_order_id") & " and  branch_master_id=" & dr.Item("branch_master_id"))
                Application.DoEvents()

                create_pos_job_order_tran(cmd, tran_dr, tran_dr.Item("job_order_id"), dst_modifires, tran_dr.Item("job_order_tran_id"))
            Next

        Next

    End Sub

    ''' <summary>
    ''' Inserts one order line through update_hq_pos_job_order_tran and then the modifiers of that
    ''' line. cmd_tran refers to the caller's command object, so the caller's parameters are gone
    ''' after this call and the caller sets them again before each use.
    ''' </summary>
    Sub create_pos_job_order_tran(cmd As SqlClient.SqlCommand, dr As DataRow, job_order_id As Integer, dst_job_order As DataSet, job_order_tran_id As Integer)
        Try
            Dim cmd_tran As SqlClient.SqlCommand
            cmd_tran = cmd
            cmd_tran.Parameters.Clear()
            cmd_tran.CommandType = CommandType.StoredProcedure
            cmd_tran.CommandText = "update_hq_pos_job_order_tran"
            ' The line id is sent as 0 in an InputOutput parameter, and the procedure's value is
            ' read back after execution to attach the modifiers.
            cmd_tran.Parameters.Add("@job_order_tran_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd_tran.Parameters("@job_order_tran_id").Value = 0
            cmd_tran.Parameters.Add("@job_order_id", job_order_id)
            cmd_tran.Parameters.Add("@item_master_id", dr.Item("item_master_id"))
            ' Missing values fall back through IsNull: 0 for ids, quantities and prices, an empty
            ' string for barcode text and 1 for the unit.
            cmd_tran.Parameters.Add("@barcode_master_id", IsNull(dr.Item("barcode_master_id"), 0))
            cmd_tran.Parameters.Add("@barcode", IsNull(dr.Item("barcode"), ""))
            cmd_tran.Parameters.Add("@barcode_name", IsNull(dr.Item("barcode_name"), ""))
            cmd_tran.Parameters.Add("@qty", IsNull(dr.Item("qty"), 0))

            cmd_tran.Parameters.Add("@unit_price", IsNull(dr.Item("unit_price"), 0))
            cmd_tran.Parameters.Add("@line_discount", IsNull(dr.Item("line_discount"), 0))
            cmd_tran.Parameters.Add("@unit_master_id", IsNull(dr.Item("unit_master_id"), 1))
            Dim net_price As Decimal = IsNull(dr.Item("net_price"), 0)
            ' A return line with negative quantity and positive net price gets its price negated:
            ' qty -2 with net_price 5 sends -5, while qty -2 with net_price -5 is sent unchanged.
            If IsNull(dr.Item("qty"), 0) < 0 AndAlso IsNull(dr.Item("net_price"), 0) > 0 Then
                net_price = IsNull(dr.Item("net_price"), 0) * -1
            End If
            cmd_tran.Parameters.Add("@net_price", net_price)
            cmd_tran.Parameters.Add("@job_order_tran_type_id", dr.Item("job_order_tran_type_id"))
            cmd_tran.Parameters.Add("@job_order_tran_status_id", dr.Item("job_order_tran_status_id"))
            cmd_tran.Parameters.Add("@emp_id", dr.Item("emp_id"))

            cmd_tran.Parameters.Add("@price_list_master_id", dr.Item("price_list_master_id"))

            cmd_tran.Parameters.Add("@item_master_en_name", dr.Item("item_master_en_name"))
            cmd_tran.Parameters.Add("@item_master_ar_name", dr.Item("item_master_ar_name"))

            cmd_tran.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd_tran.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd_tran.Parameters.Add("@drawer_branch_master_id", dr.Item("drawer_branch_master_id"))
            cmd_tran.Parameters.Add("@modifiy_date", dr.Item("modifiy_date"))
            cmd_tran.Parameters.Add("@createdaetime", dr.Item("createdaetime"))


            cmd_tran.ExecuteNonQuery()


            Dim tran_id As Integer = cmd_tran.Parameters("@job_order_tran_id").Value

            ' Modifiers are found by the branch's own line id and branch id, limited to tran types
            ' 2 and 3, and are then written under tran_id, the id returned by the procedure.
            ' dst_modifires must hold a table, which needs the order_modifires task ticked.
            For Each dr_modifiers As DataRow In dst_job_order.Tables(0).Select(" job_order_tran_id=" & dr.Item("job_order_tran_id") & " and job_order_tran_type_id in (2,3) and branch_master_id=" & dr.Item("branch_master_id"))
                cmd_tran.Parameters.Clear()
                cmd_tran.CommandText = "update_pos_job_order_modifiers"

                cmd_tran.CommandType = CommandType.StoredProcedure
                ' @job_order_modifier_id is passed as 0 and is not read back after execution.
                cmd_tran.Parameters.Add("@job_order_modifier_id", 0)
                cmd_tran.Parameters.Add("@job_order_tran_id", tran_id)
                cmd_tran.Parameters.Add("@item_master_id", dr_modifiers.Item("item_master_id"))
                cmd_tran.Parameters.Add("@qty", dr_modifiers.Item("qty"))
                cmd_tran.Parameters.Add("@unit_price", dr_modifiers.Item("unit_price"))
                cmd_tran.Parameters.Add("@unit_master_id", dr_modifiers.Item("unit_master_id"))
                cmd_tran.Parameters.Add("@job_order_tran_type_id", dr_modifiers.Item("job_order_tran_type_id"))
                cmd_tran.Parameters.Add("@pos_modifier_alt_name", dr_modifiers.Item("pos_modifier_alt_name"))
                cmd_tran.Parameters.Add("@item_master_en_name", dr_modifiers.Item("item_master_en_name"))
                cmd_tran.Parameters.Add("@item_master_ar_name", dr_modifiers.Item("item_master_ar_name"))

                cmd_tran.Parameters.Add("@branch_master_id", dr_modifiers.Item("branch_master_id"))
                cmd_tran.Parameters.Add("@company_master_id", dr_modifiers.Item("company_master_id"))

                cmd_tran.Parameters.Add("@drawer_branch_master_id", dr_modifiers.Item("drawer_branch_master_id"))
                cmd_tran.ExecuteNonQuery()
            Next

        Catch ex As Exception
            ' Any failure rolls back the whole order-stage transaction on myTrans and shows the
            ' exception in a message box instead of rethrowing.
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts each credit-customer link without a lookup; duplicates at head office are avoided
    ''' only when update_pos_job_order_payment has already deleted that order's links in the same
    ''' transaction.
    ''' </summary>
    Sub update_pos_job_order_payment_customer(cmd As SqlClient.SqlCommand)

        mainprogress.Value += 1
        subprogress.Maximum = dst_pos_job_order_payment_customer.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each dr As DataRow In dst_pos_job_order_payment_customer.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into pos_job_order_payment_customer (job_payment_id,job_order_id,customer_id,branch_master_id,company_master_id,stamp_date,modifiy_date) values (@job_payment_id,@job_order_id,@customer_id,@branch_master_id,@company_master_id,@stamp_date,@modifiy_date)"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@job_order_id", dr.Item("job_order_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.Parameters.Add("@job_payment_id", dr.Item("job_payment_id"))
            cmd.Parameters.Add("@customer_id", dr.Item("customer_id"))
            cmd.Parameters.Add("@stamp_date", dr.Item("stamp_date"))
            cmd.Parameters.Add("@modifiy_date", dr.Item("modifiy_date"))
            cmd.ExecuteNonQuery()

        Next
    End Sub
    ''' <summary>
    ''' Inserts each credit-employee link in the same way, relying on update_pos_job_order_payment
    ''' having cleared that order's employee rows first.
    ''' </summary>
    Sub update_pos_job_order_payment_employee(cmd As SqlClient.SqlCommand)

        mainprogress.Value += 1
        subprogress.Maximum = dst_pos_job_order_payment_employee.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each dr As DataRow In dst_pos_job_order_payment_employee.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into pos_job_order_payment_employee (job_payment_id,job_order_id,emp_id,branch_master_id,company_master_id,stamp_date,modifiy_date) values  (@job_payment_id,@job_order_id,@emp_id,@branch_master_id,@company_master_id,@stamp_date,@modifiy_date)"
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@job_order_id", dr.Item("job_order_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.Parameters.Add("@job_payment_id", dr.Item("job_payment_id"))
            cmd.Parameters.Add("@emp_id", dr.Item("emp_id"))
            cmd.Parameters.Add("@stamp_date", dr.Item("stamp_date"))
            cmd.Parameters.Add("@modifiy_date", dr.Item("modifiy_date"))
            cmd.ExecuteNonQuery()
        Next

    End Sub
    ''' <summary>
    ''' Inserts each voucher link with its voucher number, again relying on the earlier per-order
    ''' delete in update_pos_job_order_payment.
    ''' </summary>
    Sub update_pos_job_order_payment_voucher(cmd As SqlClient.SqlCommand)

        mainprogress.Value += 1
        subprogress.Maximum = dst_pos_job_order_payment_voucher.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each dr As DataRow In dst_pos_job_order_payment_voucher.Tables(0).Rows
            Application.DoEvents()

            subprogress.Value += 1
            cmd.Parameters.Clear()
            cmd.CommandText = "insert into pos_job_order_payment_voucher (job_payment_id,job_order_id,branch_master_id,company_master_id,voucher_no,stamp_date,modifiy_date) values  (@job_payment_id,@job_order_id,@branch_master_id,@company_master_id,@voucher_no,@stamp_date,@modifiy_date)"

            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@job_order_id", dr.Item("job_order_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.Parameters.Add("@job_payment_id", dr.Item("job_payment_id"))
            cmd.Parameters.Add("@voucher_no", dr.Item("voucher_no"))
            cmd.Parameters.Add("@stamp_date", dr.Item("stamp_date"))
            cmd.Parameters.Add("@modifiy_date", dr.Item("modifiy_date"))
            cmd.ExecuteNonQuery()

        Next
    End Sub
    ''' <summary>
    ''' Clears head-office payments and their customer, employee and voucher links once per order,
    ''' then inserts every branch payment row. The first row of an order runs the four deletes and
    ''' sets deleted on every row of that order, so its later rows only insert; for order 15 of
    ''' branch 3 with a cash row and a card row, the cash row clears and flags both, and both are
    ''' then inserted.
    ''' </summary>
    Sub update_pos_job_order_payment(cmd As SqlClient.SqlCommand)
        mainprogress.Value += 1
        subprogress.Maximum = dst_payment.Tables(0).Rows.Count
        subprogress.Value = 0
        For Each dr As DataRow In dst_payment.Tables(0).Rows
            Application.DoEvents()
            subprogress.Value += 1
            Dim sql As String
            cmd.Parameters.Clear()
            If Not CBool(dr.Item("deleted")) Then
                ' The four deletes are sent as one batch, separated by semicolons, and share the
                ' same three parameters.
                sql = "delete pos_job_order_payment where job_order_id=@job_order_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id;"
                sql &= "delete pos_job_order_payment_customer where job_order_id=@job_order_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id;"
                sql &= "delete pos_job_order_payment_employee where job_order_id=@job_order_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id;"
                sql &= "delete pos_job_order_payment_voucher where job_order_id=@job_order_id and branch_master_id=@branch_master_id and company_master_id=@company_master_id;"
                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                cmd.Parameters.Add("@job_order_id", dr.Item("job_order_id"))
                cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
                cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))

                cmd.ExecuteNonQuery()
                ' The current row is a member of the Select result too; setting it here and in the
                ' loop keeps the change even though For Each is walking the same table.
                dr.Item("deleted") = 1
                Dim dr_orders() = dst_payment.Tables(0).Select("job_order_id=" & dr.Item("job_order_id") & " and branch_master_id=" & dr.Item("branch_master_id") & " and  company_master_id=" & dr.Item("company_master_id"))
                For I As Integer = 0 To dr_orders.Length - 1
                    dr_orders(I).Item("deleted") = 1
                Next
                ' AcceptChanges only marks the flags as unchanged in memory, so the For Each over
                ' these rows continues with the flags in place.
                dst_payment.AcceptChanges()

            End If

            ' job_order_ref and open_drawer_master_id are passed as 0; the payment's drawer id
            ' sent to the procedure comes from the row itself.
            create_pos_job_order_payment(cmd, dr.Item("job_order_id"), dr, 0, 0)

        Next

    End Sub
    Sub create_pos_job_order_payment(cmd As SqlClient.SqlCommand, job_order_id As Integer, dr As DataRow, job_order_ref As String, open_drawer_master_id As Integer, Optional Re_settle As Boolean = False)
        Try

            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Clear()
            cmd.CommandText = "update_hq_pos_job_order_payment"

            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@job_payment_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@job_payment_id").Value = 0
            cmd.Parameters.Add("@job_order_id", job_order_id)
            cmd.Parameters.Add("@paid", dr.Item("paid"))
            cmd.Parameters.Add("@net_amt", dr.Item("net_amt"))
            cmd.Parameters.Add("@rounding", dr.Item("rounding"))
            cmd.Parameters.Add("@pos_shift_id", dr.Item("pos_shift_id"))
            cmd.Parameters.Add("@emp_id", dr.Item("emp_id"))
            cmd.Parameters.Add("@branch_payment_type_id", dr.Item("branch_payment_type_id"))
            cmd.Parameters.Add("@acc_id", dr.Item("acc_id"))
            cmd.Parameters.Add("@journal_id", dr.Item("journal_id"))
            cmd.Parameters.Add("@assign_to", dr.Item("assign_to"))
            cmd.Parameters.Add("@payment_type_rate", dr.Item("payment_type_rate"))
            cmd.Parameters.Add("@pos_job_order_type_id", dr.Item("pos_job_order_type_id"))
            cmd.Parameters.Add("@branch_master_id", dr.Item("branch_master_id"))
            cmd.Parameters.Add("@company_master_id", dr.Item("company_master_id"))
            cmd.Parameters.Add("@open_drawer_master_id", dr.Item("open_drawer_master_id"))

            cmd.Parameters.Add("@drawer_branch_master_id", dr.Item("drawer_branch_master_id"))
            cmd.Parameters.Add("@sys_pos_id", dr.Item("sys_pos_id"))
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            ' A failure rolls back the whole payment-stage transaction on myTrans and shows a
            ' message box instead of rethrowing.
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the download for every ticked branch in grid order, logging start and finish for each.
    ''' The button stays disabled until the Finally block re-enables it, even when an exception
    ''' escapes.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' dst_branches has no tables when load_branches failed before Fill, and then the click
        ' does nothing.
        If dst_branches.Tables.Count > 0 Then
            Button4.Enabled = False
            Try
                RichTextBox1.Text = ""
                For Each dr As DataRow In dst_branches.Tables(0).Rows
                    ' A branch runs only if ticked, flagged connect_hq and holding a non-null
                    ' connection string; AndAlso stops at the first False, so the DBNull test
                    ' follows the Nothing test.
                    If dr.Item("select") AndAlso dr.Item("connect_hq") AndAlso Not IsNothing(dr.Item("con_string")) AndAlso Not IsDBNull(dr.Item("con_string")) Then

                        RichTextBox1.AppendText("" + vbCrLf + "Start To Download From " & dr.Item("branch_master_en_name"))
                        ' Each branch is loaded and written before the next one starts, so the
                        ' form-level DataSets hold one branch's data at a time.
                        load_data(dr.Item("con_string"), False)

                        update_head_quartr_data()
                        GC.Collect()

                        RichTextBox1.AppendText("" + vbCrLf + "Finished Update " & dr.Item("branch_master_en_name"))
                    End If
                Next
            Finally
                Button4.Enabled = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Committing the grid edit and accepting changes puts the new tick into the DataRow that
    ''' Button4 reads.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        DataGridView1.EndEdit()
        If Not IsNothing(dst_branches) Then
            dst_branches.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Sets every branch's select cell from CheckBox2's CheckState, Checked giving True and
    ''' Unchecked False, then commits the grid so the ticks reach dst_branches.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If DataGridView1.Rows.Count > 0 Then

            For Each rw As DataGridViewRow In DataGridView1.Rows
                rw.Cells("select").Value = CheckBox2.CheckState
            Next

            DataGridView1.EndEdit()
            dst_branches.AcceptChanges()
        End If
    End Sub
End Class
